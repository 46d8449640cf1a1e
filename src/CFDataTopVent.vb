''' <summary>
''' Base class holding the selection state that the TopVent data classes use to pick a column from
''' their value tables: unit size, one or two register types, fan speed, electric register type and
''' cooling register type. It also defines the enums for these choices and the IndexEntry and
''' IndexEntry2 records that map a combination to a column number. Each constructor sets every
''' selector except fan speed. Fan speed starts at Speed1 from its field initializer, and subclasses
''' change it through Index2.
''' </summary>
Public Class CFDataTopVent


#Region " MEMBER VARIABLES "

    Protected m_eGeraeteGroesse As EGeraeteGroessen
    Protected m_eRegisterTyp As CFDataTopVent.ERegisterTyp
    ''' <summary>
    ''' Corresponds to IndexEntry2.eRegisterTyp2; constructors that take no second type set it to
    ''' TYP_A.
    ''' </summary>
    Protected m_eRegisterTyp2 As CFDataTopVent.ERegisterTyp 'Only for TC!!!
    ''' <summary>
    ''' A field initializer, so it applies whichever constructor runs; subclass tables keyed to
    ''' Speed2 need it reassigned.
    ''' </summary>
    Protected m_eFanSpeed As CCommon.EFanSpeed = CCommon.EFanSpeed.Speed1
    Protected m_eELRegisterTyp As EELRegisterTyp
    Protected m_eRegisterTypKuehlen As ERegisterTypKuehlen


#End Region

