Imports System.IO

''' <summary>
''' The program's language: one instance (Obj) holds the current language, gives its culture code
''' and the help file of that language, and stores the choice through SellaVia.Setting.
''' </summary>
Public Class cLanguage

  ''' <summary>
  ''' The key under which the chosen language is stored (section "MainForm").
  ''' </summary>
  Public Const BeschriftungKeySettingSave As String = "Beschriftung"

  Public Enum eLanguage
    Deutsch
    USA
    English
    Français
    Polish
    Niederlande
    Italian
    Bulgarian
  End Enum

  Public Shared ReadOnly Obj As New cLanguage

  Private _NationalLanguage As eLanguage = eLanguage.Deutsch
  Private _HelpFolder As String = ""
  Private _HelpFileBaseName As String = ""

  Private Sub New()
  End Sub

  Public ReadOnly Property NationalLanguage() As eLanguage
    Get
      Return _NationalLanguage
    End Get
  End Property

  ''' <summary>
  ''' The culture name of a language, e.g. "de-DE"; callers take its first two letters.
  ''' </summary>
  Public Function GetCultureCode(ByVal lang As eLanguage) As String
    Select Case lang
      Case eLanguage.USA : Return "en-US"
      Case eLanguage.English : Return "en-GB"
      Case eLanguage.Français : Return "fr-FR"
      Case eLanguage.Polish : Return "pl-PL"
      Case eLanguage.Niederlande : Return "nl-NL"
      Case eLanguage.Italian : Return "it-IT"
      Case eLanguage.Bulgarian : Return "bg-BG"
      Case Else : Return "de-DE"
    End Select
  End Function

  ''' <summary>
  ''' Makes lang the current language; with save it is stored and saved for the next start.
  ''' </summary>
  Public Sub SetLanguage(ByVal lang As eLanguage, ByVal save As Boolean)
    _NationalLanguage = lang
    If save Then
      SellaVia.Setting.SetValue("MainForm", BeschriftungKeySettingSave, lang.ToString())
      SellaVia.Setting.Save()
    End If
  End Sub

  ''' <summary>
  ''' Keeps where the help files lie and their base name, e.g. "Help\" and "Help-DETAN".
  ''' </summary>
  Public Sub InitHelp(ByVal helpFolder As String, ByVal helpFileBaseName As String)
    _HelpFolder = helpFolder
    _HelpFileBaseName = helpFileBaseName
  End Sub

  ''' <summary>
  ''' The help file of the current language, e.g. "Help\Help-DETAN_DE.chm".
  ''' </summary>
  Public ReadOnly Property HelpFile() As String
    Get
      Return Path.Combine(_HelpFolder, _HelpFileBaseName & "_" & GetCultureCode(_NationalLanguage).Substring(0, 2).ToUpper() & ".chm")
    End Get
  End Property

End Class
