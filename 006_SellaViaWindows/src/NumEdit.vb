Imports System.ComponentModel
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

''' <summary>
''' Number field: while typing it takes only what its RangeOfValue allows; when validated it keeps
''' the value within Min and Max. Every edit sets the class-wide Changed flag.
''' </summary>
Public Class NumEdit

    Inherits TextBox

    ''' <summary>
    ''' Int takes any text (the name and address fields of the project form); the others take
    ''' numbers in the current culture.
    ''' </summary>
    Public Enum RangeValue
        Int = 0
        Zahl = 1
        PositiveOrZero = 2
        [Integer] = 3
        Positive = 4
        drMinToMax = 5
    End Enum

    Private Shared _Changed As Boolean = False
    Private _Min As Double = 0
    Private _Max As Double = 100
    Private _RangeOfValue As RangeValue = RangeValue.Zahl
    Private _AcceptedText As String = ""
    Private _ValidText As String = ""
    Private _Reverting As Boolean = False
    Private _Typing As Boolean = False

    ''' <summary>
    ''' Set by every edit of any NumEdit; the forms read it to decide whether to save, and reset it.
    ''' </summary>
    Public Shared Property Changed() As Boolean
        Get
            Return _Changed
        End Get
        Set(ByVal value As Boolean)
            _Changed = value
        End Set
    End Property

    Public Property Min() As Double
        Get
            Return _Min
        End Get
        Set(ByVal value As Double)
            _Min = value
        End Set
    End Property

    Public Property Max() As Double
        Get
            Return _Max
        End Get
        Set(ByVal value As Double)
            _Max = value
        End Set
    End Property

    Public Property RangeOfValue() As RangeValue
        Get
            Return _RangeOfValue
        End Get
        Set(ByVal value As RangeValue)
            _RangeOfValue = value
        End Set
    End Property

    ''' <summary>
    ''' The text; while it is empty or no number, the last valid value, which the field shows again
    ''' unless its own TextChanged is being handled (the text is being typed).
    ''' </summary>
    Public Property Value() As String
        Get
            Dim number As Double
            If _RangeOfValue = RangeValue.Int OrElse Double.TryParse(Text, NumberStyles.Float, CultureInfo.CurrentCulture, number) Then Return Text
            If Not _Typing Then
                _Reverting = True
                Text = _ValidText
                _AcceptedText = Text
                _Reverting = False
            End If
            Return _ValidText
        End Get
        Set(ByVal value As String)
            Text = value
            _ValidText = Text
        End Set
    End Property

    Private Function IsAllowed(ByVal s As String) As Boolean
        Dim number As String = "\d*(" & Regex.Escape(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) & "\d*)?$"
        Select Case _RangeOfValue
            Case RangeValue.Int
                Return True
            Case RangeValue.Integer
                Return Regex.IsMatch(s, "^-?\d*$")
            Case RangeValue.Positive, RangeValue.PositiveOrZero
                Return Regex.IsMatch(s, "^" & number)
            Case Else
                Return Regex.IsMatch(s, "^-?" & number)
        End Select
    End Function

    ''' <summary>
    ''' A text the range kind forbids is put back to the text before it, with no TextChanged.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If _Reverting Then Exit Sub
        If Not IsAllowed(Text) Then
            Dim caret As Integer = Math.Max(0, SelectionStart - 1)
            _Reverting = True
            Text = _AcceptedText
            _Reverting = False
            SelectionStart = Math.Min(caret, Text.Length)
            Exit Sub
        End If
        _AcceptedText = Text
        _Changed = True
        _Typing = True
        MyBase.OnTextChanged(e)
        _Typing = False
    End Sub

    ''' <summary>
    ''' After the form's own Validating handlers: an empty or (for Positive) non-positive number
    ''' goes back to the last valid value, Integer is rounded, and the value is kept within Min and
    ''' Max.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        MyBase.OnValidating(e)
        If e.Cancel Or _RangeOfValue = RangeValue.Int Then Exit Sub
        Dim number As Double
        If Not Double.TryParse(Text, NumberStyles.Float, CultureInfo.CurrentCulture, number) OrElse (_RangeOfValue = RangeValue.Positive And number <= 0) Then
            Double.TryParse(_ValidText, NumberStyles.Float, CultureInfo.CurrentCulture, number)
        End If
        If _RangeOfValue = RangeValue.Integer Then number = Math.Round(number)
        Value = Math.Min(_Max, Math.Max(_Min, number)).ToString(CultureInfo.CurrentCulture)
    End Sub

End Class
