' Builds one line of text from four child labels placed left to right: main text, notation, index
' and measure. The index label is lowered by a quarter of the main text's height, like a
' subscript. When the index label has text, it is pulled left by _dxIndex pixels. Any child resize
' re-lays out the children first and then refits the outer control, so both steps read the same
' child widths.
Imports System.Windows.Forms

Partial Public Class IndexLabel

#Region "Fields"

    ''' <summary>
    ''' This is the pixel overlap taken off the index position and the total width. It applies only
    ''' when the index text is non-empty.
    ''' </summary>
    Private _dxIndex As Integer = 4

#End Region

#Region "Properties"

    <System.ComponentModel.DesignerSerializationVisibility( _
System.ComponentModel.DesignerSerializationVisibility.Visible)> _
<System.ComponentModel.Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Return Me.TextLabel.Text
        End Get
        Set(ByVal value As String)
            Me.TextLabel.Text = value
        End Set
    End Property

    <System.ComponentModel.Localizable(True)> _
    Public Property TextNotation() As String
        Get
            Return Me.NotationLabel.Text
        End Get
        Set(ByVal value As String)
            Me.NotationLabel.Text = value
        End Set
    End Property

    <System.ComponentModel.Localizable(True)> _
    Public Property TextIndex() As String
        Get
            Return Me.Index_Label.Text
        End Get
        Set(ByVal value As String)
            Me.Index_Label.Text = value
        End Set
    End Property

    <System.ComponentModel.Localizable(True)> _
    Public Property TextMeasure() As String
        Get
            Return Me.MeasureLabel.Text
        End Get
        Set(ByVal value As String)
            Me.MeasureLabel.Text = value
        End Set
    End Property

#End Region

#Region " EventHandlers "

    ''' <summary>
    ''' Each label sits at the sum of the widths before it. For example, with TextLabel 30x20,
    ''' NotationLabel 10 wide, a non-empty Index_Label 8 wide and dx 4, the notation goes at (30,0),
    ''' the index at (36,5) and the measure at (44,0).
    ''' </summary>
    Private Sub TextLabel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextLabel.Resize, NotationLabel.Resize, Index_Label.Resize, MeasureLabel.Resize
        Dim dx As Integer = 0

        If (Index_Label.Text.Length > 0) Then dx = _dxIndex

        NotationLabel.Location = New Point(TextLabel.Width, 0)
        Index_Label.Location = New Point(TextLabel.Width + NotationLabel.Width - dx, TextLabel.Height \ 4)
        MeasureLabel.Location = New Point(TextLabel.Width + NotationLabel.Width - dx + Index_Label.Width, 0)

        ' Raising Resize runs IndexLabel_Resize, so the outer size follows the new layout.
        OnResize(System.EventArgs.Empty)
    End Sub

    Public Overrides Function ToString() As String
        Return TextLabel.Text + NotationLabel.Text + Index_Label.Text + MeasureLabel.Text
    End Function

    ''' <summary>
    ''' The width is the sum of the child widths minus the same dx, for example 30+10+8+12-4=56. The
    ''' height ends at the index label's bottom because that label sits lowest.
    ''' </summary>
    Private Sub IndexLabel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim dx As Integer = 0

        If (Index_Label.Text.Length > 0) Then dx = _dxIndex

        Me.Size = New Size(TextLabel.Width + NotationLabel.Width + Index_Label.Width + MeasureLabel.Width - dx, Index_Label.Top + Index_Label.Height)
    End Sub

#End Region

End Class
