''' <summary>
''' Base for ProcessVent data classes. It holds the device size and register type that a subclass
''' uses to choose its data column, and it defines the size and register enums along with the
''' IndexEntry record that maps those settings to array positions.
''' </summary>
Public Class CFDataProcessVent

    Protected m_eGeraeteGroesse As EGeraeteGroessen
    Protected m_eRegisterTyp As ERegisterTyp


    ''' <summary>
    ''' When only a size is given, the register type defaults to TYP_A.
    ''' </summary>
    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen)

        m_eGeraeteGroesse = i_nGeraeteGroesse
        m_eRegisterTyp = ERegisterTyp.TYP_A

    End Sub


    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, ByVal i_nRegisterTyp As ERegisterTyp)

        m_eGeraeteGroesse = i_nGeraeteGroesse
        m_eRegisterTyp = i_nRegisterTyp

    End Sub


    Protected Structure IndexEntry
        Public nIndex As Integer
        Public eGeraeteGroesse As EGeraeteGroessen
        Public eRegisterTyp As ERegisterTyp

        ''' <summary>
        ''' Like the single-argument class constructor, the two-argument form defaults the register
        ''' type to TYP_A.
        ''' </summary>
        Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteGroesse As EGeraeteGroessen)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRegisterTyp = ERegisterTyp.TYP_A
        End Sub

        Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteGroesse As EGeraeteGroessen, ByVal i_eRegisterTyp As ERegisterTyp)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRegisterTyp = i_eRegisterTyp
        End Sub
    End Structure


    Public Enum EGeraeteGroessen As Integer
        GROESSE_SV = 0
        GROESSE_HV = 1
    End Enum


    Public Enum ERegisterTyp As Integer
        TYP_A = 0
        TYP_B = 1
        TYP_C = 2
        TYP_D = 3
        NONE = -1
    End Enum

End Class
