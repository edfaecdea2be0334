' Shows a cDataList as a tree of one folder node, a project node and a positions node, and turns
' toolbar, context-menu, keyboard, label-edit and drag-drop actions into changes to that list.
' Each position node's index under the positions node is the index of its element in _Data.
' Selecting a node sets _Data.CurrElementIndex and raises events such as ShowInput or ShowProject
' so the hosting window can react. Node Tag strings ("FOLDER", "PROJECT", "NODE_POSITIONS",
' "POSITION") decide which handlers and buttons apply. Structural changes set _Data.Locked around
' the work, and the tree is rebuilt from scratch through New_TreeView whenever it must be
' resynchronised.
Partial Public Class frmProjectExplorer

    Private _Data As cDataList
    ''' <summary>
    ''' Parent node of all position nodes; it is replaced each time New_TreeView rebuilds the tree.
    ''' </summary>
    Dim _NodePos As TreeNode
    ''' <summary>
    ''' Clone of the last copied position; while it is Nothing the paste button and paste menu item
    ''' stay disabled.
    ''' </summary>
    Dim _CopyNode As cDataElement
    Private arrTreeViewStrings(2) As String 'Hält die Texte für den Projektexplorer sowie das Monatsauswahldropdown
    ''' <summary>
    ''' Top-left point used to place the rename dialog, offset by 25 and 118 pixels.
    ''' </summary>
    Public MainFormDesktopLocation As System.Drawing.Point = New Point(0, 0)

    'Diese Events werden ausgelöst, wenn eine Anforderung aus dem Projektexplorer ins STOP-Fenster übergeben wird.
    Public Event ShowProject()
    Public Event ShowInput()
    ''' <summary>
    ''' InvalidateResults follows ShowProject when the project node is selected; UpdateResults
    ''' follows ShowInput when a position node is selected.
    ''' </summary>
    Public Event InvalidateResults()
    Public Event UpdateResults()
    Public Event AdoptPosition()

    ''' <summary>
    ''' *** EVENT WURDE ERSTELLT, MUSS ABER IN FORMULAR NICHT IMPLEMENTIERT WERDEN ***
    ''' </summary>
    Public Event CopyPositionToClipboard()
    ''' <summary>
    ''' UpdateValuesInNewElement is raised after a new position is created from the toolbar or
    ''' context menu; ResetPosition on a double-click; RefreshPositionsName after a successful
    ''' rename.
    ''' </summary>
    Public Event UpdateValuesInNewElement()
    Public Event ResetPosition()
    Public Event RefreshPositionsName()
    Public Property Data() As NETFrame.cDataList
        Get
            Return _Data
        End Get
        Set(ByVal Value As NETFrame.cDataList)
            _Data = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the list reference, builds the tree from it and then shows the form.
    ''' </summary>
    Public Sub Display(ByRef Data As NETFrame.cDataList)
        _Data = Data
        Update_Tree()
        Show()
    End Sub

    ''' <summary>
    ''' Delete, insert and copy apply only to a selected position node; paste depends only on
    ''' whether something has been copied, whatever node is selected.
    ''' </summary>
    Private Sub Enabled_Buttons()
        Select Case TreeView_List.SelectedNode.Tag.ToString
            Case "POSITION"
                TBB_DEL.Enabled = True
                TBB_IN.Enabled = True
                TBB_COPY.Enabled = True
            Case Else
                TBB_DEL.Enabled = False
                TBB_IN.Enabled = False
                TBB_COPY.Enabled = False
        End Select
        TBB_INSERT_COPY.Enabled = Not (_CopyNode Is Nothing)

    End Sub

    ''' <summary>
    ''' Builds the fixed three-level skeleton. ImageIndex values 0, 1 and 2 pick the folder, project
    ''' and positions images in the order BuildImageListFromResources_TreeView adds them. The form
    ''' strings are reloaded first so the node captions are set even before the Load handler runs.
    ''' </summary>
    Private Sub New_TreeView()

        SetFormsStrings()

        With TreeView_List
            .BeginUpdate()

            .Nodes.Clear()
            'Anlegen des Views
            Dim newNode As TreeNode = .Nodes.Add(arrTreeViewStrings(0))
            newNode.ImageIndex = 0
            newNode.SelectedImageIndex = 0
            newNode.Tag = "FOLDER"
            Dim nodePos As TreeNode = .Nodes(0).Nodes.Add(arrTreeViewStrings(1))
            nodePos.ImageIndex = 1
            nodePos.SelectedImageIndex = 1
            nodePos.Tag = "PROJECT"
            _NodePos = .Nodes(0).Nodes.Add(arrTreeViewStrings(2))
            _NodePos.ImageIndex = 2
            _NodePos.SelectedImageIndex = 2
            _NodePos.Tag = "NODE_POSITIONS"
            .ExpandAll()
            .EndUpdate()
        End With

    End Sub
    Private Sub New_Element_bcp(Optional ByVal Num As Integer = -1)

        Dim Index As Integer
        With TreeView_List
            .BeginUpdate()
            If Num < 0 Then
                _Data.Add()
                Index = _Data.Count - 1
                _Data(Index).Position = "Pos " & (Index + 1).ToString
            Else
                Index = Num
            End If

            'Einfügen als Child der Hauptposition
            Dim newPos As TreeNode = _NodePos.Nodes.Add(_Data(Index).Position)
            newPos.Tag = "POSITION"
            newPos.ImageIndex = 3
            newPos.SelectedImageIndex = 4
            _Data.CurrElementIndex = Index

            TreeView_List.SelectedNode = _NodePos.Nodes(_Data.CurrElementIndex)

            .EndUpdate()
        End With

    End Sub

    Private Sub Rename_Element()

        Dim oldPositionsName As String = _Data.CurrElement.Position

        Dim newDialog As frmRename = New frmRename
        newDialog.Location = New Point(Me.MainFormDesktopLocation.X + 25, Me.MainFormDesktopLocation.Y + 118)
        newDialog.txtPositionsName.Text = _Data.CurrElement.Position

        If newDialog.ShowDialog = DialogResult.OK Then
            Dim newPositionsName As String = newDialog.txtPositionsName.Text
            Select Case newPositionsName
                Case ""
                    Exit Sub
                Case Else
                    For x = 0 To _Data.Count - 1
                        If x <> _Data.CurrElementIndex Then
                            If CBool(_Data(x).Position.Equals(newPositionsName)) Then 'Überprüfung ob Positionsname bereits existiert
                                MessageBox.Show(My.Resources.frmProjectExplorer_TheNameAlreadyExists, "DETAN")
                                newDialog.txtPositionsName.Text = oldPositionsName
                                Exit Sub
                            End If
                        End If
                    Next
                    _Data.CurrElement.Position = newPositionsName
                    _Data.BasicDataChanged = True

                    Update_Position()
                    RaiseEvent RefreshPositionsName()
            End Select
        End If


    End Sub
    ''' <summary>
    ''' With Num below zero, a new element with a unique name is appended to _Data; otherwise only a
    ''' node for the existing element at Num is added. The node is appended at the end of the
    ''' positions node, so node and element indices match only while elements are added in index
    ''' order, as Update_Tree does. Setting SelectedNode raises BeforeSelect and AfterSelect, so
    ''' AfterSelect runs for each node created here.
    ''' </summary>
    Private Sub New_Element(Optional ByVal Num As Integer = -1)

        Dim Index As Integer
        With TreeView_List
            .BeginUpdate()
            If Num < 0 Then
                _Data.Add()
                Index = _Data.Count - 1

                _Data(Index).Position = _Data.SetUniquePositionName
            Else
                Index = Num

            End If

            'Einfügen als Child der Hauptposition
            Dim newPos As TreeNode = _NodePos.Nodes.Add(_Data(Index).Position)
            newPos.Tag = "POSITION"
            newPos.ImageIndex = 3
            newPos.SelectedImageIndex = 4
            _Data.CurrElementIndex = Index
            TreeView_List.SelectedNode = _NodePos.Nodes(_Data.CurrElementIndex)

            .EndUpdate()
        End With

    End Sub
    ''' <summary>
    ''' Any Position name the caller set is overwritten with a unique one before the element is
    ''' appended.
    ''' </summary>
    Public Sub New_Element(ByVal newPosition As cDataElement)

        Dim Index As Integer

        With TreeView_List
            .BeginUpdate()
            newPosition.Position = _Data.SetUniquePositionName
            _Data.Add(newPosition)
            Index = _Data.Count - 1

            'Einfügen als Child der Hauptposition
            Dim newPos As TreeNode = _NodePos.Nodes.Add(newPosition.Position)
            newPos.Tag = "POSITION"
            newPos.ImageIndex = 3
            newPos.SelectedImageIndex = 4
            _Data.CurrElementIndex = Index
            TreeView_List.SelectedNode = _NodePos.Nodes(_Data.CurrElementIndex)

            .EndUpdate()
        End With

    End Sub
    ''' <summary>
    ''' The node is removed first and the data element at the same index after it, which keeps node
    ''' and element indices aligned.
    ''' </summary>
    Private Sub Clear_Element()
        Dim DelIndex As Integer

        DelIndex = TreeView_List.SelectedNode.Index

        _Data.Locked = True 'Sperrt den Zugriff auf die Daten

        TreeView_List.SelectedNode.Remove()
        _Data.Remove(DelIndex)
        ' Whether a node is reselected depends on what CurrElementIndex reads back after -2 is
        ' written to it, which cDataList decides; Nodes(0).Nodes(1) is the same node as _NodePos.
        _Data.CurrElementIndex = -2

        If Not _Data.CurrElementIndex < 0 Then
            TreeView_List.SelectedNode = TreeView_List.Nodes(0).Nodes(1).Nodes(_Data.CurrElementIndex)
        End If

        _Data.Locked = False

    End Sub

    ''' <summary>
    ''' The current index is saved before Update and Insert run, and after the full rebuild the node
    ''' at that index is selected again; for example, with index 2 current, node 2 is selected after
    ''' the rebuild.
    ''' </summary>
    Private Sub Insert_Element()
        Dim ind As Integer = _Data.CurrElementIndex

        _Data.Update()
        _Data.Insert(_Data.CurrElementIndex)
        Update_Tree(ind)

    End Sub

    ''' <summary>
    ''' Rebuilds every node from _Data while the list is locked. An empty list gets one new element,
    ''' and Changed is reset so that automatic element does not count as a user change. Each
    ''' New_Element call selects its node, so without SelectNodeIndex the last position ends up
    ''' selected.
    ''' </summary>
    Public Sub Update_Tree(Optional ByVal SelectNodeIndex As Integer = -1)
        Dim i As Integer

        _Data.Locked = True

        New_TreeView()
        If _Data.Count = 0 Then
            New_Element() ' Add a new item to _Data with New_Element()
            _Data.Changed = False
        Else
            For i = 1 To _Data.Count
                New_Element(i - 1)
            Next
        End If


        If SelectNodeIndex >= 0 Then

            If _NodePos.Nodes(SelectNodeIndex) IsNot Nothing Then
                TreeView_List.SelectedNode = _NodePos.Nodes(SelectNodeIndex)
            End If
        End If

        Enabled_Buttons()

        '*** Unlock data
        _Data.Locked = False

    End Sub

    Public Sub Update_Position()

        ' Relies on the node at CurrElementIndex belonging to the current element.
        _NodePos.Nodes(_Data.CurrElementIndex).Text = _Data.CurrElement.Position


    End Sub

    ''' <summary>
    ''' The project node is always the first child of the root folder.
    ''' </summary>
    Public Sub SetSelectedNode_Project()
        TreeView_List.SelectedNode = TreeView_List.Nodes(0).Nodes(0)
    End Sub

    Public Sub SetSelectedNode_Position()

        ' The positions node is always the second child of the root folder.
        TreeView_List.SelectedNode = TreeView_List.Nodes(0).Nodes(1)

    End Sub
    ''' <summary>
    ''' If no node has the given index, for example -1, the selection is left unchanged.
    ''' </summary>
    Public Sub SelectPosition(ByVal positionIndex As Integer)
        For Each node As TreeNode In _NodePos.Nodes
            If node.Index = positionIndex Then
                TreeView_List.SelectedNode = node
            End If
        Next
    End Sub

