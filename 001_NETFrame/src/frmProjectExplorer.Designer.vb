<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmProjectExplorer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectExplorer))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.TBB_NewNode = New System.Windows.Forms.ToolBarButton()
        Me.TBB_Rename = New System.Windows.Forms.ToolBarButton()
        Me.TBB_IN = New System.Windows.Forms.ToolBarButton()
        Me.TBB_DEL = New System.Windows.Forms.ToolBarButton()
        Me.TBB_COPY = New System.Windows.Forms.ToolBarButton()
        Me.TBB_INSERT_COPY = New System.Windows.Forms.ToolBarButton()
        Me.Separator = New System.Windows.Forms.ToolBarButton()
        Me.TBB_AdoptPosition = New System.Windows.Forms.ToolBarButton()
        Me.TreeView_List = New System.Windows.Forms.TreeView()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuConNew = New System.Windows.Forms.MenuItem()
        Me.mnuConRename = New System.Windows.Forms.MenuItem()
        Me.mnuConDelete = New System.Windows.Forms.MenuItem()
        Me.mnuConCopy = New System.Windows.Forms.MenuItem()
        Me.mnuConPaste = New System.Windows.Forms.MenuItem()
        Me.mnuConSeparator = New System.Windows.Forms.MenuItem()
        Me.mnuConAdoptPosition = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        resources.ApplyResources(Me.ToolBar1, "ToolBar1")
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBB_NewNode, Me.TBB_Rename, Me.TBB_IN, Me.TBB_DEL, Me.TBB_COPY, Me.TBB_INSERT_COPY, Me.Separator, Me.TBB_AdoptPosition})
        Me.ToolBar1.Divider = False
        Me.ToolBar1.Name = "ToolBar1"
        '
        'TBB_NewNode
        '
        resources.ApplyResources(Me.TBB_NewNode, "TBB_NewNode")
        Me.TBB_NewNode.Name = "TBB_NewNode"
        Me.TBB_NewNode.Tag = "NewNode"
        '
        'TBB_Rename
        '
        resources.ApplyResources(Me.TBB_Rename, "TBB_Rename")
        Me.TBB_Rename.Name = "TBB_Rename"
        Me.TBB_Rename.Tag = "RenameNode"
        '
        'TBB_IN
        '
        resources.ApplyResources(Me.TBB_IN, "TBB_IN")
        Me.TBB_IN.Name = "TBB_IN"
        Me.TBB_IN.Tag = "InsertNode"
        '
        'TBB_DEL
        '
        resources.ApplyResources(Me.TBB_DEL, "TBB_DEL")
        Me.TBB_DEL.Name = "TBB_DEL"
        Me.TBB_DEL.Tag = "DelNode"
        '
        'TBB_COPY
        '
        resources.ApplyResources(Me.TBB_COPY, "TBB_COPY")
        Me.TBB_COPY.Name = "TBB_COPY"
        Me.TBB_COPY.Tag = "CopyNode"
        '
        'TBB_INSERT_COPY
        '
        resources.ApplyResources(Me.TBB_INSERT_COPY, "TBB_INSERT_COPY")
        Me.TBB_INSERT_COPY.Name = "TBB_INSERT_COPY"
        Me.TBB_INSERT_COPY.Tag = "InsertCopyNode"
        '
        'Separator
        '
        Me.Separator.Name = "Separator"
        Me.Separator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBB_AdoptPosition
        '
        resources.ApplyResources(Me.TBB_AdoptPosition, "TBB_AdoptPosition")
        Me.TBB_AdoptPosition.Name = "TBB_AdoptPosition"
        Me.TBB_AdoptPosition.Tag = "AdoptPosition"
        '
        'TreeView_List
        '
        Me.TreeView_List.AllowDrop = True
        Me.TreeView_List.ContextMenu = Me.ContextMenu1
        resources.ApplyResources(Me.TreeView_List, "TreeView_List")
        Me.TreeView_List.Name = "TreeView_List"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConNew, Me.mnuConRename, Me.mnuConDelete, Me.mnuConCopy, Me.mnuConPaste, Me.mnuConSeparator, Me.mnuConAdoptPosition})
        '
        'mnuConNew
        '
        Me.mnuConNew.Index = 0
        resources.ApplyResources(Me.mnuConNew, "mnuConNew")
        '
        'mnuConRename
        '
        Me.mnuConRename.Index = 1
        resources.ApplyResources(Me.mnuConRename, "mnuConRename")
        '
        'mnuConDelete
        '
        Me.mnuConDelete.Index = 2
        resources.ApplyResources(Me.mnuConDelete, "mnuConDelete")
        '
        'mnuConCopy
        '
        Me.mnuConCopy.Index = 3
        resources.ApplyResources(Me.mnuConCopy, "mnuConCopy")
        '
        'mnuConPaste
        '
        Me.mnuConPaste.Index = 4
        resources.ApplyResources(Me.mnuConPaste, "mnuConPaste")
        '
        'mnuConSeparator
        '
        Me.mnuConSeparator.Index = 5
        resources.ApplyResources(Me.mnuConSeparator, "mnuConSeparator")
        '
        'mnuConAdoptPosition
        '
        Me.mnuConAdoptPosition.Index = 6
        resources.ApplyResources(Me.mnuConAdoptPosition, "mnuConAdoptPosition")
        '
        'frmProjectExplorer
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TreeView_List)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmProjectExplorer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents TreeView_List As System.Windows.Forms.TreeView

    Friend WithEvents TBB_NewNode As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_IN As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_DEL As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_COPY As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_INSERT_COPY As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_AdoptPosition As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConRename As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConAdoptPosition As System.Windows.Forms.MenuItem
    Friend WithEvents TBB_Rename As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuConSeparator As System.Windows.Forms.MenuItem
End Class
