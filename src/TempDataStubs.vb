' TEMPORARY placeholders so that the build compiles until the real data tables land (issues 4-6).
' When you add the real table of one of these classes, delete its line here.
Public Class CTempDataStub
    Implements IData
    Public Property Index2() As Integer Implements IData.Index2
    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Return Nothing
    End Function
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return 0
    End Function
End Class
Public Class CFDataR : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFDataRH : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFDataRC : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFDataRHC : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFRegisterPV : Inherits CFRegisterHeating
    Public Sub New(ByVal d As CDictObject, ByVal o As IData, ByVal a As Object)
        MyBase.New(d, o)
    End Sub
End Class
Public Class CFRegisterPVH : Inherits CFRegisterHeating
    Public Sub New(ByVal d As CDictObject, ByVal o As IData, ByVal a As Object, ByVal b As Object, ByVal c As Object)
        MyBase.New(d, o)
    End Sub
End Class
Public Class CFRegisterPVC : Inherits CFRegisterCooling
    Public Sub New(ByVal d As CDictObject, ByVal o As IData, ByVal z As Boolean, ByVal a As Object, ByVal b As Object, ByVal c As Object)
        MyBase.New(d, o)
    End Sub
End Class
Public Class CFCalculatePVC_10C_SV : Inherits CFCalculatePVCBase
    Public Sub New()
        MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_C)
    End Sub
End Class
Public Class CFCalculatePVC_10D_SV : Inherits CFCalculatePVCBase
    Public Sub New()
        MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_D)
    End Sub
End Class
Public Class CFCalculatePVC_10C_HV : Inherits CFCalculatePVCBase
    Public Sub New()
        MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_C)
    End Sub
End Class
Public Class CFCalculatePVC_10D_HV : Inherits CFCalculatePVCBase
    Public Sub New()
        MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_D)
    End Sub
End Class
