''' <summary>
''' The project explorer's rename dialog: the caller presets txtPositionsName with the current
''' position name, places the dialog and reads the new name back after OK.
''' </summary>
Partial Public Class frmRename
End Class
