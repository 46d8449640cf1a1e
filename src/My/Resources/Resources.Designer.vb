Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Dimensions

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.Dimensions", GetType(Dimensions).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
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
        Friend Shared ReadOnly Property DGV_NGV_6_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DGV_NGV_6_30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DGV_NGV_6_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DGV_NGV_6_60", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DGV_NGV_9_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DGV_NGV_9_60", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GA_9_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GA_9_60", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GV_3_10_20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GV_3_10_20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GV_3_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GV_3_30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property GV_5_40_50_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GV_5_40_50_60", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MilazoLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MilazoLogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MC_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MC_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MC_9C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MC_9C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MC_9D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MC_9D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MG_6_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MG_6_30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MG_6_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MG_6_60", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MG_9_60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MG_9_60", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MH_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MH_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MH_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MH_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MHC_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MHC_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MHC_9ABC_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MHC_9ABC_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MHC_9ABC_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MHC_9ABC_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MK_6_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MK_6_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MK_9_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MK_9_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property MK_9_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MK_9_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property NA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PV_10_ABC_K1_AH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PV_10_ABC_K1_AH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PV_10_ABC_K1_AS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PV_10_ABC_K1_AS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property R_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property R_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RC_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RC_9_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_9_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RC_9_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RC_9_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RH_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RH_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RH_9_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RH_9_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RH_9_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RH_9_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RHC_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RHC_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RHC_9_BC_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RHC_9_BC_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RHC_9_BC_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RHC_9_BC_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RHC_9_D_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RHC_9_D_C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RHC_9_D_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RHC_9_D_D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_6_AK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_6_AK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_6_K() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_6_K", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_6_SK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_6_SK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_9_AK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_9_AK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_9_K() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_9_K", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_9_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_9_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_9_RK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_9_RK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property RP_9_SK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RP_9_SK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TC_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TC_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TC_9C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TC_9C", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TC_9D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TC_9D", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TH_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TH_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TH_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TH_9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property THC_6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("THC_6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property THC_9AC_BC_CC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("THC_9AC_BC_CC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property THC_9AD_BD_CD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("THC_9AD_BD_CD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_6_AK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_6_AK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_6_K() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_6_K", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_6_SK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_6_SK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_9_AK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_9_AK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_9_K() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_9_K", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_9_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_9_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TP_9_SRK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TP_9_SRK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TV_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TV_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TV_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TV_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TV_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TV_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TW_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TW_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TW_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TW_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TW_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TW_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class HXDiagram

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.HXDiagram", GetType(HXDiagram).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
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
        Friend Shared ReadOnly Property hxdiagram() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hxdiagram", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class CS_Control

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.CS_Control", GetType(CS_Control).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property _Titel() As String
            Get
                Return ResourceManager.GetString("_Titel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property DGV() As String
            Get
                Return ResourceManager.GetString("DGV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property GV() As String
            Get
                Return ResourceManager.GetString("GV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MC() As String
            Get
                Return ResourceManager.GetString("MC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MG() As String
            Get
                Return ResourceManager.GetString("MG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MH() As String
            Get
                Return ResourceManager.GetString("MH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MHC() As String
            Get
                Return ResourceManager.GetString("MHC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property NGV() As String
            Get
                Return ResourceManager.GetString("NGV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property PV() As String
            Get
                Return ResourceManager.GetString("PV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property PVC() As String
            Get
                Return ResourceManager.GetString("PVC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property PVH() As String
            Get
                Return ResourceManager.GetString("PVH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property R() As String
            Get
                Return ResourceManager.GetString("R", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RC() As String
            Get
                Return ResourceManager.GetString("RC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RH() As String
            Get
                Return ResourceManager.GetString("RH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RHC() As String
            Get
                Return ResourceManager.GetString("RHC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RP() As String
            Get
                Return ResourceManager.GetString("RP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TC() As String
            Get
                Return ResourceManager.GetString("TC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TH() As String
            Get
                Return ResourceManager.GetString("TH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property THC() As String
            Get
                Return ResourceManager.GetString("THC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TP() As String
            Get
                Return ResourceManager.GetString("TP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TV() As String
            Get
                Return ResourceManager.GetString("TV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TW() As String
            Get
                Return ResourceManager.GetString("TW", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class CS_Options

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.CS_Options", GetType(CS_Options).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property _Titel() As String
            Get
                Return ResourceManager.GetString("_Titel", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property DGV() As String
            Get
                Return ResourceManager.GetString("DGV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property GV() As String
            Get
                Return ResourceManager.GetString("GV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MC() As String
            Get
                Return ResourceManager.GetString("MC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MG() As String
            Get
                Return ResourceManager.GetString("MG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MH() As String
            Get
                Return ResourceManager.GetString("MH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property MHC() As String
            Get
                Return ResourceManager.GetString("MHC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property NGV() As String
            Get
                Return ResourceManager.GetString("NGV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property PV() As String
            Get
                Return ResourceManager.GetString("PV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property PVC() As String
            Get
                Return ResourceManager.GetString("PVC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property PVH() As String
            Get
                Return ResourceManager.GetString("PVH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property R() As String
            Get
                Return ResourceManager.GetString("R", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RC() As String
            Get
                Return ResourceManager.GetString("RC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RH() As String
            Get
                Return ResourceManager.GetString("RH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RHC() As String
            Get
                Return ResourceManager.GetString("RHC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property RP() As String
            Get
                Return ResourceManager.GetString("RP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TC() As String
            Get
                Return ResourceManager.GetString("TC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TH() As String
            Get
                Return ResourceManager.GetString("TH", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property THC() As String
            Get
                Return ResourceManager.GetString("THC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TP() As String
            Get
                Return ResourceManager.GetString("TP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TV() As String
            Get
                Return ResourceManager.GetString("TV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend Shared ReadOnly Property TW() As String
            Get
                Return ResourceManager.GetString("TW", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
