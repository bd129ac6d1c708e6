' Stand-in for the ActiproSoftware.Wizard control library (Wizard, WizardPage, WizardWelcomePage),
' written from the wizard forms that use it (frmDownloadpsexec, frmImportAD, frmRebootWizard,
' frmWindowsPasswordWizard, frmVNCPasswordWizard). A page host with a header and a
' Back / Next / Finish / Cancel / Help button row; pages are shown in the order of Pages.
Imports System.ComponentModel

Namespace ActiproSoftware.Wizard

    ' Default: automatic (Back off on the first page, Next off on the last, Finish only on the
    ' last). frmDownloadpsexec assigns the numbers 0 and 1, so the values are fixed.
    Public Enum WizardButtonEnabledDefault
        [Default] = 0
        [False] = 1
        [True] = 2
    End Enum

    Public Enum WizardAcceptButtonDefault
        [Default] = 0
        [Next] = 1
    End Enum

    ' Cancel = True keeps the wizard on the current page.
    Public Class WizardPageCancelEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class WizardPageCollection
        Inherits List(Of WizardPage)
    End Class

    Public Class WizardPage
        Inherits Global.System.Windows.Forms.Panel

        Private mBack As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default
        Private mNext As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default
        Private mFinish As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default
        Private mCancel As WizardButtonEnabledDefault = WizardButtonEnabledDefault.Default
        Private mHelpVisible As Boolean = True
        Private mCaption As String = ""
        Private mDescription As String = ""

        Public Event NextButtonClick(ByVal sender As Object, ByVal e As WizardPageCancelEventArgs)
        Public Event FinishButtonClick(ByVal sender As Object, ByVal e As WizardPageCancelEventArgs)

        Public Property IsInteriorPage As Boolean = True
        Public Property PageTitleBarText As String = ""

        Public Property BackButtonEnabled() As WizardButtonEnabledDefault
            Get
                Return mBack
            End Get
            Set(ByVal value As WizardButtonEnabledDefault)
                mBack = value
                RefreshOwner()
            End Set
        End Property

        Public Property NextButtonEnabled() As WizardButtonEnabledDefault
            Get
                Return mNext
            End Get
            Set(ByVal value As WizardButtonEnabledDefault)
                mNext = value
                RefreshOwner()
            End Set
        End Property

        Public Property FinishButtonEnabled() As WizardButtonEnabledDefault
            Get
                Return mFinish
            End Get
            Set(ByVal value As WizardButtonEnabledDefault)
                mFinish = value
                RefreshOwner()
            End Set
        End Property

        Public Property CancelButtonEnabled() As WizardButtonEnabledDefault
            Get
                Return mCancel
            End Get
            Set(ByVal value As WizardButtonEnabledDefault)
                mCancel = value
                RefreshOwner()
            End Set
        End Property

        Public Property HelpButtonVisible() As Boolean
            Get
                Return mHelpVisible
            End Get
            Set(ByVal value As Boolean)
                mHelpVisible = value
                RefreshOwner()
            End Set
        End Property

        Public Property PageCaption() As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                RefreshOwner()
            End Set
        End Property

        Public Property PageDescription() As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
                RefreshOwner()
            End Set
        End Property

        Private Sub RefreshOwner()
            Dim w As Wizard = TryCast(Parent, Wizard)
            If w IsNot Nothing Then w.RefreshState()
        End Sub

        Friend Sub RaiseNext(ByVal e As WizardPageCancelEventArgs)
            RaiseEvent NextButtonClick(Me, e)
        End Sub

        Friend Sub RaiseFinish(ByVal e As WizardPageCancelEventArgs)
            RaiseEvent FinishButtonClick(Me, e)
        End Sub
    End Class

    ' Exterior page (no header) with a watermark image.
    Public Class WizardWelcomePage
        Inherits WizardPage

        Public Sub New()
            IsInteriorPage = False
        End Sub

        Public Property WatermarkImage As Image
        Public Property WatermarkImageLocation As Point
        Public Property WatermarkImageSize As Size
    End Class

    Public Class Wizard
        Inherits Global.System.Windows.Forms.UserControl

        Private ReadOnly mPages As New WizardPageCollection
        Private mSelected As WizardPage
        Private mSelectCount As Integer
        Private mFinishEnabled As Boolean = True
        Private mHelpEnabled As Boolean = True

        Private ReadOnly pnlHeader As New Global.System.Windows.Forms.Panel
        Private ReadOnly lblCaption As New Global.System.Windows.Forms.Label
        Private ReadOnly lblDescription As New Global.System.Windows.Forms.Label
        Private ReadOnly picHeader As New Global.System.Windows.Forms.PictureBox
        Private ReadOnly pnlButtons As New Global.System.Windows.Forms.Panel
        Private ReadOnly btnHelp As New Global.System.Windows.Forms.Button
        Private ReadOnly btnBack As New Global.System.Windows.Forms.Button
        Private ReadOnly btnNext As New Global.System.Windows.Forms.Button
        Private ReadOnly btnFinish As New Global.System.Windows.Forms.Button
        Private ReadOnly btnCancel As New Global.System.Windows.Forms.Button

        Public Event CancelButtonClick(ByVal sender As Object, ByVal e As WizardPageCancelEventArgs)

        Public Sub New()
            pnlHeader.Dock = Global.System.Windows.Forms.DockStyle.Top
            pnlHeader.Height = 64
            pnlHeader.BackColor = SystemColors.Window
            picHeader.Dock = Global.System.Windows.Forms.DockStyle.Right
            picHeader.Width = 64
            picHeader.SizeMode = Global.System.Windows.Forms.PictureBoxSizeMode.CenterImage
            lblCaption.SetBounds(12, 8, 380, 18)
            lblCaption.Font = New Font(Font, FontStyle.Bold)
            lblDescription.SetBounds(24, 28, 370, 32)
            pnlHeader.Controls.Add(picHeader)
            pnlHeader.Controls.Add(lblCaption)
            pnlHeader.Controls.Add(lblDescription)

            pnlButtons.Dock = Global.System.Windows.Forms.DockStyle.Bottom
            pnlButtons.Height = 46
            btnHelp.Text = "Help"
            btnBack.Text = "< Back"
            btnNext.Text = "Next >"
            btnFinish.Text = "Finish"
            btnCancel.Text = "Cancel"
            For Each b As Global.System.Windows.Forms.Button In New Global.System.Windows.Forms.Button() {btnHelp, btnBack, btnNext, btnFinish, btnCancel}
                b.Size = New Size(75, 23)
                b.Top = 12
                pnlButtons.Controls.Add(b)
            Next
            AddHandler btnBack.Click, Sub() PerformBackButtonClick()
            AddHandler btnNext.Click, Sub() PerformNextButtonClick()
            AddHandler btnFinish.Click, Sub() PerformFinishButtonClick()
            AddHandler btnCancel.Click, Sub() PerformCancelButtonClick()
            AddHandler pnlButtons.Resize, Sub() PlaceButtons()

            Controls.Add(pnlHeader)
            Controls.Add(pnlButtons)
            PlaceButtons()
        End Sub

        ' Page order; the first page shown is Pages(0).
        Public ReadOnly Property Pages() As WizardPageCollection
            Get
                Return mPages
            End Get
        End Property

        Public Property SelectedPage() As WizardPage
            Get
                EnsureSelected()
                Return mSelected
            End Get
            Set(ByVal value As WizardPage)
                ' Counted even when the same page is set again: a handler that sets it keeps the
                ' wizard where the handler put it.
                mSelectCount += 1
                ShowPage(value)
            End Set
        End Property

        Public Property FinishButtonEnabled() As Boolean
            Get
                Return mFinishEnabled
            End Get
            Set(ByVal value As Boolean)
                mFinishEnabled = value
                RefreshState()
            End Set
        End Property

        Public Property HelpButtonEnabled() As Boolean
            Get
                Return mHelpEnabled
            End Get
            Set(ByVal value As Boolean)
                mHelpEnabled = value
                RefreshState()
            End Set
        End Property

        Public Property CancelButtonText() As String
            Get
                Return btnCancel.Text
            End Get
            Set(ByVal value As String)
                btnCancel.Text = value
            End Set
        End Property

        Public Property HeaderImage() As Image
            Get
                Return picHeader.Image
            End Get
            Set(ByVal value As Image)
                picHeader.Image = value
            End Set
        End Property

        Public Property PageCaptionFont() As Font
            Get
                Return lblCaption.Font
            End Get
            Set(ByVal value As Font)
                If value IsNot Nothing Then lblCaption.Font = value
            End Set
        End Property

        Public Property ButtonFlatStyle() As Global.System.Windows.Forms.FlatStyle
            Get
                Return btnNext.FlatStyle
            End Get
            Set(ByVal value As Global.System.Windows.Forms.FlatStyle)
                For Each b As Global.System.Windows.Forms.Button In New Global.System.Windows.Forms.Button() {btnHelp, btnBack, btnNext, btnFinish, btnCancel}
                    b.FlatStyle = value
                Next
            End Set
        End Property

        Public Property BackButtonBackColor() As Color
            Get
                Return btnBack.BackColor
            End Get
            Set(ByVal value As Color)
                btnBack.BackColor = value
            End Set
        End Property

        Public Property NextButtonBackColor() As Color
            Get
                Return btnNext.BackColor
            End Get
            Set(ByVal value As Color)
                btnNext.BackColor = value
            End Set
        End Property

        Public Property FinishButtonBackColor() As Color
            Get
                Return btnFinish.BackColor
            End Get
            Set(ByVal value As Color)
                btnFinish.BackColor = value
            End Set
        End Property

        Public Property CancelButtonBackColor() As Color
            Get
                Return btnCancel.BackColor
            End Get
            Set(ByVal value As Color)
                btnCancel.BackColor = value
            End Set
        End Property

        Public Property HelpButtonBackColor() As Color
            Get
                Return btnHelp.BackColor
            End Get
            Set(ByVal value As Color)
                btnHelp.BackColor = value
            End Set
        End Property

        Public Property HelpButtonTabStop() As Boolean
            Get
                Return btnHelp.TabStop
            End Get
            Set(ByVal value As Boolean)
                btnHelp.TabStop = value
            End Set
        End Property

        Public Property FormAcceptButton As WizardAcceptButtonDefault

        ' Next: the page's handler runs first; the wizard moves on only if the handler neither
        ' cancelled nor chose a page itself.
        Public Sub PerformNextButtonClick()
            Dim page As WizardPage = SelectedPage
            If page Is Nothing Then Exit Sub
            Dim e As New WizardPageCancelEventArgs
            Dim before As Integer = mSelectCount
            page.RaiseNext(e)
            If e.Cancel OrElse mSelectCount <> before Then Exit Sub
            Dim i As Integer = mPages.IndexOf(page)
            If i >= 0 AndAlso i < mPages.Count - 1 Then ShowPage(mPages(i + 1))
        End Sub

        Public Sub PerformBackButtonClick()
            Dim page As WizardPage = SelectedPage
            mSelectCount += 1
            Dim i As Integer = mPages.IndexOf(page)
            If i > 0 Then ShowPage(mPages(i - 1))
        End Sub

        Public Sub PerformFinishButtonClick()
            Dim page As WizardPage = SelectedPage
            If page IsNot Nothing Then page.RaiseFinish(New WizardPageCancelEventArgs)
        End Sub

        Public Sub PerformCancelButtonClick()
            RaiseEvent CancelButtonClick(Me, New WizardPageCancelEventArgs)
        End Sub

        Private Sub EnsureSelected()
            If mSelected Is Nothing AndAlso mPages.Count > 0 Then ShowPage(mPages(0))
        End Sub

        Private Sub ShowPage(ByVal page As WizardPage)
            If InvokeRequired AndAlso IsHandleCreated Then
                Invoke(New Action(Of WizardPage)(AddressOf ShowPage), page)
                Exit Sub
            End If
            If page Is Nothing Then Exit Sub
            mSelected = page
            If page.Parent IsNot Me Then Controls.Add(page)
            For Each c As Global.System.Windows.Forms.Control In Controls
                If TypeOf c Is WizardPage Then c.Visible = (c Is page)
            Next
            PlacePage()
            page.BringToFront()
            RefreshState()
        End Sub

        Private Sub PlacePage()
            If mSelected Is Nothing Then Exit Sub
            pnlHeader.Visible = mSelected.IsInteriorPage
            Dim top As Integer = If(mSelected.IsInteriorPage, pnlHeader.Height, 0)
            mSelected.SetBounds(0, top, ClientSize.Width, Math.Max(0, ClientSize.Height - top - pnlButtons.Height))
        End Sub

        Private Sub PlaceButtons()
            Dim x As Integer = pnlButtons.ClientSize.Width - 8
            For Each b As Global.System.Windows.Forms.Button In New Global.System.Windows.Forms.Button() {btnCancel, btnFinish, btnNext, btnBack}
                x -= b.Width + 6
                b.Left = x
            Next
            btnHelp.Left = 8
        End Sub

        ' Button state = wizard-level switch AND page-level setting (Default: by position).
        Friend Sub RefreshState()
            If InvokeRequired AndAlso IsHandleCreated Then
                Invoke(New Global.System.Windows.Forms.MethodInvoker(AddressOf RefreshState))
                Exit Sub
            End If
            Dim page As WizardPage = mSelected
            If page Is Nothing Then Exit Sub
            Dim i As Integer = mPages.IndexOf(page)
            Dim isLast As Boolean = (i = mPages.Count - 1)
            btnBack.Enabled = Pick(page.BackButtonEnabled, i > 0)
            btnNext.Enabled = Pick(page.NextButtonEnabled, i >= 0 AndAlso Not isLast)
            btnFinish.Enabled = mFinishEnabled AndAlso Pick(page.FinishButtonEnabled, isLast)
            btnCancel.Enabled = Pick(page.CancelButtonEnabled, True)
            btnHelp.Enabled = mHelpEnabled
            btnHelp.Visible = page.HelpButtonVisible
            lblCaption.Text = page.PageCaption
            lblDescription.Text = page.PageDescription
        End Sub

        Private Shared Function Pick(ByVal setting As WizardButtonEnabledDefault, ByVal automatic As Boolean) As Boolean
            Select Case setting
                Case WizardButtonEnabledDefault.True
                    Return True
                Case WizardButtonEnabledDefault.False
                    Return False
                Case Else
                    Return automatic
            End Select
        End Function

        Protected Overrides Sub OnControlAdded(ByVal e As Global.System.Windows.Forms.ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is WizardPage AndAlso e.Control IsNot mSelected Then e.Control.Visible = False
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            EnsureSelected()
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As Global.System.Windows.Forms.LayoutEventArgs)
            MyBase.OnLayout(e)
            PlacePage()
        End Sub
    End Class

End Namespace
