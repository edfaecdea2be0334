' Scans the framework folder under the Windows directory and records which framework versions have
' a "v*" subfolder there. The constructor reads DetectInstalledFrameworkVersions. That property
' joins WindowsPath and FRAMEWORK_PATH, then lets DetermineFrameworkVersion list the folders, fill
' Versions and set a flag and a version string per major release. The public properties only
' expose that state. The flags and strings are only ever set, never reset, so a later rescan can
' add versions but not remove them, while Versions is cleared and rebuilt on each scan.
Imports System
Imports System.IO
Imports System.Collections.Generic
Imports System.Security
''' <summary>
''' Detects the installed .NET Framework versions
''' </summary>
Public Class NetFrameworkVersion

    ''' <summary>
    ''' The leading backslash is what joins this to WindowsPath, which is used exactly as read from
    ''' the environment.
    ''' </summary>
    Private Const FRAMEWORK_PATH As String = "\Microsoft.NET\Framework"

    ''' <summary>
    ''' The two variable names are tried in this order; the second is read only when the first is
    ''' unset or empty.
    ''' </summary>
    Private Const _WINDIR1 As String = "windir"
    Private Const _WINDIR2 As String = "SystemRoot"

    ''' <summary>
    ''' Each flag starts False and is only ever set to True by DetermineFrameworkVersion.
    ''' </summary>
    Private _Version_1 As Boolean = False
    Private _Version_11 As Boolean = False
    Private _Version_2 As Boolean = False
    Private _Version_3 As Boolean = False
    Private _Version_35 As Boolean = False
    Private _Version_4 As Boolean = False
    ''' <summary>
    ''' Each string stays empty until a folder name matches. When several folders match, the last
    ''' one processed wins, which is the one earliest in the directory array because the loop runs
    ''' backwards.
    ''' </summary>
    Private _FrameworkVersionNo_1 As String = String.Empty
    Private _FrameworkVersionNo_11 As String = String.Empty
    Private _FrameworkVersionNo_2 As String = String.Empty
    Private _FrameworkVersionNo_3 As String = String.Empty
    Private _FrameworkVersionNo_35 As String = String.Empty
    Private _FrameworkVersionNo_4 As String = String.Empty
    ''' <summary>
    ''' Full folder paths from the most recent scan.
    ''' </summary>
    Private AllVersion() As String
    ''' <summary>
    ''' Gets one entry per folder, in reverse order of the directory listing. The same list object
    ''' is handed out by Versions, so callers see it cleared and refilled on every rescan.
    ''' </summary>
    Private _Versions As New List(Of String)

    Public Sub New()

        ' Reading the property is what runs the scan; its string result is not kept. Any exception
        ' other than SecurityException, such as a missing framework folder, escapes from the
        ' constructor.
        Dim res As String = DetectInstalledFrameworkVersions
    End Sub

    Public ReadOnly Property Framework_1_IsInstalled() As Boolean
        Get
            Return _Version_1
        End Get
    End Property
    Public ReadOnly Property FrameworkVersionNo_1() As String
        Get
            Return _FrameworkVersionNo_1
        End Get
    End Property
    Public ReadOnly Property FrameworkVersionNo_11() As String
        Get
            Return _FrameworkVersionNo_11
        End Get
    End Property

    Public ReadOnly Property Framework_11_IsInstalled() As Boolean
        Get
            Return _Version_11
        End Get
    End Property
    Public ReadOnly Property Framework_2_IsInstalled() As Boolean
        Get
            Return _Version_2
        End Get
    End Property
    Public ReadOnly Property FrameworkVersionNo_2() As String
        Get
            Return _FrameworkVersionNo_2
        End Get
    End Property
    Public ReadOnly Property Framework_3_IsInstalled() As Boolean
        Get
            Return _Version_3
        End Get
    End Property
    Public ReadOnly Property FrameworkVersionNo_3() As String
        Get
            Return _FrameworkVersionNo_3
        End Get
    End Property
    Public ReadOnly Property Framework_35_IsInstalled() As Boolean
        Get
            Return _Version_35
        End Get
    End Property
    Public ReadOnly Property FrameworkVersionNo_35() As String
        Get
            Return _FrameworkVersionNo_35
        End Get
    End Property
    Public ReadOnly Property FrameworkVersionNo_4() As String
        Get
            Return _FrameworkVersionNo_4
        End Get
    End Property
    Public ReadOnly Property Framework_4_IsInstalled() As Boolean
        Get
            Return _Version_4
        End Get
    End Property
    ''' <summary>
    ''' Returns the live internal list rather than a copy.
    ''' </summary>
    Public ReadOnly Property Versions() As List(Of String)
        Get
            Return _Versions
        End Get
    End Property

    ''' <summary>
    ''' Each read rescans and rebuilds Versions from the folders found. Only SecurityException
    ''' becomes "Unknown"; a missing folder
    ''' still throws DirectoryNotFoundException.
    ''' </summary>
    Public ReadOnly Property DetectInstalledFrameworkVersions() As String
        Get
            Dim res As String
            Try
                ' The path is built inside the Try, so a SecurityException raised while reading
                ' the environment variables also turns into "Unknown".
                res = DetermineFrameworkVersion(NetFrameworkInstallationPath)
            Catch ex As SecurityException
                res = "Unknown"
            End Try
            Return res
        End Get
    End Property

    ''' <summary>
    ''' Returns the version of the last folder processed, which is element 0 of the directory array.
    ''' Returns an empty string when no "v*" folder exists.
    ''' </summary>
    Private Function DetermineFrameworkVersion(ByVal installationPath As String) As String
        AllVersion = Directory.GetDirectories(installationPath, "v*")
        _Versions.Clear()
        Dim result As String = String.Empty
        ' Walks the array from the end down to index 0, so result finishes as the version of the
        ' first listed folder.
        For x As Integer = AllVersion.Length - 1 To 0 Step -1
            result = extractVersion(AllVersion(x))
            _Versions.Add(result)
            ' Matching is by substring, so one name can set more than one flag; for example,
            ' "2.1.0" would set both the 1.0 and the 2.0 entries. By contrast, "4.0.30319" sets
            ' only the 4.0 pair.
            If result.Contains("1.0") Then
                _Version_1 = True
                _FrameworkVersionNo_1 = result
            End If
            If result.Contains("1.1") Then
                _Version_11 = True
                _FrameworkVersionNo_11 = result
            End If
            If result.Contains("2.0") Then
                _Version_2 = True
                _FrameworkVersionNo_2 = result
            End If
            If result.Contains("3.0") Then
                _Version_3 = True
                _FrameworkVersionNo_3 = result
            End If
            If result.Contains("3.5") Then
                _Version_35 = True
                _FrameworkVersionNo_35 = result
            End If
            If result.Contains("4.0") Then
                _Version_4 = True
                _FrameworkVersionNo_4 = result
            End If
        Next x
        Return result
    End Function

    ''' <summary>
    ''' Skips everything up to and including the last backslash, plus one more character for the
    ''' leading "v". For example, "C:\Windows\Microsoft.NET\Framework\v2.0.50727" gives an index
    ''' just past "\v" and returns "2.0.50727". With no backslash, the index is -1 + 2 = 1, and only
    ''' the first character is dropped.
    ''' </summary>
    Private Shared Function extractVersion(ByVal directory As String) As String
        Dim index As Integer = directory.LastIndexOf("\") + 2
        Return directory.Substring(index, directory.Length - index)
    End Function

    ''' <summary>
    ''' The .NET Framework Installation path
    ''' eg: C:\Windows\Microsoft.Net\Framework
    ''' </summary>
    Public Shared ReadOnly Property NetFrameworkInstallationPath() As String
        Get
            Return WindowsPath & FRAMEWORK_PATH
        End Get
    End Property

    ''' <summary>
    ''' The Path to the Windows Directory
    ''' </summary>
    Public Shared ReadOnly Property WindowsPath() As String
        Get
            ' Falls back to SystemRoot when windir is missing. The result can be Nothing when both
            ' variables are unset.
            Dim winDir As String = Environment.GetEnvironmentVariable(_WINDIR1)
            If String.IsNullOrEmpty(winDir) Then
                winDir = Environment.GetEnvironmentVariable(_WINDIR2)
            End If
            Return winDir
        End Get
    End Property
End Class
