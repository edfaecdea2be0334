Imports System.Drawing
''' <summary>
''' Per-page values read by Draw and DrawPagesInfo. A page count of 0 means unknown: TotalPages 0
''' prints only the current page, and CurrentPage 0 prints no count.
''' </summary>
Public Class cPageFrameEventArgs
    Inherits EventArgs

#Region "Spaltenobjekt cPageFrameEventArgs"

    ''' <summary>
    ''' The number fields start at 0 and the text fields at String.Empty, so reading an instance
    ''' before any setter runs gives these values rather than Nothing.
    ''' </summary>
    Private _currentPage As Integer = 0
    Private _totalPages As Integer = 0
    Private _positionName As String = String.Empty
    Private _fileName As String = String.Empty
    Private _exactDateTime As String = String.Empty

    Public Property CurrentPage() As Integer
        Get
            Return _currentPage
        End Get
        Set(value As Integer)
            ' The value is stored as given; no check limits it to zero or above.
            _currentPage = value
        End Set
    End Property

    Public Property TotalPages() As Integer
        Get
            ' TotalPages is kept apart from CurrentPage, and nothing here requires CurrentPage to
            ' be at most TotalPages.
            Return _totalPages
        End Get
        Set(value As Integer)
            _totalPages = value
        End Set
    End Property

    Public Property PositionName() As String
        Get
            Return _positionName
        End Get
        Set(value As String)
            ' Assigning Nothing stores Nothing, replacing the String.Empty default.
            _positionName = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(value As String)
            _fileName = value
        End Set
    End Property

    ''' <summary>
    ''' The date and time is held as text, so this class does no formatting or parsing; the caller
    ''' supplies the finished string.
    ''' </summary>
    Public Property ExactDateTime() As String
        Get
            Return _exactDateTime
        End Get
        Set(value As String)
            _exactDateTime = value
        End Set
    End Property

#End Region

End Class
'Namespace