#Region "System created methods"

    Private Sub TreeView_List_AfterSelect(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.TreeViewEventArgs) _
            Handles TreeView_List.AfterSelect

        Dim Index As Integer = -1

        ' FOLDER and NODE_POSITIONS fall into Case Else and raise only ShowInput.
        Select Case TreeView_List.SelectedNode.Tag.ToString

            Case "PROJECT"
                RaiseEvent ShowProject()
                RaiseEvent InvalidateResults()

            Case "POSITION"

                ' The current index is set before the events are raised, so their handlers see the
                ' newly selected element.
                _Data.CurrElementIndex = e.Node.Index

                RaiseEvent ShowInput()
                RaiseEvent UpdateResults()

            Case Else
                RaiseEvent ShowInput()

        End Select

        Enabled_Buttons()

        ' Clears the flag set in BeforeSelect; it stays True while the events above are raised.
        _Data.IsPositionIndexChanging = False

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
            Handles ToolBar1.ButtonClick

        ' Toolbar buttons are told apart by the string in their Tag.
        Select Case e.Button.Tag.ToString
            Case "NewNode"

                New_Element()
                RaiseEvent UpdateValuesInNewElement()

            Case "RenameNode"

                Rename_Element()

            Case "InsertNode"
                '***** neue Position einfügen ******

                Insert_Element()

            Case "DelNode"

                ' With a single position left, the delete request is ignored without a prompt.
                If _Data.Count > 1 Then 'Damit immer wenigstens eine Positionen bleibt, auch wenn der ganze Tog gelöscht ist.

                    Select Case MsgBox(My.Resources.frmProjectExplorer_DoYouReallyWantToDeleteThisElement, _
                                       MsgBoxStyle.Question Or MsgBoxStyle.YesNo)

                        Case vbYes
                            Clear_Element()
                    End Select
                End If


            Case "CopyNode"

                ' The event is raised before LocalDataElement is cloned, so its handlers run
                ' before the copy is taken.
                RaiseEvent CopyPositionToClipboard()
                _CopyNode = _Data.LocalDataElement.Clone
                Enabled_Buttons()

            Case "InsertCopyNode"

                'kopiert an die letzte Position
                _Data.InsertCopy(_CopyNode, -1)

                'Setzt einen unique Namen für die kopierte Position
                _Data(_Data.Count - 1).Position = _Data.SetUniquePositionName

                'Fügt die neue Position am Projektexplorer ein.
                New_Element(_Data.Count - 1)

            Case "AdoptPosition"

                RaiseEvent AdoptPosition()

        End Select


    End Sub

    ''' <summary>
    ''' Every drag over the tree is offered as a move; the drop handler below filters what is
    ''' actually accepted.
    ''' </summary>
    Private Sub TreeView_List_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView_List.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub TreeView_List_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView_List.ItemDrag
        ' Starts the drag with the TreeNode itself as data, which is the format the drop handler
        ' looks for.
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub TreeView_List_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView_List.DragDrop

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then

            ' The drop point arrives in screen coordinates and must be converted before
            ' hit-testing nodes.
            Dim pt As System.Drawing.Point = TreeView_List.PointToClient(New System.Drawing.Point(e.X, e.Y))
            Dim targetNode As TreeNode = TreeView_List.GetNodeAt(pt)
            Dim sourceNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' Only a position dropped onto a different position is moved; drops onto the project,
            ' folder or positions node are ignored.
            If targetNode IsNot Nothing AndAlso (Not targetNode.Equals(sourceNode) And targetNode.Tag = "POSITION" And CStr(sourceNode.Tag) = "POSITION") Then

                _Data.Update()

                _Data.Locked = True
                _Data.MoveTo(sourceNode.Index, targetNode.Index)

                ' The clone is inserted before the source is removed, so targetNode.Index is still
                ' the index used for MoveTo; moving up, it goes after the target, as in MoveTo.
                Dim newNode As TreeNode = CType(sourceNode.Clone, TreeNode)
                ' For example, dragging node 1 onto node 3 inserts the clone at 4 and removing
                ' node 1 leaves it at 3; dragging node 3 onto node 1 inserts the clone at 1 and
                ' the source, now at 4, is removed.
                _NodePos.Nodes.Insert(If(sourceNode.Index < targetNode.Index, targetNode.Index + 1, targetNode.Index), newNode)
                sourceNode.Remove()

                TreeView_List.SelectedNode = newNode

                _Data.Locked = False

            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' The order of Add calls sets the ImageIndex numbers used by the tree: 0 folder, 1 project, 2
    ''' positions node, 3 position, 4 selected position.
    ''' </summary>
    Private Function BuildImageListFromResources_TreeView() As ImageList
        Dim tempImageList As ImageList = New ImageList

        With tempImageList.Images
            .Add(My.Resources.ordner)
            .Add(My.Resources.daten)
            .Add(My.Resources.elemente)
            .Add(My.Resources.baumelement)
            .Add(My.Resources.baumelement_gelb)
        End With

        Return tempImageList

    End Function

    Private Function BuildImageListFromResources_TreeViewToolBar() As ImageList
        Dim tempImageList As ImageList = New ImageList

        With tempImageList.Images
            .Add(My.Resources.baumelement_grau)
            .Add(My.Resources.element_einfuegen) 'Neues Element
            .Add(My.Resources.element_entfernen) 'Element entfernen
            .Add(My.Resources.kopieren) 'Kopieren
            .Add(My.Resources.einfuegen_grau) 'Einfügen
        End With

        Return tempImageList

    End Function

    ''' <summary>
    ''' Each image's place in this list is its ImageIndex in the toolbar image list, so reordering
    ''' these calls changes which image a button shows.
    ''' </summary>
    Private Function BuildImageListFromResources_ProjExplToolBar() As ImageList
        Dim tempImageList As ImageList = New ImageList

        With tempImageList.Images
            .Add(My.Resources.baumelement_grau)
            .Add(My.Resources.element_einfuegen)
            .Add(My.Resources.rotes_x) 'Entfernen
            .Add(My.Resources.kopieren) 'Kopieren
            .Add(My.Resources.einfuegen)
            .Add(My.Resources.element_entfernen) 'Array Index: 5
            .Add(My.Resources.editieren) 'Array Index: 6
            .Add(My.Resources.neu) 'Array Index: 7
            .Add(My.Resources.baumelement) 'Array Index: 8
            .Add(My.Resources.baumelement_gelb) 'Array Index: 9

        End With

        Return tempImageList

    End Function

    Private Sub frmProjectExplorer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Toolbar Images
        ToolBar1.ImageList = BuildImageListFromResources_ProjExplToolBar()

        'Treeview Images
        TreeView_List.ImageList = BuildImageListFromResources_TreeView()

        SetFormsStrings()

    End Sub

    ''' <summary>
    ''' arrTreeViewStrings holds three entries, indices 0 to 2, one for each fixed node caption.
    ''' </summary>
    Private Sub SetFormsStrings()

        arrTreeViewStrings(0) = My.Resources.frmProjectExplorer_ProjectFolder
        arrTreeViewStrings(1) = My.Resources.frmProjectExplorer_Project
        arrTreeViewStrings(2) = My.Resources.frmProjectExplorer_Positions

    End Sub

    ''' <summary>
    ''' Rebuilds the nodes for the current _Data without adding an element when the list is empty
    ''' and without locking the list. Nodes are added without selecting each one, so the selection
    ''' events fire only once, from SelectPosition for the current index.
    ''' </summary>
    Public Sub UpdatePositionsTree()

        New_TreeView()
        Dim oNodePos As TreeNode = TreeView_List.Nodes(0).Nodes(1)

        With TreeView_List
            .BeginUpdate()

            For i As Integer = 0 To _Data.Count - 1
                oNodePos.Nodes.Add(_Data.Element(i).Position)
                oNodePos.Nodes(i).Tag = "POSITION"
                oNodePos.Nodes(i).ImageIndex = 3
                oNodePos.Nodes(i).SelectedImageIndex = 4
            Next

            SelectPosition(_Data.CurrElementIndex)

            .EndUpdate()

        End With

    End Sub

    Private Sub TreeView_List_KeyDown(sender As Object, e As KeyEventArgs) Handles TreeView_List.KeyDown

        'Löschen der Daten über die Taste Entfernen ermöglichen
        If e.KeyCode = Keys.Delete Then
            ' Same rule as the toolbar delete: only a position node, and never the last remaining
            ' position.
            If _Data.Count > 1 AndAlso CStr(TreeView_List.SelectedNode.Tag) = "POSITION" Then
                Select Case MsgBox(My.Resources.frmProjectExplorer_DoYouReallyWantToDeleteThisElement, _
                                   MsgBoxStyle.Question Or MsgBoxStyle.YesNo)

                    Case vbYes
                        Clear_Element()
                End Select

            End If
        End If

    End Sub

    Private Sub TreeView_List_Click(sender As Object, e As EventArgs) Handles TreeView_List.Click

    End Sub

    Private Sub TreeView_List_DoubleClick(sender As Object, e As EventArgs) Handles TreeView_List.DoubleClick
        RaiseEvent ResetPosition()
    End Sub


    Private Sub ContextMenu1_Popup(sender As Object, e As EventArgs) Handles ContextMenu1.Popup

        Dim item As MenuItem

        'Sichtbarkeit des Menüwertes
        For Each item In ContextMenu1.MenuItems
            ' Every menu item is shown and enabled for a position or the positions node and hidden
            ' for all other nodes; the blocks below then narrow this.
            If CStr(TreeView_List.SelectedNode.Tag) = "POSITION" Or CStr(TreeView_List.SelectedNode.Tag) = "NODE_POSITIONS" Then
                item.Visible = True
                item.Enabled = True
            Else
                item.Visible = False
            End If
        Next

        'Enablement of popup menu elements in case they are allowed to be visible by previous case.
        '***** Einfügen - mit Kopieren verbinden
        If CStr(TreeView_List.SelectedNode.Tag) = "POSITION" Then
            ' Paste follows the toolbar paste button, which is enabled only once something has
            ' been copied.
            mnuConPaste.Enabled = TBB_INSERT_COPY.Enabled
        End If

        '***** Einfügen - mit Kopieren verbinden
        If CStr(TreeView_List.SelectedNode.Tag) = "NODE_POSITIONS" Then
            ' On the positions node only new, paste and adopt remain meaningful, so copy, delete
            ' and rename are hidden.
            mnuConPaste.Enabled = TBB_INSERT_COPY.Enabled
            mnuConCopy.Visible = False
            mnuConDelete.Visible = False
            mnuConRename.Visible = False
        End If


    End Sub

    Private Sub mnuConNew_Click(sender As Object, e As EventArgs) Handles mnuConNew.Click
        New_Element()
        RaiseEvent UpdateValuesInNewElement()

    End Sub

    Private Sub mnuConRename_Click(sender As Object, e As EventArgs) Handles mnuConRename.Click
        Rename_Element()
    End Sub
    Private Sub mnuConDelete_Click(sender As Object, e As EventArgs) Handles mnuConDelete.Click
        ' Like the toolbar delete, the last remaining position cannot be removed.
        If _Data.Count > 1 Then 'Damit immer wenigstens eine Karteikarte bleibt.
            Select Case MsgBox(My.Resources.frmProjectExplorer_DoYouReallyWantToDeleteThisElement, MsgBoxStyle.Question Or MsgBoxStyle.YesNo)

                Case vbYes
                    Clear_Element()
            End Select
        End If
    End Sub

    Private Sub mnuConCopy_Click(sender As Object, e As EventArgs) Handles mnuConCopy.Click
        'Mit neuem Event gelöst, damit Datenübertragung funktioniert.
        RaiseEvent CopyPositionToClipboard()
        _CopyNode = _Data.LocalDataElement.Clone
        Enabled_Buttons()

    End Sub

    ''' <summary>
    ''' The copy is appended at the end of _Data, renamed to a unique name, and then only a node for
    ''' that element is added to the tree.
    ''' </summary>
    Private Sub mnuConPaste_Click(sender As Object, e As EventArgs) Handles mnuConPaste.Click

        'Kopieren in Positionsliste
        _Data.InsertCopy(_CopyNode, -1)
        'Setzt einen eindeutigen Positionsnamen
        _Data(_Data.Count - 1).Position = _Data.SetUniquePositionName

        New_Element(_Data.Count - 1)

    End Sub

    Private Sub mnuConAdoptPosition_Click(sender As Object, e As EventArgs) Handles mnuConAdoptPosition.Click
        RaiseEvent AdoptPosition()
    End Sub

    ''' <summary>
    ''' An edit is checked against every other element's name and rejected on a match, or else
    ''' stored in the current element and marked as a basic data change. Label editing is switched
    ''' off again on both the accepted and the rejected path.
    ''' </summary>
    Private Sub TreeView_List_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_List.AfterLabelEdit

        ' e.Label is Nothing when the edit ends without a change; in Visual Basic Nothing = "" is
        ' True, so that case also goes to the Else branch, which restores the node text from the
        ' data.
        If Not CBool(e.Label = "") Then

            Dim oldPositionsName As String = _Data.CurrElement.Position
            Dim newPositionsName As String = e.Label

            Select Case newPositionsName
                Case ""
                    Exit Sub
                Case Else

                    For x = 0 To _Data.Count - 1
                        If x <> _Data.CurrElementIndex Then
                            If CBool(_Data(x).Position.Equals(newPositionsName)) Then 'Überprüfung ob Positionsname bereits existiert
                                MessageBox.Show(My.Resources.frmProjectExplorer_TheNameAlreadyExists, "DETAN")
                                ' Cancelling the edit and then rewriting the node text from the
                                ' unchanged data puts the old name back on screen.
                                Me.TreeView_List.SelectedNode.EndEdit(False)
                                e.CancelEdit = True
                                Update_Position()
                                TreeView_List.LabelEdit = False
                                Exit Sub
                            End If
                        End If
                    Next
                    _Data.CurrElement.Position = newPositionsName
                    _Data.BasicDataChanged = True
                    Update_Position()

                    RaiseEvent RefreshPositionsName()
            End Select
        Else
            Update_Position()
        End If
        TreeView_List.LabelEdit = False
    End Sub

    ''' <summary>
    ''' Marks a selection change in progress; AfterSelect resets the flag once its events have been
    ''' raised.
    ''' </summary>
    Private Sub TreeView_List_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView_List.BeforeSelect
        'Hält den Positionsindex fest (wird in Update_Input verwendet)

        _Data.IsPositionIndexChanging = True

    End Sub
End Class
