''' <summary>
''' The list of the last opened or saved files in a menu: its entries ("&amp;1 path", newest first,
''' then a separator) stand before the menu's last item (Close), and choosing one raises Click with its
''' file. The list is kept in the settings (section RecentFiles), so the next run shows it again.
''' </summary>
Public Class RecentFile_List

    Private Const _Section As String = "RecentFiles"
    Private Const _MaxCount As Integer = 4

    Public Event Click(ByVal fileName As String)

    Private _Menu As MenuItem
    Private _InsertBefore As MenuItem
    Private _Files As New List(Of String)
    Private _MenuItems As New List(Of MenuItem)

    ''' <summary>
    ''' Shows the stored list in menu, before the item that is its last now.
    ''' </summary>
    Public Sub New(ByVal menu As MenuItem)
        _Menu = menu
        If menu.MenuItems.Count > 0 Then _InsertBefore = menu.MenuItems(menu.MenuItems.Count - 1)
        For i As Integer = 0 To _MaxCount - 1
            Dim fileName As String = CStr(Setting.GetValue(_Section, "File" & i, ""))
            If fileName <> "" Then _Files.Add(fileName)
        Next
        RefreshMenu()
    End Sub

    ''' <summary>
    ''' Puts fileName at the top of the list; the oldest of more than four entries drops out.
    ''' </summary>
    Public Sub Add(ByVal fileName As String)
        _Files.RemoveAll(Function(f) String.Equals(f, fileName, StringComparison.OrdinalIgnoreCase))
        _Files.Insert(0, fileName)
        If _Files.Count > _MaxCount Then _Files.RemoveRange(_MaxCount, _Files.Count - _MaxCount)
        Save()
    End Sub

    ''' <summary>
    ''' Takes fileName out of the list, for a file that is no longer there.
    ''' </summary>
    Public Sub Remove(ByVal fileName As String)
        _Files.RemoveAll(Function(f) String.Equals(f, fileName, StringComparison.OrdinalIgnoreCase))
        Save()
    End Sub

    Private Sub Save()
        For i As Integer = 0 To _MaxCount - 1
            Setting.SetValue(_Section, "File" & i, If(i < _Files.Count, _Files(i), ""))
        Next
        Setting.Save()
        RefreshMenu()
    End Sub

    Private Sub RefreshMenu()
        For Each item As MenuItem In _MenuItems
            _Menu.MenuItems.Remove(item)
        Next
        _MenuItems.Clear()
        For i As Integer = 0 To _Files.Count - 1
            Dim item As New MenuItem("&" & (i + 1) & " " & _Files(i).Replace("&", "&&"))
            item.Tag = _Files(i)
            AddHandler item.Click, AddressOf Item_Click
            _MenuItems.Add(item)
        Next
        If _Files.Count > 0 Then _MenuItems.Add(New MenuItem("-"))
        Dim index As Integer = _Menu.MenuItems.IndexOf(_InsertBefore)
        If index < 0 Then index = _Menu.MenuItems.Count
        For Each item As MenuItem In _MenuItems
            _Menu.MenuItems.Add(index, item)
            index += 1
        Next
    End Sub

    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Click(CStr(CType(sender, MenuItem).Tag))
    End Sub

End Class
