Option Strict On
Option Explicit On


Namespace My
    
    '''<summary>
    '''The library's settings, in the form the settings designer gives them: the connection to the
    '''parts catalogue that the table adapters read, under the name and value of the program's own
    '''setting detan410ConnectionString.
    '''</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\DataSources\detan41"& _ 
            "0.mdb;Persist Security Info=True")>  _
        Public ReadOnly Property detan410ConnectionString() As String
            Get
                Return CType(Me("detan410ConnectionString"),String)
            End Get
        End Property
    End Class
End Namespace
