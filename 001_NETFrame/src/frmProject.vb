' Edits a cDataList's project data: three BP entries, two Adr entries, PrNr and PrjRemark. Display
' keeps the list and shows the form. Restore_Values copies list values into the controls, and
' Save_Values writes them back.
Imports SellaVia.Data

Partial Public Class frmProject

    ' *** Generelle Variablen ***
    ' Variablen ^^^
    Private WithEvents _Data As cDataList

    ''' <summary>
    ''' Display only stores the list and shows the form; Restore_Values must be called separately to
    ''' fill the controls.
    ''' </summary>
    Public Overloads Sub Display(ByRef Data As cDataList)
        _Data = Data
        MyBase.Show()
    End Sub

    ' Daten aus DataList übertragen
    Public Sub Restore_Values()
        With _Data.Project
            Project_1.Value = .BP(0)
            Project_2.Value = .BP(1)
            Project_3.Value = .BP(2)
            Designer_1.Value = .Adr(0)
            Designer_2.Value = .Adr(1)
            Project_Num.Value = .PrNr
        End With

        Project_Remark.Value = _Data.PrjRemark
    End Sub

    ' Daten in DataList speichern
    Public Sub Save_Values()
        With _Data.Project
            .BP(0) = Project_1.Value
            .BP(1) = Project_2.Value
            .BP(2) = Project_3.Value
            .Adr(0) = Designer_1.Value
            .Adr(1) = Designer_2.Value
            .PrNr = Project_Num.Value
        End With

        _Data.PrjRemark = Project_Remark.Value
    End Sub

    ''' <summary>
    ''' Only a visible form writes its controls back when the list is about to be saved.
    ''' </summary>
    Private Sub _Data_BeforeSaved() Handles _Data.BeforeSaved
        If Me.Visible Then
            Save_Values()
        End If
    End Sub

    Private Sub panBackground_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panBackground.Paint
        With e.Graphics
            ' Width - 1 and Height - 1 keep the border's right and bottom edges inside the panel.
            .DrawRectangle(SystemPens.ControlDark, 0, 0, panBackground.Width - 1, panBackground.Height - 1)
        End With
    End Sub

    Private Sub panBackground_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panBackground.Resize
        ' Repaints the whole panel so the border follows the new size.
        panBackground.Invalidate()
    End Sub

    Private Sub frmProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
