Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class Msg_Software_Registration
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SPA.Msg_Software_Registration", GetType(Msg_Software_Registration).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property frmRegistration_Caption() As String
            Get
                Return ResourceManager.GetString("frmRegistration_Caption", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_0() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_1() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_2() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_3() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_4() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_5() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_6() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Framework_3_required_Caption() As String
            Get
                Return ResourceManager.GetString("Msg_Framework_3_required_Caption", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_MessageUserPermissionFailed_0() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_MessageUserPermissionFailed_1() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_MessageUserPermissionFailed_2() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_MessageUserPermissionFailed_3() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_MessageUserPermissionFailed_4() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_PlusTools_FutherPeriodOf3Days_0() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_FutherPeriodOf3Days_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_PlusTools_FutherPeriodOf3Days_1() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_FutherPeriodOf3Days_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_PlusTools_FutherPeriodOf3Days_2() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_FutherPeriodOf3Days_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_PlusTools_TheAuthorisationCodeHasBeenReset_0() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_TheAuthorisationCodeHasBeenReset_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_PlusTools_TheAuthorisationCodeHasBeenReset_1() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_TheAuthorisationCodeHasBeenReset_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_PlusTools_TheAuthorisationCodeHasBeenReset_2() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_TheAuthorisationCodeHasBeenReset_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_EnteredMasterKeyNotValid() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_EnteredMasterKeyNotValid", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_IsDemoVersion_0() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsDemoVersion_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_IsDemoVersion_1() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsDemoVersion_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_IsExpired_0() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsExpired_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_IsExpired_1() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsExpired_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_IsFullVersion_0() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsFullVersion_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_Reg_IsFullVersion_1() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsFullVersion_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_SoftReg_Check_CheckDigit_0() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_CheckDigit_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_SoftReg_Check_CheckDigit_1() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_CheckDigit_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_SoftReg_Check_Expired_0() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_0", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_SoftReg_Check_Expired_1() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_SoftReg_Check_Expired_2() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_SoftReg_Check_Failed() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Failed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Msg_TheRequestedSiteCouldNotBeOpened() As String
            Get
                Return ResourceManager.GetString("Msg_TheRequestedSiteCouldNotBeOpened", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
