''' <summary>
''' Carries an error message with a severity; the one-argument constructor defaults the severity to
''' calcError.
''' </summary>
Public Class cCalculationError
  Public ErrorMessage As String = ""
  Public ErrorType As enErrorType = enErrorType.calcError

  Public Sub New(myMessage As String, myType As enErrorType)
    ErrorMessage = myMessage
    ErrorType = myType
  End Sub


  Public Sub New(myMessage As String)
    ErrorMessage = myMessage
    ErrorType = enErrorType.calcError
  End Sub


  Enum enErrorType
    calcError
    calcNotice
    calcInfo
  End Enum

End Class
