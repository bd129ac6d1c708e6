' Stand-in for WRM.Windows.Forms (PropertyTree, PropertyPane), written from frmOptions, its only
' caller: a tree of option pages on the left; choosing a node shows that node's pane on the right.
' Panes are attached only through PaneNodes.Add(pane, index, imageIndex, selectedImageIndex).
Imports System.ComponentModel

Namespace WRM.Windows.Forms

    Public Class PaneNode
        Private ReadOnly mPane As PropertyPane

        Friend Sub New(ByVal pane As PropertyPane)
            mPane = pane
        End Sub

        Friend ReadOnly Property Pane() As PropertyPane
            Get
                Return mPane
            End Get
        End Property

        Public ReadOnly Property PaneNodes() As PaneNodeCollection
            Get
                Return mPane.PaneNodes
            End Get
        End Property

        Public Property Expanded() As Boolean
            Get
                Return mPane.Node.IsExpanded
            End Get
            Set(ByVal value As Boolean)
                If value Then mPane.Node.Expand() Else mPane.Node.Collapse()
            End Set
        End Property
    End Class

    Public Class PaneNodeCollection
        Inherits List(Of PaneNode)

        Private ReadOnly mNodes As Global.System.Windows.Forms.TreeNodeCollection

        Friend Sub New(ByVal nodes As Global.System.Windows.Forms.TreeNodeCollection)
            mNodes = nodes
        End Sub

        ' Makes the pane's tree node at position index and returns its PaneNode.
        Public Overloads Function Add(ByVal pane As PropertyPane, ByVal index As Integer, ByVal imageIndex As Integer, ByVal selectedImageIndex As Integer) As PaneNode
            Dim pn As PaneNode = pane.OwnNode
            pane.Node.ImageIndex = imageIndex
            pane.Node.SelectedImageIndex = selectedImageIndex
            index = Math.Max(0, Math.Min(index, Count))
            Insert(index, pn)
            mNodes.Insert(Math.Min(index, mNodes.Count), pane.Node)
            Return pn
        End Function
    End Class

    Public Class PropertyPane
        Inherits Global.System.Windows.Forms.Panel
        Implements ISupportInitialize

        Friend ReadOnly Node As New Global.System.Windows.Forms.TreeNode
        Friend ReadOnly OwnNode As PaneNode
        Private ReadOnly mPaneNodes As PaneNodeCollection

        Public Sub New()
            OwnNode = New PaneNode(Me)
            mPaneNodes = New PaneNodeCollection(Node.Nodes)
            Node.Tag = OwnNode
            Visible = False
        End Sub

        Public ReadOnly Property PaneNodes() As PaneNodeCollection
            Get
                Return mPaneNodes
            End Get
        End Property

        Public Property ImageIndex As Integer = -1
        Public Property SelectedImageIndex As Integer = -1

        ' Node caption: the pane's Text, or its Name when no Text was set.
        Friend Sub RefreshCaption()
            If Node Is Nothing Then Exit Sub ' called by the Panel constructor
            Node.Text = If(Text <> "", Text, Name)
            For Each child As PaneNode In mPaneNodes
                child.Pane.RefreshCaption()
            Next
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RefreshCaption()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshCaption()
        End Sub
    End Class

    Public Class PropertyTree
        Inherits Global.System.Windows.Forms.UserControl
        Implements ISupportInitialize

        Private ReadOnly tvw As New Global.System.Windows.Forms.TreeView
        Private ReadOnly spl As New Global.System.Windows.Forms.Splitter
        Private ReadOnly pnlHost As New Global.System.Windows.Forms.Panel
        Private ReadOnly mPaneNodes As PaneNodeCollection
        Private mSelected As PaneNode

        Public Sub New()
            mPaneNodes = New PaneNodeCollection(tvw.Nodes)
            pnlHost.Dock = Global.System.Windows.Forms.DockStyle.Fill
            spl.Dock = Global.System.Windows.Forms.DockStyle.Left
            tvw.Dock = Global.System.Windows.Forms.DockStyle.Left
            tvw.Width = 222
            tvw.HideSelection = False
            Controls.Add(pnlHost)
            Controls.Add(spl)
            Controls.Add(tvw)
            AddHandler tvw.AfterSelect, Sub(s As Object, e As Global.System.Windows.Forms.TreeViewEventArgs)
                                            If e.Node IsNot Nothing Then ShowPane(TryCast(e.Node.Tag, PaneNode))
                                        End Sub
        End Sub

        Public ReadOnly Property PaneNodes() As PaneNodeCollection
            Get
                Return mPaneNodes
            End Get
        End Property

        Public Property SelectedPaneNode() As PaneNode
            Get
                Return mSelected
            End Get
            Set(ByVal value As PaneNode)
                If value Is Nothing Then Exit Property
                tvw.SelectedNode = value.Pane.Node
                ShowPane(value)
            End Set
        End Property

        Private Sub ShowPane(ByVal pn As PaneNode)
            If pn Is Nothing OrElse pn Is mSelected Then Exit Sub
            mSelected = pn
            RefreshCaptions()
            Dim pane As PropertyPane = pn.Pane
            If pane.Parent IsNot pnlHost Then
                pane.Dock = Global.System.Windows.Forms.DockStyle.Fill
                pnlHost.Controls.Add(pane)
            End If
            For Each c As Global.System.Windows.Forms.Control In pnlHost.Controls
                c.Visible = (c Is pane)
            Next
            pane.BringToFront()
        End Sub

        Private Sub RefreshCaptions()
            For Each pn As PaneNode In mPaneNodes
                pn.Pane.RefreshCaption()
            Next
        End Sub

        Public Property SplitterLeft() As Integer
            Get
                Return tvw.Width
            End Get
            Set(ByVal value As Integer)
                tvw.Width = value
            End Set
        End Property

        Public Property SplitterColor() As Color
            Get
                Return spl.BackColor
            End Get
            Set(ByVal value As Color)
                spl.BackColor = value
            End Set
        End Property

        Public Property ImageList() As Global.System.Windows.Forms.ImageList
            Get
                Return tvw.ImageList
            End Get
            Set(ByVal value As Global.System.Windows.Forms.ImageList)
                tvw.ImageList = value
            End Set
        End Property

        Public Property ImageIndex() As Integer
            Get
                Return tvw.ImageIndex
            End Get
            Set(ByVal value As Integer)
                tvw.ImageIndex = value
            End Set
        End Property

        Public Property SelectedImageIndex() As Integer
            Get
                Return tvw.SelectedImageIndex
            End Get
            Set(ByVal value As Integer)
                tvw.SelectedImageIndex = value
            End Set
        End Property

        Public Property Indent() As Integer
            Get
                Return tvw.Indent
            End Get
            Set(ByVal value As Integer)
                tvw.Indent = value
            End Set
        End Property

        Public Property ShowLines() As Boolean
            Get
                Return tvw.ShowLines
            End Get
            Set(ByVal value As Boolean)
                tvw.ShowLines = value
            End Set
        End Property

        Public Property ShowPlusMinus() As Boolean
            Get
                Return tvw.ShowPlusMinus
            End Get
            Set(ByVal value As Boolean)
                tvw.ShowPlusMinus = value
            End Set
        End Property

        Public Property ShowRootLines() As Boolean
            Get
                Return tvw.ShowRootLines
            End Get
            Set(ByVal value As Boolean)
                tvw.ShowRootLines = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshCaptions()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RefreshCaptions()
        End Sub
    End Class

End Namespace
