''' <summary>
''' Class to handle File version info of detan .dtp files.
''' Main reason is for future when we need the ability to do conversion of old dtp files.
''' (avoiding having to break the filestructure by adding a version value to the file)
''' </summary>
''' <remarks>
''' detan only needs to know the Major number
''' </remarks>
Public Class cFileVersion
  Private _Major As Integer
  Private _Minor As Integer
  Private _Build As Integer
  Private _Revision As Integer

  Public ReadOnly Property Major As Integer
    Get
      Return _Major
    End Get
  End Property

  Public ReadOnly Property Minor As Integer
    Get
      Return _Minor
    End Get
  End Property

  Public ReadOnly Property Build As Integer
    Get
      Return _Build
    End Get
  End Property

  Public ReadOnly Property Revision As Integer
    Get
      Return _Revision
    End Get
  End Property

  Public Sub New(fileVersion As String)
    GetFileVersion(fileVersion)
  End Sub

  Public Sub New(appVersion As Version)
    GetFileVersion(appVersion)
  End Sub

  Public Sub GetFileVersion(fileVersion As String)
    ' Needs at least four numeric dot-separated parts. Fewer throws IndexOutOfRangeException, and
    ' a non-numeric part throws InvalidCastException.
    Dim nums = fileVersion.Split(".")
    _Major = CInt(nums(0))
    _Minor = CInt(nums(1))
    _Build = CInt(nums(2))
    _Revision = CInt(nums(3))
  End Sub

  Public Sub GetFileVersion(appVersion As Version)
    _Major = appVersion.Major
    _Minor = appVersion.Minor
    _Build = appVersion.Build
    ' Version.Build and Version.Revision are -1 when the Version was built without them.
    _Revision = appVersion.Revision
  End Sub

  Public Function IsFileVersionValid(fileVersion As String) As Boolean
    Dim progVersion = My.Application.Info.Version
    Return IsFileVersionValid(fileVersion, progVersion)
  End Function

  Public Function IsFileVersionValid(fileVersion As String, programVersion As Version) As Boolean
    Dim nums = fileVersion.Split(".")
    Dim Major = CInt(nums(0))
    Dim Minor = CInt(nums(1))
    Dim Build = CInt(nums(2))
    Dim Revision = CInt(nums(3))

    If Major > programVersion.Major Then Return False
    If Major = programVersion.Major Then
      If Minor > programVersion.Minor Then Return False
      If Minor = programVersion.Minor Then
        If Build > programVersion.Build Then Return False
      End If
    End If
    Return True
  End Function

  '''<summary> Returns TRUE if the fileVersion number is lower than the current version number of the program </summary>
  Public Function IsFileVersionValid() As Boolean
    ' Same rule as the overload above, using the stored parts. An equal Major.Minor.Build also
    ' returns True.
    Dim AppVersion = My.Application.Info.Version

    If _Major > AppVersion.Major Then Return False
    If _Major = AppVersion.Major Then
      If _Minor > AppVersion.Minor Then Return False
      If _Minor = AppVersion.Minor Then
        If _Build > AppVersion.Build Then Return False
      End If
    End If
    Return True
  End Function

  ''' <summary> Returns TRUE if the current application file version matches or is newer than the target version </summary>
  Public Function IsFileVersionNotOlderThan(targetVersion As cFileVersion) As Boolean
    ' Revision is ignored here. Equal Major.Minor.Build counts as not older. targetVersion must
    ' not be Nothing.
    If _Major = targetVersion.Major Then
      If _Minor = targetVersion.Minor Then
        If _Build = targetVersion.Build Then Return True
        If _Build > targetVersion.Build Then Return True
        Return False
      End If
      If _Minor > targetVersion.Minor Then Return True
      Return False
    End If
    If _Major > targetVersion.Major Then Return True
    Return False
  End Function

  ''' <summary> Returns TRUE if the current application file version is older than the target version </summary>
  ''' <remarks>if the program version is below your target version</remarks>
  Public Function IsFileVersionOlderThan(targetVersion As cFileVersion) As Boolean
    ' Always returns the opposite of IsFileVersionNotOlderThan, so change both together.
    If _Major = targetVersion.Major Then
      If _Minor = targetVersion.Minor Then
        If _Build = targetVersion.Build Then Return False
        If _Build > targetVersion.Build Then Return False
        Return True
      End If
      If _Minor > targetVersion.Minor Then Return False
      Return True
    End If
    If _Major > targetVersion.Major Then Return False
    Return True
  End Function

End Class
