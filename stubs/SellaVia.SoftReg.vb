' Stand-in for the outside licence library SellaVia.SoftReg (licence state, key check and
' offline key arithmetic), which can't be had here. It always refuses: no key is made, none is
' accepted, and no stored setting, date or start passes the licence gate.
Namespace SellaVia.SoftReg

    ''' <summary>The licence state of one product.</summary>
    Public Interface IHDSoftReg
        ReadOnly Property Requestkey As String
        Property Answerkey As String
        Function Check() As Boolean
        Function Check(answerKey As String) As Boolean
        ReadOnly Property CheckFromSettings As Boolean
        ReadOnly Property RemainingTerm As Integer
        ReadOnly Property ExpirationDate As Date
        ReadOnly Property IsDemoVersion As Boolean
        ReadOnly Property IsKeysOk As Boolean
    End Interface

    Public Class SRFactory
        Public Shared Function SoftReg(regCode As String, generalKey As String) As IHDSoftReg
            Return New cSoftRegRefused()
        End Function
    End Class

    ''' <summary>The licence state the stand-in gives: nothing is licensed, no term is left.</summary>
    Friend Class cSoftRegRefused
        Implements IHDSoftReg

        Private _Answerkey As String = String.Empty

        ''' <summary>No request key is made.</summary>
        Public ReadOnly Property Requestkey As String Implements IHDSoftReg.Requestkey
            Get
                Return String.Empty
            End Get
        End Property

        Public Property Answerkey As String Implements IHDSoftReg.Answerkey
            Get
                Return _Answerkey
            End Get
            Set(value As String)
                _Answerkey = value
            End Set
        End Property

        Public Function Check() As Boolean Implements IHDSoftReg.Check
            Return False
        End Function

        ''' <summary>Keeps the key it was given as the answer key and refuses it.</summary>
        Public Function Check(answerKey As String) As Boolean Implements IHDSoftReg.Check
            _Answerkey = answerKey
            Return False
        End Function

        Public ReadOnly Property CheckFromSettings As Boolean Implements IHDSoftReg.CheckFromSettings
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property RemainingTerm As Integer Implements IHDSoftReg.RemainingTerm
            Get
                Return 0
            End Get
        End Property

        ''' <summary>With no term left the licence ends today.</summary>
        Public ReadOnly Property ExpirationDate As Date Implements IHDSoftReg.ExpirationDate
            Get
                Return Date.Today
            End Get
        End Property

        Public ReadOnly Property IsDemoVersion As Boolean Implements IHDSoftReg.IsDemoVersion
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsKeysOk As Boolean Implements IHDSoftReg.IsKeysOk
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>Offline check of a request key and its answer key.</summary>
    Public Class SoftwareRegistration

        Public Enum RegKeyVerifikation
            OK
            KeysCorruptButAbleToFixItSometimes
            Failed
        End Enum

        Public Function VerifyRegKey(requestKey As String, answerKey As String) As RegKeyVerifikation
            Return RegKeyVerifikation.Failed
        End Function

        ''' <summary>Days left on the key; negative means expired, as every key is here.</summary>
        Public Function TageRestlaufzeit(answerKey As String) As Integer
            Return -1
        End Function
    End Class

End Namespace
