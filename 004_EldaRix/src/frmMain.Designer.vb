Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents rExec As remoteExec
    Friend WithEvents GroupsTree As System.Windows.Forms.TreeView
    Friend WithEvents GroupsImages As System.Windows.Forms.ImageList
    Friend WithEvents NetworkMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Network1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Network2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents File2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools1_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tools9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents View5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents View6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupsMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Groups2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups4_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Groups6 As System.Windows.Forms.ToolStripMenuItem

End Class
