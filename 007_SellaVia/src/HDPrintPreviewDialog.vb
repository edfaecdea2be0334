Namespace HDPrintPreviewDialog

    ''' <summary>
    ''' The print preview with two more buttons: page setup through PageSetupDialog, after which the
    ''' preview is drawn again, and printing through PrintDialog, where the printer and pages are
    ''' chosen first.
    ''' </summary>
    Public Class HDPrintPreviewDialog
        Inherits System.Windows.Forms.PrintPreviewDialog

        Private _PageSetupDialog As PageSetupDialog
        Private _PrintDialog As PrintDialog
        Private WithEvents _ToolStrip As New ToolStrip
        Private WithEvents btnPageSetup As New ToolStripButton
        Private WithEvents btnPrint As New ToolStripButton

        Public Sub New()
            Dim german As Boolean = Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de"
            btnPageSetup.Text = If(german, "Seite einrichten...", "Page setup...")
            btnPrint.Text = If(german, "Drucken...", "Print...")
            btnPageSetup.Visible = False
            btnPrint.Visible = False
            _ToolStrip.Items.AddRange(New ToolStripItem() {btnPageSetup, btnPrint})
            _ToolStrip.Dock = DockStyle.Top
            Controls.Add(_ToolStrip)
            PrintPreviewControl.Dock = DockStyle.Fill
            PrintPreviewControl.BringToFront()
        End Sub

        Public Property PageSetupDialog As PageSetupDialog
            Get
                Return _PageSetupDialog
            End Get
            Set(ByVal value As PageSetupDialog)
                _PageSetupDialog = value
                btnPageSetup.Visible = value IsNot Nothing
            End Set
        End Property

        Public Property PrintDialog As PrintDialog
            Get
                Return _PrintDialog
            End Get
            Set(ByVal value As PrintDialog)
                _PrintDialog = value
                btnPrint.Visible = value IsNot Nothing
            End Set
        End Property

        Private Sub btnPageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageSetup.Click
            _PageSetupDialog.Document = Document
            If _PageSetupDialog.ShowDialog(Me) = DialogResult.OK Then PrintPreviewControl.InvalidatePreview()
        End Sub

        Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
            _PrintDialog.Document = Document
            If _PrintDialog.ShowDialog(Me) = DialogResult.OK Then
                Document.PrintController = New Drawing.Printing.StandardPrintController
                Document.Print()
            End If
        End Sub

        ''' <summary>
        ''' Mono's PrintDialog wraps the document's controller in a PrintControllerWithStatusDialog,
        ''' and Mono's preview keeps such a controller instead of putting on its own: after a print
        ''' it would print again and show no page. A standard controller lets it put on its own.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If Document IsNot Nothing Then Document.PrintController = New Drawing.Printing.StandardPrintController
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>
        ''' Mono's preview leaves its preview controller on the document; later prints of the
        ''' document go to the printer again.
        ''' </summary>
        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            If Document IsNot Nothing Then Document.PrintController = New Drawing.Printing.StandardPrintController
        End Sub

    End Class

End Namespace
