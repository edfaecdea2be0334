<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListing
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panBackground As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrintPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents dgListing As System.Windows.Forms.DataGrid
    Friend WithEvents panBackground_Bottom As System.Windows.Forms.Panel
    Friend WithEvents lblCalculatedDETAN As System.Windows.Forms.Label
    Friend WithEvents btnEditPosition As System.Windows.Forms.Button
    Friend WithEvents printDoc_Listing As System.Drawing.Printing.PrintDocument
    Friend WithEvents printPrevDialog_Listing As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents TBB_Edit As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_PrintPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Close As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_PositionenEinzeln As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_PositionenSumme As System.Windows.Forms.ToolBarButton
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBB_Separator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents panPrintPrevBackground As System.Windows.Forms.Panel
    Friend WithEvents picPrintPrevBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents TBB_Separator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_PrevPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_NextPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Separator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Separator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents TBB_ZoomInPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_ZoomOutPage As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabMainSelect As System.Windows.Forms.TabControl
    Friend WithEvents tabBemessung As System.Windows.Forms.TabPage
    Friend WithEvents tabDetanConfig As System.Windows.Forms.TabPage
    Friend WithEvents panDataListBackground As System.Windows.Forms.Panel
    Friend WithEvents panDC_DataListBackground As System.Windows.Forms.Panel
    Friend WithEvents dgList_MuffenStab As System.Windows.Forms.DataGrid
    Friend WithEvents dgList_Kreuzverband As System.Windows.Forms.DataGrid
    Friend WithEvents dgList_Kreisscheibe As System.Windows.Forms.DataGrid
    Friend WithEvents dgList_Zubehor As System.Windows.Forms.DataGrid
    Friend WithEvents TBB_EditPositionProps As System.Windows.Forms.ToolBarButton

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListing))
        Me.dgListing = New System.Windows.Forms.DataGrid
        Me.panBackground = New System.Windows.Forms.Panel
        Me.tabMainSelect = New System.Windows.Forms.TabControl
        Me.tabBemessung = New System.Windows.Forms.TabPage
        Me.lblCalculatedDETAN = New System.Windows.Forms.Label
        Me.panDataListBackground = New System.Windows.Forms.Panel
        Me.tabDetanConfig = New System.Windows.Forms.TabPage
        Me.panDC_DataListBackground = New System.Windows.Forms.Panel
        Me.dgList_Zubehor = New System.Windows.Forms.DataGrid
        Me.dgList_Kreisscheibe = New System.Windows.Forms.DataGrid
        Me.dgList_Kreuzverband = New System.Windows.Forms.DataGrid
        Me.dgList_MuffenStab = New System.Windows.Forms.DataGrid
        Me.panPrintPrevBackground = New System.Windows.Forms.Panel
        Me.picPrintPrevBitmap = New System.Windows.Forms.PictureBox
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrintPreview = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.panBackground_Bottom = New System.Windows.Forms.Panel
        Me.btnEditPosition = New System.Windows.Forms.Button
        Me.printDoc_Listing = New System.Drawing.Printing.PrintDocument
        Me.printPrevDialog_Listing = New System.Windows.Forms.PrintPreviewDialog
        Me.MainToolBar = New System.Windows.Forms.ToolBar
        Me.TBB_Close = New System.Windows.Forms.ToolBarButton
        Me.TBB_Edit = New System.Windows.Forms.ToolBarButton
        Me.TBB_EditPositionProps = New System.Windows.Forms.ToolBarButton
        Me.TBB_Separator1 = New System.Windows.Forms.ToolBarButton
        Me.TBB_Print = New System.Windows.Forms.ToolBarButton
        Me.TBB_PrintPreview = New System.Windows.Forms.ToolBarButton
        Me.TBB_Separator2 = New System.Windows.Forms.ToolBarButton
        Me.TBB_PositionenEinzeln = New System.Windows.Forms.ToolBarButton
        Me.TBB_PositionenSumme = New System.Windows.Forms.ToolBarButton
        Me.TBB_Separator3 = New System.Windows.Forms.ToolBarButton
        Me.TBB_ZoomInPage = New System.Windows.Forms.ToolBarButton
        Me.TBB_ZoomOutPage = New System.Windows.Forms.ToolBarButton
        Me.TBB_PrevPage = New System.Windows.Forms.ToolBarButton
        Me.TBB_NextPage = New System.Windows.Forms.ToolBarButton
        Me.TBB_Separator4 = New System.Windows.Forms.ToolBarButton
        CType(Me.dgListing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panBackground.SuspendLayout()
        Me.tabMainSelect.SuspendLayout()
        Me.tabBemessung.SuspendLayout()
        Me.panDataListBackground.SuspendLayout()
        Me.tabDetanConfig.SuspendLayout()
        Me.panDC_DataListBackground.SuspendLayout()
        CType(Me.dgList_Zubehor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgList_Kreisscheibe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgList_Kreuzverband, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgList_MuffenStab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPrintPrevBackground.SuspendLayout()
        CType(Me.picPrintPrevBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panBackground_Bottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgListing
        '
        resources.ApplyResources(Me.dgListing, "dgListing")
        Me.dgListing.DataMember = ""
        Me.dgListing.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dgListing.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgListing.Name = "dgListing"
        Me.dgListing.PreferredColumnWidth = 100
        Me.dgListing.ReadOnly = True
        '
        'panBackground
        '
        Me.panBackground.Controls.Add(Me.tabMainSelect)
        Me.panBackground.Controls.Add(Me.panPrintPrevBackground)
        Me.panBackground.Controls.Add(Me.StatusBar1)
        resources.ApplyResources(Me.panBackground, "panBackground")
        Me.panBackground.Name = "panBackground"
        '
        'tabMainSelect
        '
        Me.tabMainSelect.Controls.Add(Me.tabBemessung)
        Me.tabMainSelect.Controls.Add(Me.tabDetanConfig)
        resources.ApplyResources(Me.tabMainSelect, "tabMainSelect")
        Me.tabMainSelect.Name = "tabMainSelect"
        Me.tabMainSelect.SelectedIndex = 0
        '
        'tabBemessung
        '
        Me.tabBemessung.Controls.Add(Me.lblCalculatedDETAN)
        Me.tabBemessung.Controls.Add(Me.panDataListBackground)
        resources.ApplyResources(Me.tabBemessung, "tabBemessung")
        Me.tabBemessung.Name = "tabBemessung"
        '
        'lblCalculatedDETAN
        '
        Me.lblCalculatedDETAN.BackColor = System.Drawing.SystemColors.Control
        Me.lblCalculatedDETAN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblCalculatedDETAN, "lblCalculatedDETAN")
        Me.lblCalculatedDETAN.Name = "lblCalculatedDETAN"
        '
        'panDataListBackground
        '
        resources.ApplyResources(Me.panDataListBackground, "panDataListBackground")
        Me.panDataListBackground.Controls.Add(Me.dgListing)
        Me.panDataListBackground.Name = "panDataListBackground"
        '
        'tabDetanConfig
        '
        Me.tabDetanConfig.BackColor = System.Drawing.SystemColors.Control
        Me.tabDetanConfig.Controls.Add(Me.panDC_DataListBackground)
        resources.ApplyResources(Me.tabDetanConfig, "tabDetanConfig")
        Me.tabDetanConfig.Name = "tabDetanConfig"
        '
        'panDC_DataListBackground
        '
        resources.ApplyResources(Me.panDC_DataListBackground, "panDC_DataListBackground")
        Me.panDC_DataListBackground.BackColor = System.Drawing.SystemColors.Control
        Me.panDC_DataListBackground.Controls.Add(Me.dgList_Zubehor)
        Me.panDC_DataListBackground.Controls.Add(Me.dgList_Kreisscheibe)
        Me.panDC_DataListBackground.Controls.Add(Me.dgList_Kreuzverband)
        Me.panDC_DataListBackground.Controls.Add(Me.dgList_MuffenStab)
        Me.panDC_DataListBackground.Name = "panDC_DataListBackground"
        '
        'dgList_Zubehor
        '
        resources.ApplyResources(Me.dgList_Zubehor, "dgList_Zubehor")
        Me.dgList_Zubehor.DataMember = ""
        Me.dgList_Zubehor.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dgList_Zubehor.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgList_Zubehor.Name = "dgList_Zubehor"
        Me.dgList_Zubehor.PreferredColumnWidth = 100
        Me.dgList_Zubehor.ReadOnly = True
        '
        'dgList_Kreisscheibe
        '
        resources.ApplyResources(Me.dgList_Kreisscheibe, "dgList_Kreisscheibe")
        Me.dgList_Kreisscheibe.DataMember = ""
        Me.dgList_Kreisscheibe.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dgList_Kreisscheibe.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgList_Kreisscheibe.Name = "dgList_Kreisscheibe"
        Me.dgList_Kreisscheibe.PreferredColumnWidth = 100
        Me.dgList_Kreisscheibe.ReadOnly = True
        '
        'dgList_Kreuzverband
        '
        resources.ApplyResources(Me.dgList_Kreuzverband, "dgList_Kreuzverband")
        Me.dgList_Kreuzverband.DataMember = ""
        Me.dgList_Kreuzverband.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dgList_Kreuzverband.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgList_Kreuzverband.Name = "dgList_Kreuzverband"
        Me.dgList_Kreuzverband.PreferredColumnWidth = 100
        Me.dgList_Kreuzverband.ReadOnly = True
        '
        'dgList_MuffenStab
        '
        resources.ApplyResources(Me.dgList_MuffenStab, "dgList_MuffenStab")
        Me.dgList_MuffenStab.DataMember = ""
        Me.dgList_MuffenStab.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dgList_MuffenStab.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgList_MuffenStab.Name = "dgList_MuffenStab"
        Me.dgList_MuffenStab.PreferredColumnWidth = 100
        Me.dgList_MuffenStab.ReadOnly = True
        '
        'panPrintPrevBackground
        '
        resources.ApplyResources(Me.panPrintPrevBackground, "panPrintPrevBackground")
        Me.panPrintPrevBackground.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.panPrintPrevBackground.Controls.Add(Me.picPrintPrevBitmap)
        Me.panPrintPrevBackground.Name = "panPrintPrevBackground"
        '
        'picPrintPrevBitmap
        '
        Me.picPrintPrevBitmap.BackColor = System.Drawing.Color.White
        Me.picPrintPrevBitmap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.picPrintPrevBitmap, "picPrintPrevBitmap")
        Me.picPrintPrevBitmap.Name = "picPrintPrevBitmap"
        Me.picPrintPrevBitmap.TabStop = False
        '
        'StatusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'btnPrintPreview
        '
        resources.ApplyResources(Me.btnPrintPreview, "btnPrintPreview")
        Me.btnPrintPreview.Name = "btnPrintPreview"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        '
        'panBackground_Bottom
        '
        Me.panBackground_Bottom.Controls.Add(Me.btnPrint)
        Me.panBackground_Bottom.Controls.Add(Me.btnClose)
        Me.panBackground_Bottom.Controls.Add(Me.btnPrintPreview)
        Me.panBackground_Bottom.Controls.Add(Me.btnEditPosition)
        resources.ApplyResources(Me.panBackground_Bottom, "panBackground_Bottom")
        Me.panBackground_Bottom.Name = "panBackground_Bottom"
        '
        'btnEditPosition
        '
        resources.ApplyResources(Me.btnEditPosition, "btnEditPosition")
        Me.btnEditPosition.Name = "btnEditPosition"
        '
        'printPrevDialog_Listing
        '
        resources.ApplyResources(Me.printPrevDialog_Listing, "printPrevDialog_Listing")
        Me.printPrevDialog_Listing.Name = "printPrevDialog_Listing"
        '
        'MainToolBar
        '
        resources.ApplyResources(Me.MainToolBar, "MainToolBar")
        Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBB_Close, Me.TBB_Edit, Me.TBB_EditPositionProps, Me.TBB_Separator1, Me.TBB_Print, Me.TBB_PrintPreview, Me.TBB_Separator2, Me.TBB_PositionenEinzeln, Me.TBB_PositionenSumme, Me.TBB_Separator3, Me.TBB_ZoomInPage, Me.TBB_ZoomOutPage, Me.TBB_PrevPage, Me.TBB_NextPage, Me.TBB_Separator4})
        Me.MainToolBar.Name = "MainToolBar"
        '
        'TBB_Close
        '
        resources.ApplyResources(Me.TBB_Close, "TBB_Close")
        Me.TBB_Close.Name = "TBB_Close"
        Me.TBB_Close.Tag = "TBB_Close"
        '
        'TBB_Edit
        '
        resources.ApplyResources(Me.TBB_Edit, "TBB_Edit")
        Me.TBB_Edit.Name = "TBB_Edit"
        Me.TBB_Edit.Tag = "TBB_Edit"
        '
        'TBB_EditPositionProps
        '
        resources.ApplyResources(Me.TBB_EditPositionProps, "TBB_EditPositionProps")
        Me.TBB_EditPositionProps.Name = "TBB_EditPositionProps"
        Me.TBB_EditPositionProps.Tag = "TBB_EditPositionProps"
        '
        'TBB_Separator1
        '
        Me.TBB_Separator1.Name = "TBB_Separator1"
        Me.TBB_Separator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TBB_Separator1.Tag = "TBB_Separator1"
        '
        'TBB_Print
        '
        resources.ApplyResources(Me.TBB_Print, "TBB_Print")
        Me.TBB_Print.Name = "TBB_Print"
        Me.TBB_Print.Tag = "TBB_Print"
        '
        'TBB_PrintPreview
        '
        resources.ApplyResources(Me.TBB_PrintPreview, "TBB_PrintPreview")
        Me.TBB_PrintPreview.Name = "TBB_PrintPreview"
        Me.TBB_PrintPreview.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_PrintPreview.Tag = "TBB_PrintPreview"
        '
        'TBB_Separator2
        '
        Me.TBB_Separator2.Name = "TBB_Separator2"
        Me.TBB_Separator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TBB_Separator2.Tag = "TBB_Separator2"
        '
        'TBB_PositionenEinzeln
        '
        resources.ApplyResources(Me.TBB_PositionenEinzeln, "TBB_PositionenEinzeln")
        Me.TBB_PositionenEinzeln.Name = "TBB_PositionenEinzeln"
        Me.TBB_PositionenEinzeln.Pushed = True
        Me.TBB_PositionenEinzeln.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_PositionenEinzeln.Tag = "TBB_PositionenEinzeln"
        '
        'TBB_PositionenSumme
        '
        resources.ApplyResources(Me.TBB_PositionenSumme, "TBB_PositionenSumme")
        Me.TBB_PositionenSumme.Name = "TBB_PositionenSumme"
        Me.TBB_PositionenSumme.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_PositionenSumme.Tag = "TBB_PositionenSumme"
        '
        'TBB_Separator3
        '
        Me.TBB_Separator3.Name = "TBB_Separator3"
        Me.TBB_Separator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TBB_Separator3.Tag = "TBB_Separator2"
        resources.ApplyResources(Me.TBB_Separator3, "TBB_Separator3")
        '
        'TBB_ZoomInPage
        '
        resources.ApplyResources(Me.TBB_ZoomInPage, "TBB_ZoomInPage")
        Me.TBB_ZoomInPage.Name = "TBB_ZoomInPage"
        Me.TBB_ZoomInPage.Tag = "TBB_ZoomInPage"
        '
        'TBB_ZoomOutPage
        '
        resources.ApplyResources(Me.TBB_ZoomOutPage, "TBB_ZoomOutPage")
        Me.TBB_ZoomOutPage.Name = "TBB_ZoomOutPage"
        Me.TBB_ZoomOutPage.Tag = "TBB_ZoomOutPage"
        '
        'TBB_PrevPage
        '
        resources.ApplyResources(Me.TBB_PrevPage, "TBB_PrevPage")
        Me.TBB_PrevPage.Name = "TBB_PrevPage"
        Me.TBB_PrevPage.Tag = "TBB_PrevPage"
        '
        'TBB_NextPage
        '
        resources.ApplyResources(Me.TBB_NextPage, "TBB_NextPage")
        Me.TBB_NextPage.Name = "TBB_NextPage"
        Me.TBB_NextPage.Tag = "TBB_NextPage"
        '
        'TBB_Separator4
        '
        Me.TBB_Separator4.Name = "TBB_Separator4"
        Me.TBB_Separator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TBB_Separator4.Tag = "TBB_Separator4"
        '
        'frmListing
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.panBackground)
        Me.Controls.Add(Me.MainToolBar)
        Me.Controls.Add(Me.panBackground_Bottom)
        Me.Name = "frmListing"
        Me.ShowInTaskbar = False
        CType(Me.dgListing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panBackground.ResumeLayout(False)
        Me.tabMainSelect.ResumeLayout(False)
        Me.tabBemessung.ResumeLayout(False)
        Me.panDataListBackground.ResumeLayout(False)
        Me.tabDetanConfig.ResumeLayout(False)
        Me.panDC_DataListBackground.ResumeLayout(False)
        CType(Me.dgList_Zubehor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgList_Kreisscheibe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgList_Kreuzverband, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgList_MuffenStab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPrintPrevBackground.ResumeLayout(False)
        CType(Me.picPrintPrevBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panBackground_Bottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
