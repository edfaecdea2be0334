Imports SellaVia.Windows

Public Class ControlsTests

    ''' <summary>
    ''' Builds a NumEdit bounded to 1..20000. The initializer assigns in its written order, so Value
    ''' is set only after the range kind and the bounds are in place.
    ''' </summary>
    Private Shared Function Field(ByVal kind As NumEdit.RangeValue, ByVal value As String) As NumEdit
        Return New NumEdit With {.RangeOfValue = kind, .Min = 1, .Max = 20000, .Value = value}
    End Function

    <Fact>
    Public Sub TypingKeepsOutWhatTheRangeKindForbids()
        Dim positive As NumEdit = Field(NumEdit.RangeValue.Positive, "12")
        ' A negative entry in a Positive field is expected to be refused, so the earlier "12"
        ' stays. Likewise "4x" is refused below for Integer.
        positive.Value = "-3"
        Assert.Equal("12", positive.Value)
        Dim whole As NumEdit = Field(NumEdit.RangeValue.Integer, "4")
        whole.Value = "4x"
        Assert.Equal("4", whole.Value)
        ' With the Int kind, the field is expected to take any text unchanged.
        Dim text As NumEdit = Field(NumEdit.RangeValue.Int, "")
        text.Value = "Bauvorhaben Nord"
        Assert.Equal("Bauvorhaben Nord", text.Value)
    End Sub

    <Fact>
    Public Sub ValidatingKeepsTheValueWithinMinAndMax()
        Using frm As New Form
            ' 30000 is above Max 20000 and is expected to be pulled down to it when validated.
            Dim tooBig As NumEdit = Field(NumEdit.RangeValue.PositiveOrZero, "30000")
            Dim zero As NumEdit = Field(NumEdit.RangeValue.Positive, "500")
            frm.Controls.AddRange(New Control() {tooBig, zero})
            ' Typing 0 into a Positive field is expected to leave its earlier "500" once the
            ' children are validated.
            zero.Text = "0"
            frm.CreateControl()
            frm.ValidateChildren()
            Assert.Equal("20000", tooBig.Value)
            Assert.Equal("500", zero.Value)
        End Using
    End Sub

    <Fact>
    Public Sub DropDownButtonCollapsesTheExpandablePanel()
        Using pan As New ExpandablePanel With {.Max = 200, .Min = 26, .Height = 200}
            Dim button As Control = pan.Controls("DropDownButton1")
            ' OnClick is protected, so it is invoked through reflection to click the button
            ' without showing the panel.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(button, New Object() {EventArgs.Empty})
            Assert.False(pan.Expanded)
            ' After the click the panel is collapsed from its Height of 200 down to its Min of 26.
            Assert.Equal(26, pan.Height)
        End Using
    End Sub

End Class
