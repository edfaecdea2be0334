' Carries the expand state an ExpandButton had when it raised ExpandChanged; it is read-only
' afterwards.
Imports System.ComponentModel
Public Class ExpandChangedEventArgs
    Inherits EventArgs

    Private _Expand As Boolean
    Public ReadOnly Property Expand() As Boolean
        Get
            Return _Expand
        End Get
    End Property

    Sub New(ByVal expand As Boolean)
        Me._Expand = expand
    End Sub

End Class
