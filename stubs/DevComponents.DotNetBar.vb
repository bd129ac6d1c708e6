' Stand-in for the DevComponents DotNetBar control library (namespace DevComponents.DotNetBar).
' It only holds the types and members the code uses; each type inherits the nearest Windows Forms
' type and the looks are plain properties. Behaviour is kept where the program needs it: the
' session tabs of frmMain.RightTab (TabControl/TabItem/TabControlPanel) and ExpandablePanel.Expanded.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

#Region "Tabs (frmMain.RightTab)"

    ''' <summary>A tab strip whose tabs (TabItem) each carry a TabControlPanel. The user closes a tab
    ''' with a middle click on its header; a right click selects the tab under the mouse, so the
    ''' form's context menu (frmMain's TabsMenuStrip) acts on that tab.</summary>
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl

        Private ReadOnly _tabs As TabsCollection

        Public Event SelectedTabChanged As EventHandler
        Public Event TabItemClose(ByVal sender As Object, ByVal e As TabStripActionEventArgs)
        Public Event TabMoved(ByVal sender As Object, ByVal e As TabStripTabMovedEventArgs)

        Public Sub New()
            MyBase.New()
            _tabs = New TabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs() As TabsCollection
            Get
                Return _tabs
            End Get
        End Property

        Public Shadows Property SelectedTab() As TabItem
            Get
                Return TryCast(MyBase.SelectedTab, TabItem)
            End Get
            Set(ByVal value As TabItem)
                MyBase.SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabIndex() As Integer
            Get
                Return Me.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Me.SelectedIndex = value
            End Set
        End Property

        ''' <summary>Appends a new tab with the given caption and returns it; the selection stays.</summary>
        Public Function CreateTab(ByVal text As String) As TabItem
            Dim t As New TabItem()
            t.Text = text
            Me.TabPages.Add(t)
            Return t
        End Function

        Public Sub RecalcLayout()
            Me.PerformLayout()
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            ' Handlers read SelectedTab, so nothing is raised while no tab is selected.
            If Me.SelectedIndex >= 0 Then RaiseEvent SelectedTabChanged(Me, e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim t As TabItem = TabAt(e.Location)
            If e.Button = MouseButtons.Right AndAlso t IsNot Nothing Then MyBase.SelectedTab = t
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Middle Then CloseTab(TabAt(e.Location))
        End Sub

        Private Function TabAt(ByVal p As Point) As TabItem
            For i As Integer = 0 To Me.TabCount - 1
                If Me.GetTabRect(i).Contains(p) Then Return TryCast(Me.TabPages(i), TabItem)
            Next
            Return Nothing
        End Function

        ''' <summary>Selects the tab, raises TabItemClose and removes the tab unless the handler
        ''' cancelled or already removed it. A tab without a Tag (the managed list tab, which the
        ''' code never closes) is left open.</summary>
        Private Sub CloseTab(ByVal t As TabItem)
            If t Is Nothing OrElse Not Me.TabPages.Contains(t) Then Exit Sub
            If t.Tag Is Nothing OrElse t.Tag.ToString() = "" Then Exit Sub
            MyBase.SelectedTab = t
            Dim e As New TabStripActionEventArgs()
            RaiseEvent TabItemClose(Me, e)
            If Not e.Cancel AndAlso Me.TabPages.Contains(t) Then t.Dispose()
        End Sub
    End Class

    ''' <summary>The tabs of a TabControl; For Each walks a copy, so the loop may dispose tabs.</summary>
    Public Class TabsCollection
        Implements IEnumerable

        Private ReadOnly _owner As System.Windows.Forms.TabControl

        Friend Sub New(ByVal owner As System.Windows.Forms.TabControl)
            _owner = owner
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _owner.TabPages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TabItem
            Get
                Return TryCast(_owner.TabPages(index), TabItem)
            End Get
        End Property

        Public Sub Remove(ByVal tab As TabItem)
            _owner.TabPages.Remove(tab)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _owner.TabPages.OfType(Of TabItem)().ToList().GetEnumerator()
        End Function
    End Class

    ''' <summary>One tab; its constructor creates the TabControlPanel (AttachedControl) that fills it.</summary>
    Public Class TabItem
        Inherits TabPage

        Private _attached As Control

        Public Sub New()
            MyBase.New()
            Me.AttachedControl = New TabControlPanel()
        End Sub

        Public Property AttachedControl() As Control
            Get
                Return _attached
            End Get
            Set(ByVal value As Control)
                If value Is _attached Then Exit Property
                If _attached IsNot Nothing AndAlso Me.Controls.Contains(_attached) Then Me.Controls.Remove(_attached)
                _attached = value
                If value IsNot Nothing Then
                    value.Dock = DockStyle.Fill
                    Me.Controls.Add(value)
                End If
            End Set
        End Property

        Public Property Tooltip() As String
            Get
                Return Me.ToolTipText
            End Get
            Set(ByVal value As String)
                Me.ToolTipText = value
            End Set
        End Property

        ' A disposed tab leaves its tab strip.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                Dim owner As System.Windows.Forms.TabControl = TryCast(Me.Parent, System.Windows.Forms.TabControl)
                If owner IsNot Nothing Then owner.TabPages.Remove(Me)
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class TabControlPanel
        Inherits Panel
    End Class

    Public Class TabStripActionEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class TabStripTabMovedEventArgs
        Inherits EventArgs

        Public Property NewIndex As Integer
    End Class

#End Region

#Region "Items (task-pane buttons)"

    Public Class BaseItem
        Inherits ToolStripButton
    End Class

    Public Class ButtonItem
        Inherits BaseItem
    End Class

    ''' <summary>A vertical strip of ButtonItems.</summary>
    Public Class ItemPanel
        Inherits ToolStrip

        Public Sub New()
            MyBase.New()
            Me.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            Me.GripStyle = ToolStripGripStyle.Hidden
        End Sub
    End Class

    Public Class SubItemsCollection
        Inherits List(Of BaseItem)
    End Class

#End Region

#Region "Controls"

    Public Class ButtonX
        Inherits System.Windows.Forms.Button

        Public Property ColorTable As eButtonColor
        Public Property FadeEffect As Boolean
        Public Property FocusCuesEnabled As Boolean
        Public Property ImageFixedSize As Size
        Public Property Shape As Object
        Public Property ShowSubItems As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property TextColor As Color
    End Class

    Public Class RoundRectangleShapeDescriptor
        Public Sub New(ByVal cornerSize As Integer)
        End Sub

        Public Sub New(ByVal topLeft As Integer, ByVal topRight As Integer, ByVal bottomLeft As Integer, ByVal bottomRight As Integer)
        End Sub
    End Class

    Public Class LabelX
        Inherits System.Windows.Forms.Label

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public Property TextAlignment As StringAlignment
    End Class

    ''' <summary>A panel with a title band; a click on the title (or setting Expanded) collapses or
    ''' expands it and raises ExpandedChanged with the new value.</summary>
    Public Class ExpandablePanel
        Inherits Panel

        Private Const TitleHeight As Integer = 26
        Private _expanded As Boolean = True
        Private _fullHeight As Integer

        Public Event ExpandedChanged(ByVal sender As Object, ByVal e As ExpandedChangeEventArgs)

        Public Sub New()
            MyBase.New()
            Me.Padding = New Padding(0, TitleHeight, 0, 0)
        End Sub

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public Property HideControlsWhenCollapsed As Boolean
        Public ReadOnly Property Style As New ItemStyleMapper()
        Public ReadOnly Property TitleStyle As New ItemStyleMapper()

        Public Property Expanded() As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                If value = _expanded Then Exit Property
                _expanded = value
                If value Then
                    If _fullHeight > TitleHeight Then Me.Height = _fullHeight
                Else
                    _fullHeight = Me.Height
                    Me.Height = TitleHeight
                End If
                Me.Invalidate()
                RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs(value))
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim band As New Rectangle(0, 0, Me.Width, TitleHeight)
            e.Graphics.FillRectangle(SystemBrushes.InactiveCaption, band)
            TextRenderer.DrawText(e.Graphics, If(_expanded, "- ", "+ ") & Me.Text, Me.Font, band, SystemColors.InactiveCaptionText, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left AndAlso e.Y < TitleHeight Then Me.Expanded = Not _expanded
        End Sub
    End Class

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal newExpandedValue As Boolean)
            Me.NewExpandedValue = newExpandedValue
        End Sub

        Public ReadOnly Property NewExpandedValue As Boolean
    End Class

    ''' <summary>frmOptions: one SuperTabItem whose attached panel fills the control.</summary>
    Public Class SuperTabControl
        Inherits Panel
        Implements ISupportInitialize

        Private _selectedTabIndex As Integer

        Public ReadOnly Property ControlBox As New SuperTabControlBox()
        Public Property ReorderTabsEnabled As Boolean
        Public ReadOnly Property Tabs As New SubItemsCollection()

        Public Property SelectedTabIndex() As Integer
            Get
                Return _selectedTabIndex
            End Get
            Set(ByVal value As Integer)
                _selectedTabIndex = value
                ShowSelectedPanel()
            End Set
        End Property

        Private Sub ShowSelectedPanel()
            For i As Integer = 0 To Tabs.Count - 1
                Dim t As SuperTabItem = TryCast(Tabs(i), SuperTabItem)
                If t IsNot Nothing AndAlso t.AttachedControl IsNot Nothing Then t.AttachedControl.Visible = (i = _selectedTabIndex)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelectedPanel()
        End Sub
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel

        Public Sub New()
            MyBase.New()
            Me.Dock = DockStyle.Fill
        End Sub

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property TabItem As SuperTabItem
    End Class

    Public Class SuperTabItem
        Inherits BaseItem

        Public Property AttachedControl As Control
        Public Property CloseButtonVisible As Boolean
        Public Property GlobalItem As Boolean
    End Class

    Public Class SuperTabControlBox
        Inherits BaseItem

        Public ReadOnly Property CloseBox As New BaseItem()
        Public ReadOnly Property MenuBox As New BaseItem()
        Public ReadOnly Property SubItems As New SubItemsCollection()
    End Class

    Public Class PropertySettings
        Inherits Component

        Public Property PropertyName As String
        Public Property PropertyNodeType As ePropertyNodeType
    End Class

#End Region

#Region "Looks"

    Public Class ElementStyle
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomColor As Color
        Public Property BorderBottomWidth As Integer
        Public Property BorderColor As Color
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property [Class] As String
        Public Property CornerDiameter As Integer
        Public Property CornerType As eCornerType
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextLineAlignment As eStyleTextAlignment
    End Class

    Public Class ItemStyleMapper
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorEx()
        Public ReadOnly Property BackColor2 As New ColorEx()
        Public Property Border As eBorderType
        Public ReadOnly Property BorderColor As New ColorEx()
        Public ReadOnly Property ForeColor As New ColorEx()
        Public Property GradientAngle As Integer
    End Class

    Public Class ColorEx
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    Public Enum eBorderType
        SingleLine = 1
        DoubleLine = 2
        RaisedInner = 3
    End Enum

    Public Enum eButtonColor
        Flat = 0
        BlueWithBackground = 1
        OrangeWithBackground = 2
        Office2007WithBackground = 3
    End Enum

    Public Enum eColorSchemePart
        BarDockedBorder = 1
        ItemText = 2
        PanelBackground = 3
        PanelBackground2 = 4
        PanelBorder = 5
        PanelText = 6
    End Enum

    Public Enum eCornerType
        Square = 0
        Rounded = 1
    End Enum

    Public Enum eDotNetBarStyle
        Office2007 = 7
        Office2010 = 9
        StyleManagerControlled = 10
    End Enum

    Public Enum ePropertyNodeType
        Category = 1
    End Enum

    Public Enum eShortcut
        F2 = Keys.F2
    End Enum

    Public Enum eStyleBorderType
        Solid = 1
    End Enum

    Public Enum eStyleTextAlignment
        Near = 0
        Center = 1
    End Enum

#End Region

End Namespace
