''' <summary>
''' What the whole program shows of itself: its name and whether this build is a beta.
''' </summary>
Public Module [Global]

    ''' <summary>
    ''' This build is no beta, so the splash keeps its beta note hidden.
    ''' </summary>
    Public Const isBeta As Boolean = False

    ''' <summary>
    ''' The product name with the major and minor version, e.g. "DETAN 4.2": the caption of the
    ''' splash, the short version of the about box and the header of the printed pages.
    ''' </summary>
    Public Function ProductName() As String
        With My.Application.Info
            Return .ProductName & " " & .Version.Major & "." & .Version.Minor
        End With
    End Function

End Module
