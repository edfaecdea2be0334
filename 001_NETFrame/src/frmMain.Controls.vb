' Declares WithEvents fields for two tab pages, a menu item and a splitter, so their events can be
' bound with Handles clauses.
Imports Microsoft.VisualBasic
Imports System
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Friend WithEvents tabTalvarenClassic As System.Windows.Forms.TabPage
    Friend WithEvents tabTalvarenVisual As System.Windows.Forms.TabPage
    Friend WithEvents mnuTalvarenCatalog As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Public, unlike the Friend fields above, so code outside the assembly can reach it.
    ''' </summary>
    Public WithEvents Splitter_H As System.Windows.Forms.Splitter

#End Region

End Class