#Region " ENUMS "

    Public Enum EGeraeteGroessen
        GROESSE_6 = 0
        GROESSE_9 = 1
        GROESSE_10 = 2
    End Enum

    ''' <summary>
    ''' Members run from 0 for TYP_A to 3 for TYP_D; NONE is -1, below every other member.
    ''' </summary>
    Public Enum ERegisterTyp
        TYP_A = 0
        TYP_B
        TYP_C
        TYP_D
        NONE = -1
    End Enum

    Public Enum ERegisterTypKuehlen
        TYP_K = 0
        TYP_M
        NONE = -1
    End Enum

    Public Enum EELRegisterTyp
        TYP_S = 0
        TYP_R
        NONE = -1
    End Enum

    Public Enum ETV_TW_GeraeteGroessen
        T_2 = 0
        T_3
        T_4
        T_5
    End Enum


    Public Enum EVNenn
        'Also Index for V_Nenn
        VNENN_4500 = 0   'TH-4A, TrueTerm3.2
        VNENN_6000       'TC// TH-6A, TrueTerm3.2
        VNENN_7000       'TC// TH-6A, TrueTerm3.2
        VNENN_9000       'TC// TH-9A, TrueTerm4.2
    End Enum

    Public Enum ETPTyp
        'Also Index for G_FK

        'Only for TH includes AK, SK, RK only for TP_R_SK
        'AK = Austrittstemperatur Kühlen
        TP_K_M = 0           'TopVent4/TrueTherm Cooling? hier: TP_K_M, Originalfordierung TP_K_M?
        TP_R_SK              'bedingt TH-9A =10, TH-9B =11
        TP_AK                'PTyp = 1 * TH-9C =12, TH-9B =13
    End Enum

#End Region

#Region " STRUCTS "

    ''' <summary>
    ''' One row of a lookup table, where nIndex is the column returned when the other fields match.
    ''' As a Structure it is copied on assignment, so each array element holds its own values.
    ''' </summary>
    Protected Structure IndexEntry
        Public nIndex As Integer
        Public eGeraeteGroesse As EGeraeteGroessen
        Public eRegisterTyp As ERegisterTyp
        Public eFanSpeed As CCommon.EFanSpeed
        Public eELRegisterTyp As EELRegisterTyp
        Public eRegisterTypKuehlen As ERegisterTypKuehlen
        ''' <summary>
        ''' For tables keyed by fan speed; electric and cooling types get TYP_S and TYP_K, the same
        ''' values this class's first two constructors give the instance fields.
        ''' </summary>
        Public Sub New(ByVal i_nIndex As Integer, _
                       ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                       ByVal i_eRegisterTyp As ERegisterTyp, _
                       ByVal i_eFanSpeed As CCommon.EFanSpeed)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRegisterTyp = i_eRegisterTyp
            eFanSpeed = i_eFanSpeed
            eELRegisterTyp = EELRegisterTyp.TYP_S
            eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
        End Sub
        ''' <summary>
        ''' For tables keyed by electric and cooling register types instead; fan speed is fixed at
        ''' Speed1, matching the field default.
        ''' </summary>
        Public Sub New(ByVal i_nIndex As Integer, _
                       ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                       ByVal i_eRegisterTyp As ERegisterTyp, _
                       ByVal i_eELRegisterTyp As EELRegisterTyp, _
                       ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRegisterTyp = i_eRegisterTyp
            eFanSpeed = CCommon.EFanSpeed.Speed1
            eELRegisterTyp = i_eELRegisterTyp
            eRegisterTypKuehlen = i_eRegisterTypKuehlen
        End Sub
    End Structure
    ''' <summary>
    ''' Variant of IndexEntry for units with two register types, whose eRegisterTyp2 corresponds to
    ''' m_eRegisterTyp2.
    ''' </summary>
    Protected Structure IndexEntry2
        Public nIndex As Integer
        Public eGeraeteGroesse As EGeraeteGroessen
        Public eRegisterTyp As ERegisterTyp
        Public eRegisterTyp2 As ERegisterTyp
        Public eFanSpeed As CCommon.EFanSpeed
        Public Sub New(ByVal i_nIndex As Integer, _
                       ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                       ByVal i_eRegisterTyp As ERegisterTyp, _
                       ByVal i_eRegisterTyp2 As ERegisterTyp, _
                       ByVal i_eFanSpeed As CCommon.EFanSpeed)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRegisterTyp = i_eRegisterTyp
            eRegisterTyp2 = i_eRegisterTyp2
            eFanSpeed = i_eFanSpeed
        End Sub
    End Structure

#End Region


#Region " CTOR TOPVENT4 "

    ''' <summary>
    ''' TH-9A-9C and TC-9-C
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As ERegisterTyp)

        ' Sets the secondary selectors to the first member of each enum, the same values the first
        ' IndexEntry constructor stores.
        Me.m_eGeraeteGroesse = i_nGeraeteGroesse
        Me.m_eRegisterTyp = i_nRegisterTyp
        Me.m_eRegisterTyp2 = ERegisterTyp.TYP_A 'Neutral!
        Me.m_eELRegisterTyp = EELRegisterTyp.TYP_S
        Me.m_eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K


    End Sub

    ''' <summary>
    ''' TH-9A-9C and TC-9-C
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As ERegisterTyp, _
                   ByVal i_nRegisterTyp2 As ERegisterTyp)

        ' Same as the first constructor except that the caller supplies the second register type.
        Me.m_eGeraeteGroesse = i_nGeraeteGroesse
        Me.m_eRegisterTyp = i_nRegisterTyp
        Me.m_eRegisterTyp2 = i_nRegisterTyp2
        Me.m_eELRegisterTyp = EELRegisterTyp.TYP_S
        Me.m_eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K


    End Sub

    ''' <summary>
    ''' TH-9A-9C and TC-9-C
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As ERegisterTyp, _
                   ByVal i_nELRegisterTyp As EELRegisterTyp, _
                   ByVal i_nRegisterTypKuehlen As ERegisterTypKuehlen)

        ' Takes the electric and cooling register types that the second IndexEntry constructor
        ' also records; the second register type stays at TYP_A.
        Me.m_eGeraeteGroesse = i_nGeraeteGroesse
        Me.m_eRegisterTyp = i_nRegisterTyp
        Me.m_eRegisterTyp2 = ERegisterTyp.TYP_A
        Me.m_eELRegisterTyp = i_nELRegisterTyp
        Me.m_eRegisterTypKuehlen = i_nRegisterTypKuehlen


    End Sub

#End Region

End Class
