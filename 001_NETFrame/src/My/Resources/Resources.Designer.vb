Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NETFrame.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _123() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_123", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Anotation32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Anotation32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AnschlussSet_Linksgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AnschlussSet_Linksgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AnschlussSet_Rechtsgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AnschlussSet_Rechtsgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Attention() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Attention", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property baumelement() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("baumelement", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property baumelement_gelb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("baumelement_gelb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property baumelement_grau() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("baumelement_grau", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Belgien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Belgien", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Bolzen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bolzen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RaldeRio_Logo_klein() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RaldeRio_Logo_klein", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property daten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("daten", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property daten_grau() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("daten_grau", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property datenelemente() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("datenelemente", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property denmark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("denmark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property detan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("detan", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DETAN_D_klein() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DETAN_D_klein", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Deutschland() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Deutschland", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dichtung_Flachdichtung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dichtung_Flachdichtung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dichtung_Runddichtung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dichtung_Runddichtung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property disclaimer_zeile1() As String
            Get
                Return ResourceManager.GetString("disclaimer_zeile1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property disclaimer_zeile2() As String
            Get
                Return ResourceManager.GetString("disclaimer_zeile2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property disclaimer_zeile3() As String
            Get
                Return ResourceManager.GetString("disclaimer_zeile3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property disclaimer_zeile4() As String
            Get
                Return ResourceManager.GetString("disclaimer_zeile4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property drucken() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drucken", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dxf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dxf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property E() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("E", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property editieren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("editieren", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property einfuegen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("einfuegen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property einfuegen_grau() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("einfuegen_grau", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property element_einfuegen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("element_einfuegen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property element_entfernen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("element_entfernen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property elemente() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("elemente", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Email_RequestAuthorisationCodeFor() As String
            Get
                Return ResourceManager.GetString("Email_RequestAuthorisationCodeFor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Email_RequestCode() As String
            Get
                Return ResourceManager.GetString("Email_RequestCode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Endstueck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Endstueck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property entsperrt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("entsperrt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property finland() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("finland", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Frankreich() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Frankreich", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_adress_city() As String
            Get
                Return ResourceManager.GetString("frmAbout_adress_city", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_adress_fax() As String
            Get
                Return ResourceManager.GetString("frmAbout_adress_fax", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_adress_street() As String
            Get
                Return ResourceManager.GetString("frmAbout_adress_street", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_adress_tel() As String
            Get
                Return ResourceManager.GetString("frmAbout_adress_tel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_btnClose() As String
            Get
                Return ResourceManager.GetString("frmAbout_btnClose", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_caption() As String
            Get
                Return ResourceManager.GetString("frmAbout_caption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_DalnonoFullName() As String
            Get
                Return ResourceManager.GetString("frmAbout_DalnonoFullName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmAbout_lblErsteller() As String
            Get
                Return ResourceManager.GetString("frmAbout_lblErsteller", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_btnClose() As String
            Get
                Return ResourceManager.GetString("frmContact_btnClose", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_caption() As String
            Get
                Return ResourceManager.GetString("frmContact_caption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblCC_Titel() As String
            Get
                Return ResourceManager.GetString("frmContact_lblCC_Titel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblCC_Zeile1() As String
            Get
                Return ResourceManager.GetString("frmContact_lblCC_Zeile1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblCC_Zeile2() As String
            Get
                Return ResourceManager.GetString("frmContact_lblCC_Zeile2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblCC_Zeile3() As String
            Get
                Return ResourceManager.GetString("frmContact_lblCC_Zeile3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblCC_Zeile4() As String
            Get
                Return ResourceManager.GetString("frmContact_lblCC_Zeile4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblFirma_Titel() As String
            Get
                Return ResourceManager.GetString("frmContact_lblFirma_Titel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblFirma_Zeile1() As String
            Get
                Return ResourceManager.GetString("frmContact_lblFirma_Zeile1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblFirma_Zeile2() As String
            Get
                Return ResourceManager.GetString("frmContact_lblFirma_Zeile2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblFirma_Zeile3() As String
            Get
                Return ResourceManager.GetString("frmContact_lblFirma_Zeile3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblFirma_Zeile4() As String
            Get
                Return ResourceManager.GetString("frmContact_lblFirma_Zeile4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblSales_Titel() As String
            Get
                Return ResourceManager.GetString("frmContact_lblSales_Titel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblSales_Zeile1() As String
            Get
                Return ResourceManager.GetString("frmContact_lblSales_Zeile1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblSales_Zeile2() As String
            Get
                Return ResourceManager.GetString("frmContact_lblSales_Zeile2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblSales_Zeile3() As String
            Get
                Return ResourceManager.GetString("frmContact_lblSales_Zeile3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmContact_lblSales_Zeile4() As String
            Get
                Return ResourceManager.GetString("frmContact_lblSales_Zeile4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Black() As String
            Get
                Return ResourceManager.GetString("frmInput_Black", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_cboRohr_Str108() As String
            Get
                Return ResourceManager.GetString("frmInput_cboRohr_Str108", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_cboRohr_Str109() As String
            Get
                Return ResourceManager.GetString("frmInput_cboRohr_Str109", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_cboRohr_Str110() As String
            Get
                Return ResourceManager.GetString("frmInput_cboRohr_Str110", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Druckkraft() As String
            Get
                Return ResourceManager.GetString("frmInput_Druckkraft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_EP() As String
            Get
                Return ResourceManager.GetString("frmInput_EP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_FileToOpenFromLaterVersionLine1() As String
            Get
                Return ResourceManager.GetString("frmInput_FileToOpenFromLaterVersionLine1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_FileToOpenFromLaterVersionLine2() As String
            Get
                Return ResourceManager.GetString("frmInput_FileToOpenFromLaterVersionLine2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_HotDipGalvanised() As String
            Get
                Return ResourceManager.GetString("frmInput_HotDipGalvanised", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_HP() As String
            Get
                Return ResourceManager.GetString("frmInput_HP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Index_d() As String
            Get
                Return ResourceManager.GetString("frmInput_Index_d", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_InputValueChanged() As String
            Get
                Return ResourceManager.GetString("frmInput_InputValueChanged", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_AnschlussSet() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_AnschlussSet", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_AnschlussSet_Linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_AnschlussSet_Linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_AnschlussSet_Rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_AnschlussSet_Rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboGabel_Beide() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboGabel_Beide", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboGabel_GSSP() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboGabel_GSSP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboGabel_Keine() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboGabel_Keine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboGabel_SPGS() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboGabel_SPGS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboGabel_SPSP() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboGabel_SPSP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboKreisscheibe_Ja() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboKreisscheibe_Ja", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboKreisscheibe_Nein() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboKreisscheibe_Nein", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboKreuzVerbindung_Keine() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboKreuzVerbindung_Keine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboKreuzVerbindung_Kreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboKreuzVerbindung_Kreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboKreuzVerbindung_Kreuzmuffe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboKreuzVerbindung_Kreuzmuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_ep() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_ep", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_feuerverzinkt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_hp() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_hp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_poliert() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_poliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_sp() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_sp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_walzblank() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_walzblank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMatAusfuehrung_xy() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMatAusfuehrung_xy", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMaterial_Duplexstahl() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMaterial_Duplexstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMaterial_Edelstahl() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMaterial_Edelstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMaterial_Stahl() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMaterial_Stahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboMuffen_Keine() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboMuffen_Keine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboTeilLangenVerteilung_Frei() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboTeilLangenVerteilung_Frei", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_cboTeilLangenVerteilung_Gleich() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_cboTeilLangenVerteilung_Gleich", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Dichtung() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Dichtung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Flachdichtung() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Flachdichtung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Gabelstueck() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Gabelstueck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Gabelstueck_Linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Gabelstueck_Linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Gabelstueck_Rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Gabelstueck_Rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Hakenschluessel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Hakenschluessel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Isolierscheibe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Isolierscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Kontermutter() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Kontermutter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Kontermutter_Linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Kontermutter_Linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Kontermutter_Linksgewinde_Lang() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Kontermutter_Linksgewinde_Lang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Kontermutter_Rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Kontermutter_Rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Kontermutter_Rechtsgewinde_Lang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Kreuzmuffe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Kreuzmuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_KreuzMuffenSet() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_KreuzMuffenSet", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_lblStablaenge() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_lblStablaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_lblSystemlaenge() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_lblSystemlaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Linksgewinde_Lang() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Linksgewinde_Lang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MitSegel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MitSegel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_ErrorMinAngle() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_ErrorMinAngle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile1() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile2() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_ErrorStabSysLaenge_Zeile2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMaxWinkel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMaxWinkel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMinWinkel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMinWinkel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_LieferbareSysLaengen() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_LieferbareSysLaengen", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MsgBox_Stab() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MsgBox_Stab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Muffe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Muffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Muffe_MitSegel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Muffe_MitSegel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Muffe_OhneSegel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Muffe_OhneSegel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MuffenSet() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MuffenSet", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MuffenSet_MitSegel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MuffenSet_MitSegel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_MuffenSet_Vorspannmuffe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_MuffenSet_Vorspannmuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_OhneSegel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_OhneSegel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Pin() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Pin", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_radKreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_radKreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_radKreuzverband() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_radKreuzverband", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_radStab() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_radStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_radZubehor() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_radZubehor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Rechtsgewinde_Lang() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Rechtsgewinde_Lang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Runddichtung() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Runddichtung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Sicherungsring() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Sicherungsring", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Spaten() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Spaten", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Spaten_Linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Spaten_Linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Spaten_Rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Spaten_Rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_SpatenSet() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_SpatenSet", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_SpatenSet_Linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_SpatenSet_Linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_SpatenSet_Rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_SpatenSet_Rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Standardmuffe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Standardmuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_StandardMuffeMitSegel() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_StandardMuffeMitSegel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Vorspannmuffe() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Vorspannmuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Manuell_Zugstab() As String
            Get
                Return ResourceManager.GetString("frmInput_Manuell_Zugstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_NameAlreadyExists() As String
            Get
                Return ResourceManager.GetString("frmInput_NameAlreadyExists", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Polished() As String
            Get
                Return ResourceManager.GetString("frmInput_Polished", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_sbMessage111() As String
            Get
                Return ResourceManager.GetString("frmInput_sbMessage111", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_sbMessage112() As String
            Get
                Return ResourceManager.GetString("frmInput_sbMessage112", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_sbMessage113() As String
            Get
                Return ResourceManager.GetString("frmInput_sbMessage113", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_sbMessage114() As String
            Get
                Return ResourceManager.GetString("frmInput_sbMessage114", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_SP() As String
            Get
                Return ResourceManager.GetString("frmInput_SP", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_UserInput() As String
            Get
                Return ResourceManager.GetString("frmInput_UserInput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmInput_Zugkraft() As String
            Get
                Return ResourceManager.GetString("frmInput_Zugkraft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_calcGabel() As String
            Get
                Return ResourceManager.GetString("frmListing_calcGabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_CalcResult() As String
            Get
                Return ResourceManager.GetString("frmListing_CalcResult", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_calcStahlrohr() As String
            Get
                Return ResourceManager.GetString("frmListing_calcStahlrohr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_calcVollstab() As String
            Get
                Return ResourceManager.GetString("frmListing_calcVollstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_Caption_CurrentPosition() As String
            Get
                Return ResourceManager.GetString("frmListing_Caption_CurrentPosition", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_Caption_CurrPos_Konfig() As String
            Get
                Return ResourceManager.GetString("frmListing_Caption_CurrPos_Konfig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_Caption_DataList() As String
            Get
                Return ResourceManager.GetString("frmListing_Caption_DataList", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_Caption_PartsList() As String
            Get
                Return ResourceManager.GetString("frmListing_Caption_PartsList", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_Caption_PartsListCount() As String
            Get
                Return ResourceManager.GetString("frmListing_Caption_PartsListCount", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcKreuzverbindung_Keine() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcKreuzverbindung_Keine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcMatAusfuehrung_geometisiert() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcMatAusfuehrung_geometisiert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcMaterial_Duplexstahl() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcMaterial_Duplexstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcMaterial_Edelstahl() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcMaterial_Edelstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcMaterial_Stahl_GS20Mn5v() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcMaterial_Stahl_GS20Mn5v", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcMaterial_Stahl_S355J2G3() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcMaterial_Stahl_S355J2G3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_cdcStueckzahl() As String
            Get
                Return ResourceManager.GetString("frmListing_cdcStueckzahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcEndgabel() As String
            Get
                Return ResourceManager.GetString("frmListing_dcEndgabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcGabel_Beide() As String
            Get
                Return ResourceManager.GetString("frmListing_dcGabel_Beide", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcGabel_Keine() As String
            Get
                Return ResourceManager.GetString("frmListing_dcGabel_Keine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcKS_LoecherAnzahl() As String
            Get
                Return ResourceManager.GetString("frmListing_dcKS_LoecherAnzahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcKS_Winkel() As String
            Get
                Return ResourceManager.GetString("frmListing_dcKS_Winkel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcKS_WinkelVert() As String
            Get
                Return ResourceManager.GetString("frmListing_dcKS_WinkelVert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcKV_Breite() As String
            Get
                Return ResourceManager.GetString("frmListing_dcKV_Breite", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcKV_Hoehe() As String
            Get
                Return ResourceManager.GetString("frmListing_dcKV_Hoehe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcKV_Kreuzverbindung() As String
            Get
                Return ResourceManager.GetString("frmListing_dcKV_Kreuzverbindung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcMatAusfuehrung() As String
            Get
                Return ResourceManager.GetString("frmListing_dcMatAusfuehrung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcMuffenanzahlProStab() As String
            Get
                Return ResourceManager.GetString("frmListing_dcMuffenanzahlProStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcPosition() As String
            Get
                Return ResourceManager.GetString("frmListing_dcPosition", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcStab() As String
            Get
                Return ResourceManager.GetString("frmListing_dcStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcStabsystem() As String
            Get
                Return ResourceManager.GetString("frmListing_dcStabsystem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcStabsystem_DETAN_E() As String
            Get
                Return ResourceManager.GetString("frmListing_dcStabsystem_DETAN_E", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcStabsystem_DETAN_S460() As String
            Get
                Return ResourceManager.GetString("frmListing_dcStabsystem_DETAN_S460", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcSystemlaenge() As String
            Get
                Return ResourceManager.GetString("frmListing_dcSystemlaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcTeillaenge_1() As String
            Get
                Return ResourceManager.GetString("frmListing_dcTeillaenge_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcTeillaenge_2() As String
            Get
                Return ResourceManager.GetString("frmListing_dcTeillaenge_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcTeillaenge_3() As String
            Get
                Return ResourceManager.GetString("frmListing_dcTeillaenge_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcTeillaenge_4() As String
            Get
                Return ResourceManager.GetString("frmListing_dcTeillaenge_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcTeillaengenVert() As String
            Get
                Return ResourceManager.GetString("frmListing_dcTeillaengenVert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dcZubehorteil() As String
            Get
                Return ResourceManager.GetString("frmListing_dcZubehorteil", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgDataListCaption() As String
            Get
                Return ResourceManager.GetString("frmListing_dgDataListCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgDataListCaption_DC_Gabelstueck() As String
            Get
                Return ResourceManager.GetString("frmListing_dgDataListCaption_DC_Gabelstueck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgDataListCaption_DC_Kreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmListing_dgDataListCaption_DC_Kreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgDataListCaption_DC_Kreuzverband() As String
            Get
                Return ResourceManager.GetString("frmListing_dgDataListCaption_DC_Kreuzverband", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgDataListCaption_DC_MuffenStab() As String
            Get
                Return ResourceManager.GetString("frmListing_dgDataListCaption_DC_MuffenStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgPartsListCaption() As String
            Get
                Return ResourceManager.GetString("frmListing_dgPartsListCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_dgPartsListCountCaption() As String
            Get
                Return ResourceManager.GetString("frmListing_dgPartsListCountCaption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblAnzahl() As String
            Get
                Return ResourceManager.GetString("frmListing_lblAnzahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblBezeichnung() As String
            Get
                Return ResourceManager.GetString("frmListing_lblBezeichnung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblDruckkraft() As String
            Get
                Return ResourceManager.GetString("frmListing_lblDruckkraft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblGabel() As String
            Get
                Return ResourceManager.GetString("frmListing_lblGabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblKdnPraegung() As String
            Get
                Return ResourceManager.GetString("frmListing_lblKdnPraegung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblMaterialNorm() As String
            Get
                Return ResourceManager.GetString("frmListing_lblMaterialNorm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblPosition() As String
            Get
                Return ResourceManager.GetString("frmListing_lblPosition", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblRohr() As String
            Get
                Return ResourceManager.GetString("frmListing_lblRohr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblStab() As String
            Get
                Return ResourceManager.GetString("frmListing_lblStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblSystemlaenge() As String
            Get
                Return ResourceManager.GetString("frmListing_lblSystemlaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_lblZugkraft() As String
            Get
                Return ResourceManager.GetString("frmListing_lblZugkraft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrArtBezeichnung() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrArtBezeichnung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrArtNummer() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrArtNummer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrBemerkung() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrBemerkung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrCaption_PartsList_BEM() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrCaption_PartsList_BEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrCaption_PartsList_DC() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrCaption_PartsList_DC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrCaption_PartsListCount_BEM() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrCaption_PartsListCount_BEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrCaption_PartsListCount_DC() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrCaption_PartsListCount_DC", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrConfigType_Druckstab() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrConfigType_Druckstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrConfigType_Kreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrConfigType_Kreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrConfigType_Kreuzverband() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrConfigType_Kreuzverband", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrConfigType_MuffenStab() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrConfigType_MuffenStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrConfigType_Zubehor() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrConfigType_Zubehor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrConfigType_Zugstab() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrConfigType_Zugstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrKonfigTyp() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrKonfigTyp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrMatAusfuehrung() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrMatAusfuehrung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrMaterial() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrMaterial", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrPosition() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrPosition", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrStab() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_pgrStueck() As String
            Get
                Return ResourceManager.GetString("frmListing_pgrStueck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_sbPage() As String
            Get
                Return ResourceManager.GetString("frmListing_sbPage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_StabTyp() As String
            Get
                Return ResourceManager.GetString("frmListing_StabTyp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_StabTyp_Druckstab() As String
            Get
                Return ResourceManager.GetString("frmListing_StabTyp_Druckstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_StabTyp_Zugstab() As String
            Get
                Return ResourceManager.GetString("frmListing_StabTyp_Zugstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_Vorspannung() As String
            Get
                Return ResourceManager.GetString("frmListing_Vorspannung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_VorspannungNo() As String
            Get
                Return ResourceManager.GetString("frmListing_VorspannungNo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmListing_VorspannungYes() As String
            Get
                Return ResourceManager.GetString("frmListing_VorspannungYes", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_BackGroundUpdaterAskUser_Caption() As String
            Get
                Return ResourceManager.GetString("frmMain_BackGroundUpdaterAskUser_Caption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_BackGroundUpdaterAskUser_Caption0() As String
            Get
                Return ResourceManager.GetString("frmMain_BackGroundUpdaterAskUser_Caption0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_BackGroundUpdaterAskUser_Caption1() As String
            Get
                Return ResourceManager.GetString("frmMain_BackGroundUpdaterAskUser_Caption1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_BackGroundUpdaterAskUser_Caption2() As String
            Get
                Return ResourceManager.GetString("frmMain_BackGroundUpdaterAskUser_Caption2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_BemessungDruckstab() As String
            Get
                Return ResourceManager.GetString("frmMain_BemessungDruckstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_BemessungZugstab() As String
            Get
                Return ResourceManager.GetString("frmMain_BemessungZugstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_FileNotFound() As String
            Get
                Return ResourceManager.GetString("frmMain_FileNotFound", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_InputValueChanged() As String
            Get
                Return ResourceManager.GetString("frmMain_InputValueChanged", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmMain_PositionAlreadyExists() As String
            Get
                Return ResourceManager.GetString("frmMain_PositionAlreadyExists", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmProjectExplorer_DoYouReallyWantToDeleteThisElement() As String
            Get
                Return ResourceManager.GetString("frmProjectExplorer_DoYouReallyWantToDeleteThisElement", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmProjectExplorer_Positions() As String
            Get
                Return ResourceManager.GetString("frmProjectExplorer_Positions", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmProjectExplorer_Project() As String
            Get
                Return ResourceManager.GetString("frmProjectExplorer_Project", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmProjectExplorer_ProjectFolder() As String
            Get
                Return ResourceManager.GetString("frmProjectExplorer_ProjectFolder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmProjectExplorer_TheNameAlreadyExists() As String
            Get
                Return ResourceManager.GetString("frmProjectExplorer_TheNameAlreadyExists", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmRegistration_Caption() As String
            Get
                Return ResourceManager.GetString("frmRegistration_Caption", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Anhang() As String
            Get
                Return ResourceManager.GetString("frmResult_Anhang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Application_ProductName() As String
            Get
                Return ResourceManager.GetString("frmResult_Application_ProductName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcAuslastung() As String
            Get
                Return ResourceManager.GetString("frmResult_calcAuslastung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcBemessung() As String
            Get
                Return ResourceManager.GetString("frmResult_calcBemessung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcFehler_DruckstabLR() As String
            Get
                Return ResourceManager.GetString("frmResult_calcFehler_DruckstabLR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcFehler_SysLaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_calcFehler_SysLaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcGabel() As String
            Get
                Return ResourceManager.GetString("frmResult_calcGabel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcGewinde() As String
            Get
                Return ResourceManager.GetString("frmResult_calcGewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_S_355() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_S_355", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_S_460_N() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_S_460_N", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_S_470_N() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_S_470_N", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_S_520_N() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_S_520_N", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4404_235() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4404_235", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4404_460() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4404_460", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4462_235() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4462_235", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4462_460() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4462_460", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4571_23() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4571_23", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4571_355() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4571_355", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcMaterial_W1_4571_460() As String
            Get
                Return ResourceManager.GetString("frmResult_calcMaterial_W1_4571_460", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcNachweis() As String
            Get
                Return ResourceManager.GetString("frmResult_calcNachweis", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcSchaft() As String
            Get
                Return ResourceManager.GetString("frmResult_calcSchaft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcStahlrohr() As String
            Get
                Return ResourceManager.GetString("frmResult_calcStahlrohr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcVollstab() As String
            Get
                Return ResourceManager.GetString("frmResult_calcVollstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcZugkraft() As String
            Get
                Return ResourceManager.GetString("frmResult_calcZugkraft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_calcZugstab() As String
            Get
                Return ResourceManager.GetString("frmResult_calcZugstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcAllgemein() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcAllgemein", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcArtikelNummer() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcArtikelNummer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_DurchbiegungBeiSysL12m() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_DurchbiegungBeiSysL12m", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_DurchbiegungBeiSysL15m() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_DurchbiegungBeiSysL15m", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_EinzelstabKleiner100cm() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_EinzelstabKleiner100cm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_EinzelstabKleiner90cm() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_EinzelstabKleiner90cm", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_KV_BreiteNull() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_KV_BreiteNull", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_KV_HoeheNull() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_KV_HoeheNull", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_KV_WinkelFalsch() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_KV_WinkelFalsch", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_MS_SysLaengeNull() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_MS_SysLaengeNull", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_MS_TeillaengeNull() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_MS_TeillaengeNull", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcFehler_NettoStabLaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcFehler_NettoStabLaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGabel_Beide() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGabel_Beide", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGabel_Nein() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGabel_Nein", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGabelstueck() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGabelstueck", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGabelVorhanden() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGabelVorhanden", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGewindelaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGewindelaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGewindelaengeModus() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGewindelaengeModus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcGewindetyp() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcGewindetyp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcHakenschluesselSize() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcHakenschluesselSize", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcHinweis() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcHinweis", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcHinweisVorspannung() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcHinweisVorspannung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcInfo() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKreuzverband() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKreuzverband", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKreuzverbindung_Keine() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKreuzverbindung_Keine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKreuzverbindung_Kreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKreuzverbindung_Kreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKreuzverbindung_Kreuzmuffe() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKreuzverbindung_Kreuzmuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKreuzverbindungsArt() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKreuzverbindungsArt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKS_Aussen_fi_bei40() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKS_Aussen_fi_bei40", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKS_BohrLoecherAnzahl() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKS_BohrLoecherAnzahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKS_Lochkreis_fi_bei40() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKS_Lochkreis_fi_bei40", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKV_Breite() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKV_Breite", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKV_Diagonale() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKV_Diagonale", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKV_Hoehe() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKV_Hoehe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKV_StablaengenInfo() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKV_StablaengenInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcKV_Teillaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcKV_Teillaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMatAusfuehrung_ep() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMatAusfuehrung_ep", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMatAusfuehrung_feuerverzinkt() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMatAusfuehrung_feuerverzinkt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMatAusfuehrung_handpoliert() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMatAusfuehrung_handpoliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMatAusfuehrung_poliert() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMatAusfuehrung_poliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMatAusfuehrung_sp() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMatAusfuehrung_sp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMatAusfuehrung_walzblank() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMatAusfuehrung_walzblank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMaterial() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMaterial", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMaterialAusfuehrung() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMaterialAusfuehrung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMuffenAnzahl() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMuffenAnzahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMuffenStab() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMuffenStab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMuffentyp() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMuffentyp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMuffentyp_1() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMuffentyp_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMuffentyp_2() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMuffentyp_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcMuffentyp_3() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcMuffentyp_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcNettoStablaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcNettoStablaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcStabDurchmesser() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcStabDurchmesser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcStabGewinde_Links() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcStabGewinde_Links", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcStabGewinde_Rechts() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcStabGewinde_Rechts", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcStabnummer() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcStabnummer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcSysLaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcSysLaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcTeilLangenVerteilung_Frei() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcTeilLangenVerteilung_Frei", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcTeilLangenVerteilung_Gleich() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcTeilLangenVerteilung_Gleich", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcWinkelBezeichnung() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcWinkelBezeichnung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_cdcWinkelInfo() As String
            Get
                Return ResourceManager.GetString("frmResult_cdcWinkelInfo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctDruckstab() As String
            Get
                Return ResourceManager.GetString("frmResult_ctDruckstab", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctGroesse_EINZ() As String
            Get
                Return ResourceManager.GetString("frmResult_ctGroesse_EINZ", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctGroesse_Kompl() As String
            Get
                Return ResourceManager.GetString("frmResult_ctGroesse_Kompl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctGroesse_SK() As String
            Get
                Return ResourceManager.GetString("frmResult_ctGroesse_SK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctKreisscheibe() As String
            Get
                Return ResourceManager.GetString("frmResult_ctKreisscheibe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctNurZugstab6bis30() As String
            Get
                Return ResourceManager.GetString("frmResult_ctNurZugstab6bis30", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctNurZugstab6bis95() As String
            Get
                Return ResourceManager.GetString("frmResult_ctNurZugstab6bis95", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctZugstabSysMit1Muffe() As String
            Get
                Return ResourceManager.GetString("frmResult_ctZugstabSysMit1Muffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctZugstabSysMit2Muffen() As String
            Get
                Return ResourceManager.GetString("frmResult_ctZugstabSysMit2Muffen", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctZugstabSysMit3Muffen() As String
            Get
                Return ResourceManager.GetString("frmResult_ctZugstabSysMit3Muffen", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ctZugstabSysOhneMuffe() As String
            Get
                Return ResourceManager.GetString("frmResult_ctZugstabSysOhneMuffe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Duplexstahl() As String
            Get
                Return ResourceManager.GetString("frmResult_Duplexstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Edelstahl_A4() As String
            Get
                Return ResourceManager.GetString("frmResult_Edelstahl_A4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_elektropoliert() As String
            Get
                Return ResourceManager.GetString("frmResult_elektropoliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err() As String
            Get
                Return ResourceManager.GetString("frmResult_err", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err1() As String
            Get
                Return ResourceManager.GetString("frmResult_err1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err2() As String
            Get
                Return ResourceManager.GetString("frmResult_err2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err3() As String
            Get
                Return ResourceManager.GetString("frmResult_err3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err4() As String
            Get
                Return ResourceManager.GetString("frmResult_err4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err5() As String
            Get
                Return ResourceManager.GetString("frmResult_err5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err6() As String
            Get
                Return ResourceManager.GetString("frmResult_err6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_err7() As String
            Get
                Return ResourceManager.GetString("frmResult_err7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Error_HelpICT() As String
            Get
                Return ResourceManager.GetString("frmResult_Error_HelpICT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Federstahl() As String
            Get
                Return ResourceManager.GetString("frmResult_Federstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Federstahl_A2() As String
            Get
                Return ResourceManager.GetString("frmResult_Federstahl_A2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_feuerverzinkt() As String
            Get
                Return ResourceManager.GetString("frmResult_feuerverzinkt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_fi() As String
            Get
                Return ResourceManager.GetString("frmResult_fi", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_G20_Mn5_QT() As String
            Get
                Return ResourceManager.GetString("frmResult_G20_Mn5_QT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_geometisiert() As String
            Get
                Return ResourceManager.GetString("frmResult_geometisiert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_gummi() As String
            Get
                Return ResourceManager.GetString("frmResult_gummi", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_handpoliert() As String
            Get
                Return ResourceManager.GetString("frmResult_handpoliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_impregnierter_Karton() As String
            Get
                Return ResourceManager.GetString("frmResult_impregnierter_Karton", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_InvalidResults() As String
            Get
                Return ResourceManager.GetString("frmResult_InvalidResults", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lang() As String
            Get
                Return ResourceManager.GetString("frmResult_lang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lblEModul() As String
            Get
                Return ResourceManager.GetString("frmResult_lblEModul", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lblMassEinheit_EModul() As String
            Get
                Return ResourceManager.GetString("frmResult_lblMassEinheit_EModul", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lblMassEinheit_Streckgrenze() As String
            Get
                Return ResourceManager.GetString("frmResult_lblMassEinheit_Streckgrenze", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lblMassEinheit_Zugfestigkeit() As String
            Get
                Return ResourceManager.GetString("frmResult_lblMassEinheit_Zugfestigkeit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lblStreckgrenze() As String
            Get
                Return ResourceManager.GetString("frmResult_lblStreckgrenze", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_lblZugfestigkeit() As String
            Get
                Return ResourceManager.GetString("frmResult_lblZugfestigkeit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmResult_linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_GabelVorwahlNichtGueltig() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_GabelVorwahlNichtGueltig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_RohrVorwahlNichtGueltig() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_RohrVorwahlNichtGueltig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_StabVorwahlNichtGueltig() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_StabVorwahlNichtGueltig", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_VorwahlNichtGueltig_EndLine() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_VorwahlNichtGueltig_EndLine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_VorwahlNichtGueltig_Line2() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_VorwahlNichtGueltig_Line2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_VorwahlNichtGueltig_Line2_EndLine() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_VorwahlNichtGueltig_Line2_EndLine", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Msg_VorwahlNichtGueltig_Title() As String
            Get
                Return ResourceManager.GetString("frmResult_Msg_VorwahlNichtGueltig_Title", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ohne() As String
            Get
                Return ResourceManager.GetString("frmResult_ohne", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_PET() As String
            Get
                Return ResourceManager.GetString("frmResult_PET", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrBezugsSchlankheitsgrad() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrBezugsSchlankheitsgrad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrDruckkraft() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrDruckkraft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrDruckstab_MaxTragfaehigkeiten() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrDruckstab_MaxTragfaehigkeiten", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrFlaeche() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrFlaeche", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrGrenzwertGegBiegeknicken() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrGrenzwertGegBiegeknicken", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrKernquerschnitt() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrKernquerschnitt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrKnickspannungslinie() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrKnickspannungslinie", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrMit() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrMit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrNachweisGabel_DETAN() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrNachweisGabel_DETAN", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrNachweisGewinde_RohrKonus() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrNachweisGewinde_RohrKonus", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrNachweisSchweissnaht_Rohr() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrNachweisSchweissnaht_Rohr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrNormalkraftImPlastZust() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrNormalkraftImPlastZust", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrStablaenge() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrStablaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrTraegheitsmoment() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrTraegheitsmoment", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrTraegheitsradius() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrTraegheitsradius", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrTraglast() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrTraglast", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrTypenpruefung_SWUE() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrTypenpruefung_SWUE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrVerbElemNRStahl() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrVerbElemNRStahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrVorschrift() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrVorschrift", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Edelstahl() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Edelstahl", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Czech() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Czech", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Denmark() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Denmark", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_England() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_England", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Finland() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Finland", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_France() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_France", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Germany() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Germany", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Italy() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Italy", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Netherlands() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Netherlands", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Poland() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Poland", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Spain() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Spain", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_Sweden() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_Sweden", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_pgrZulassung_ETA_Quelle_UserInput() As String
            Get
                Return ResourceManager.GetString("frmResult_pgrZulassung_ETA_Quelle_UserInput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_poliert() As String
            Get
                Return ResourceManager.GetString("frmResult_poliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_prgBemwertDruckbeanspruchbar() As String
            Get
                Return ResourceManager.GetString("frmResult_prgBemwertDruckbeanspruchbar", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_quer() As String
            Get
                Return ResourceManager.GetString("frmResult_quer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmResult_rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_ROHR() As String
            Get
                Return ResourceManager.GetString("frmResult_ROHR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_S355J2() As String
            Get
                Return ResourceManager.GetString("frmResult_S355J2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_S355J2_S235JR() As String
            Get
                Return ResourceManager.GetString("frmResult_S355J2_S235JR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_S460N() As String
            Get
                Return ResourceManager.GetString("frmResult_S460N", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_S470() As String
            Get
                Return ResourceManager.GetString("frmResult_S470", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_S520() As String
            Get
                Return ResourceManager.GetString("frmResult_S520", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_satinpoliert() As String
            Get
                Return ResourceManager.GetString("frmResult_satinpoliert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_sonder() As String
            Get
                Return ResourceManager.GetString("frmResult_sonder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_STAB() As String
            Get
                Return ResourceManager.GetString("frmResult_STAB", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_standard() As String
            Get
                Return ResourceManager.GetString("frmResult_standard", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_walzblank() As String
            Get
                Return ResourceManager.GetString("frmResult_walzblank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmResult_Warning_DIN18800() As String
            Get
                Return ResourceManager.GetString("frmResult_Warning_DIN18800", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmSplash_NoNetworkAdapter_0() As String
            Get
                Return ResourceManager.GetString("frmSplash_NoNetworkAdapter_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmSplash_NoNetworkAdapter_1() As String
            Get
                Return ResourceManager.GetString("frmSplash_NoNetworkAdapter_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmSplash_PleaseRequestRegistrationViaWebservice() As String
            Get
                Return ResourceManager.GetString("frmSplash_PleaseRequestRegistrationViaWebservice", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmSplashRegistration_Msg_thisAuthorisationCodeIsExpired() As String
            Get
                Return ResourceManager.GetString("frmSplashRegistration_Msg_thisAuthorisationCodeIsExpired", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmStabGewinde_enGewindelaengeModus_lang() As String
            Get
                Return ResourceManager.GetString("frmStabGewinde_enGewindelaengeModus_lang", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmStabGewinde_enGewindelaengeModus_sonder() As String
            Get
                Return ResourceManager.GetString("frmStabGewinde_enGewindelaengeModus_sonder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmStabGewinde_enGewindelaengeModus_standard() As String
            Get
                Return ResourceManager.GetString("frmStabGewinde_enGewindelaengeModus_standard", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmStabGewinde_enGewindetyp_linksgewinde() As String
            Get
                Return ResourceManager.GetString("frmStabGewinde_enGewindetyp_linksgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmStabGewinde_enGewindetyp_ohne() As String
            Get
                Return ResourceManager.GetString("frmStabGewinde_enGewindetyp_ohne", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmStabGewinde_enGewindetyp_rechtsgewinde() As String
            Get
                Return ResourceManager.GetString("frmStabGewinde_enGewindetyp_rechtsgewinde", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_fiD() As String
            Get
                Return ResourceManager.GetString("frmVorschau_fiD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_fiDT() As String
            Get
                Return ResourceManager.GetString("frmVorschau_fiDT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_masslinieBreite() As String
            Get
                Return ResourceManager.GetString("frmVorschau_masslinieBreite", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_masslinieHoehe() As String
            Get
                Return ResourceManager.GetString("frmVorschau_masslinieHoehe", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_stablaenge() As String
            Get
                Return ResourceManager.GetString("frmVorschau_stablaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_systemlaenge() As String
            Get
                Return ResourceManager.GetString("frmVorschau_systemlaenge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_t() As String
            Get
                Return ResourceManager.GetString("frmVorschau_t", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property frmVorschau_winkelbezeichnung() As String
            Get
                Return ResourceManager.GetString("frmVorschau_winkelbezeichnung", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Gabelstueck_Linksgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gabelstueck_Linksgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Gabelstueck_Rechtsgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gabelstueck_Rechtsgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gesperrt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gesperrt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Grossbritannien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Grossbritannien", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property haken() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("haken", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property haken_grau() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("haken_grau", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Hakenschluessel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hakenschluessel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dalnono_group_150x68() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dalnono_group_150x68", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dalnono_group_150x681() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dalnono_group_150x681", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dalnono_group_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dalnono_group_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_115x85_bmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_115x85_bmp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_136x100_bmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_136x100_bmp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_136x100_jpg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_136x100_jpg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_160x118_bmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_160x118_bmp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_160x118_jpg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_160x118_jpg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Dalnono_logo_285x220() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dalnono_logo_285x220", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_300x221() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_300x221", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_320x236_bmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_320x236_bmp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_95x70_bmp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_95x70_bmp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DALNONO_logo_95x70_jpg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DALNONO_logo_95x70_jpg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hilfe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hilfe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Hinweis_BETA_DE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hinweis_BETA_DE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Information32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Information32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Isolierscheibe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Isolierscheibe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Italien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Italien", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Kontermutter_Linksgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontermutter_Linksgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Kontermutter_Linksgewinde_Lang() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontermutter_Linksgewinde_Lang", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Kontermutter_Rechtsgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontermutter_Rechtsgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Kontermutter_Rechtsgewinde_Lang() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kontermutter_Rechtsgewinde_Lang", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property koordinaten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("koordinaten", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property kopieren() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kopieren", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property kopieren_grau() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kopieren_grau", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Kreisscheibe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kreisscheibe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Kreuzmuffe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kreuzmuffe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property KreuzmuffenSet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KreuzmuffenSet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property leere_flagge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("leere_flagge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Meldator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Meldator", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_ActivationInputFieldEmpty() As String
            Get
                Return ResourceManager.GetString("Msg_ActivationInputFieldEmpty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_MessageUserPermissionFailed_0() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_MessageUserPermissionFailed_1() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_MessageUserPermissionFailed_2() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_MessageUserPermissionFailed_3() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_MessageUserPermissionFailed_4() As String
            Get
                Return ResourceManager.GetString("Msg_MessageUserPermissionFailed_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_NoEmailClient_0() As String
            Get
                Return ResourceManager.GetString("Msg_NoEmailClient_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_NoEmailClient_1() As String
            Get
                Return ResourceManager.GetString("Msg_NoEmailClient_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_NoEmailClient_2() As String
            Get
                Return ResourceManager.GetString("Msg_NoEmailClient_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_NoEmailClient_3() As String
            Get
                Return ResourceManager.GetString("Msg_NoEmailClient_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_PlusTools_FutherPeriodOf3Days_0() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_FutherPeriodOf3Days_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_PlusTools_FutherPeriodOf3Days_1() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_FutherPeriodOf3Days_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_PlusTools_FutherPeriodOf3Days_2() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_FutherPeriodOf3Days_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_PlusTools_TheAuthorisationCodeHasBeenReset_0() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_TheAuthorisationCodeHasBeenReset_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_PlusTools_TheAuthorisationCodeHasBeenReset_1() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_TheAuthorisationCodeHasBeenReset_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_PlusTools_TheAuthorisationCodeHasBeenReset_2() As String
            Get
                Return ResourceManager.GetString("Msg_PlusTools_TheAuthorisationCodeHasBeenReset_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_EnteredMasterKeyNotValid() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_EnteredMasterKeyNotValid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsDemoVersion_0() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsDemoVersion_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsDemoVersion_01() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsDemoVersion_01", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsDemoVersion_1() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsDemoVersion_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsDemoVersion_11() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsDemoVersion_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsExpired_0() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsExpired_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsExpired_01() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsExpired_01", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsExpired_1() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsExpired_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsExpired_11() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsExpired_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsFullVersion_0() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsFullVersion_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsFullVersion_01() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsFullVersion_01", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsFullVersion_1() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsFullVersion_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_Reg_IsFullVersion_11() As String
            Get
                Return ResourceManager.GetString("Msg_Reg_IsFullVersion_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_CheckDigit_0() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_CheckDigit_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_CheckDigit_01() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_CheckDigit_01", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_CheckDigit_1() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_CheckDigit_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_CheckDigit_11() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_CheckDigit_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Expired_0() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Expired_01() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_01", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Expired_1() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Expired_11() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Expired_2() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Expired_21() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Expired_21", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_SoftReg_Check_Failed() As String
            Get
                Return ResourceManager.GetString("Msg_SoftReg_Check_Failed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_TheRequestedSiteCouldNotBeOpened() As String
            Get
                Return ResourceManager.GetString("Msg_TheRequestedSiteCouldNotBeOpened", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_TheRequestedSiteCouldNotBeOpened1() As String
            Get
                Return ResourceManager.GetString("Msg_TheRequestedSiteCouldNotBeOpened1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msgCaptionSoftwareRegistration() As String
            Get
                Return ResourceManager.GetString("msgCaptionSoftwareRegistration", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msgSplashRegKeyNotValid() As String
            Get
                Return ResourceManager.GetString("msgSplashRegKeyNotValid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Muffe_MitSegel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Muffe_MitSegel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Muffe_OhneSegel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Muffe_OhneSegel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Muffe_Vorspannmuffe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Muffe_Vorspannmuffe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MuffenSet_MitSegel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MuffenSet_MitSegel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MuffenSet_OhneSegel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MuffenSet_OhneSegel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MuffenSet_Vorspannmuffe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MuffenSet_Vorspannmuffe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property neu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("neu", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property neu_gruen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("neu_gruen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Niederlande() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Niederlande", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Norwegen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Norwegen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Note_BETA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Note_BETA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oeffnen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("oeffnen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Oesterreich() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Oesterreich", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ordner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ordner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Copyright() As String
            Get
                Return ResourceManager.GetString("pageFrame_Copyright", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Date_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_Date_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Ersteller_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_Ersteller_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Firma_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_Firma_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Page_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_Page_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Position_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_Position_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_Project_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_Project_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property pageFrame_ProjectNr_Heading() As String
            Get
                Return ResourceManager.GetString("pageFrame_ProjectNr_Heading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pdf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pdf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pfeil_links() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pfeil_links", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property PLUSToolsIsActivated() As String
            Get
                Return ResourceManager.GetString("PLUSToolsIsActivated", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property PLUSToolsIsNOTActivated() As String
            Get
                Return ResourceManager.GetString("PLUSToolsIsNOTActivated", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Polen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Polen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Portugal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Portugal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property positionen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("positionen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property positionen_gruen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("positionen_gruen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property projektdaten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("projektdaten", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property punktkreis() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("punktkreis", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property punktkreis_gruen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("punktkreis_gruen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RAL_Guetezeichen_996_5_4c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RAL_Guetezeichen_996_5_4c", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RAL_Guetezeichen_996_5_4c3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RAL_Guetezeichen_996_5_4c3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Register_White() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Register_White", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rohr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rohr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rohr2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rohr2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rohr3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rohr3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rohr4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rohr4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rotes_x() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rotes_x", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Schweden() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schweden", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Schweiz() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Schweiz", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property seite_vor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("seite_vor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property seite_zurueck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("seite_zurueck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property seitenansicht() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("seitenansicht", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Sicherungsring() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sicherungsring", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Slowakei() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Slowakei", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Spanien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spanien", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Spaten_Linksgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spaten_Linksgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Spaten_Rechtsgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Spaten_Rechtsgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SpatenSet_Linksgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpatenSet_Linksgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SpatenSet_Rechtsgewinde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpatenSet_Rechtsgewinde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property speichern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("speichern", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stab() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stab", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stab_Kreuzung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stab_Kreuzung", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stuff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stuff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property summe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("summe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tabelle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tabelle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tabelle_gruen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tabelle_gruen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Tschechien() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tschechien", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Ungarn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ungarn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property UnitedStates() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnitedStates", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Update_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Update_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vergroessern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vergroessern", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property verkleinern() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("verkleinern", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vollstab() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vollstab", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vollstab2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vollstab2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property web() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("web", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property WebLink_UnableToOpenLinkThatWasClicked() As String
            Get
                Return ResourceManager.GetString("WebLink_UnableToOpenLinkThatWasClicked", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property winkel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("winkel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property x_gedrueckt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("x_gedrueckt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property x_ungedrueckt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("x_ungedrueckt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Zubehoer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zubehoer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_cs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_cs", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_de() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_de", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_en() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_en", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_fr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_fr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_it() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_it", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_nl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_nl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property zubehor_pl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zubehor_pl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Zugstab() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zugstab", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
