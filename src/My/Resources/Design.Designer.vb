Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class HU_Control
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.HU_Control", GetType(HU_Control).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property _Titel() As String
            Get
                Return ResourceManager.GetString("_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DGV() As String
            Get
                Return ResourceManager.GetString("DGV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GV() As String
            Get
                Return ResourceManager.GetString("GV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MC() As String
            Get
                Return ResourceManager.GetString("MC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MG() As String
            Get
                Return ResourceManager.GetString("MG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MH() As String
            Get
                Return ResourceManager.GetString("MH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MHC() As String
            Get
                Return ResourceManager.GetString("MHC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NGV() As String
            Get
                Return ResourceManager.GetString("NGV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PV() As String
            Get
                Return ResourceManager.GetString("PV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PVC() As String
            Get
                Return ResourceManager.GetString("PVC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PVH() As String
            Get
                Return ResourceManager.GetString("PVH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property R() As String
            Get
                Return ResourceManager.GetString("R", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RC() As String
            Get
                Return ResourceManager.GetString("RC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RH() As String
            Get
                Return ResourceManager.GetString("RH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RHC() As String
            Get
                Return ResourceManager.GetString("RHC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RP() As String
            Get
                Return ResourceManager.GetString("RP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TC() As String
            Get
                Return ResourceManager.GetString("TC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TH() As String
            Get
                Return ResourceManager.GetString("TH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property THC() As String
            Get
                Return ResourceManager.GetString("THC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TP() As String
            Get
                Return ResourceManager.GetString("TP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TV() As String
            Get
                Return ResourceManager.GetString("TV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TW() As String
            Get
                Return ResourceManager.GetString("TW", resourceCulture)
            End Get
        End Property
    End Class
End Namespace

Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class HU_Options
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.HU_Options", GetType(HU_Options).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property _Titel() As String
            Get
                Return ResourceManager.GetString("_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DGV() As String
            Get
                Return ResourceManager.GetString("DGV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property GV() As String
            Get
                Return ResourceManager.GetString("GV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MC() As String
            Get
                Return ResourceManager.GetString("MC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MG() As String
            Get
                Return ResourceManager.GetString("MG", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MH() As String
            Get
                Return ResourceManager.GetString("MH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MHC() As String
            Get
                Return ResourceManager.GetString("MHC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NGV() As String
            Get
                Return ResourceManager.GetString("NGV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PV() As String
            Get
                Return ResourceManager.GetString("PV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PVC() As String
            Get
                Return ResourceManager.GetString("PVC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PVH() As String
            Get
                Return ResourceManager.GetString("PVH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property R() As String
            Get
                Return ResourceManager.GetString("R", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RC() As String
            Get
                Return ResourceManager.GetString("RC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RH() As String
            Get
                Return ResourceManager.GetString("RH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RHC() As String
            Get
                Return ResourceManager.GetString("RHC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RP() As String
            Get
                Return ResourceManager.GetString("RP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TC() As String
            Get
                Return ResourceManager.GetString("TC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TH() As String
            Get
                Return ResourceManager.GetString("TH", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property THC() As String
            Get
                Return ResourceManager.GetString("THC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TP() As String
            Get
                Return ResourceManager.GetString("TP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TV() As String
            Get
                Return ResourceManager.GetString("TV", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TW() As String
            Get
                Return ResourceManager.GetString("TW", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
