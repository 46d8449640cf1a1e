''' <summary>
''' Declares the enums that describe a roof unit's configuration and keeps one configuration in
''' protected fields for derived data classes. Each constructor sets every field, filling any
''' setting it does not take with a fixed default: TYP_A, TYP_S, TYP_K or GROESSE_RX. The nested
''' IndexEntry structure mirrors the same settings plus a column number, so a subclass can scan an
''' array of entries for the one equal to its own fields. The four-setting class constructor and the
''' matching IndexEntry constructor are the pair CFDataRP relies on.
''' </summary>
Public Class CFDataRoofVent
    ''' <summary>
    ''' Explicit values 0 to 2; CFDataRP.Value selects its table by these members and throws for any
    ''' other value.
    ''' </summary>
    Public Enum ERPTyp
        RP_K_M = 0
        RP_R_SK = 1
        RP_AK = 2
    End Enum

    ' Rückwärmzahl aus der Geräte-Typenbezeihnung:
    Public Enum ERueckwaermzahl
        GROESSE_RX
        GROESSE_R2
    End Enum


    ' Geräte-Größen:
    Public Enum EGeraeteGroessen
        GROESSE_6
        GROESSE_9
    End Enum


    ' Register-Typ-Luftkühler:
    Public Enum ERegisterTypKuehlen
        TYP_K
        TYP_M
        ''' <summary>
        ''' NONE is -1, so the real members keep the implicit values 0 and 1. NONE is compared like
        ''' any other value in the table lookups.
        ''' </summary>
        NONE = -1
    End Enum


    ' Register-Typ:
    Public Enum ERegisterTyp
        TYP_A
        TYP_B
        TYP_C
        TYP_D
        ''' <summary>
        ''' Lookups compare NONE for equality, so an entry with NONE matches only an instance that
        ''' also has NONE.
        ''' </summary>
        NONE = -1
    End Enum


    ' Elektro-Register-Typ:
    Public Enum EELRegisterTyp
        TYP_S
        TYP_R
        NONE = -1
    End Enum


    ''' <summary>
    ''' Value type holding only Integer and enum fields. A default instance is all zeros, which are
    ''' GROESSE_6, GROESSE_RX, TYP_A, TYP_S and TYP_K, the same defaults the constructors fill in.
    ''' </summary>
    Protected Structure IndexEntry
        ''' <summary>
        ''' Column position in the value arrays of the table being read, not the entry's own
        ''' position in its array.
        ''' </summary>
        Public nIndex As Integer

        Public eGeraeteGroesse As EGeraeteGroessen
        Public eRWZahl As ERueckwaermzahl
        Public eRegisterTyp As ERegisterTyp
        Public eRegisterTyp2 As ERegisterTyp
        Public eELRegisterTyp As EELRegisterTyp
        Public eRegisterTypKuehlen As ERegisterTypKuehlen

        Public Sub New(i_nIndex As Integer, _
            i_eGeraeteGroesse As EGeraeteGroessen, _
            i_eRWZahl As ERueckwaermzahl)

            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRWZahl = i_eRWZahl
            eRegisterTyp = ERegisterTyp.TYP_A
            eRegisterTyp2 = ERegisterTyp.TYP_A
            eELRegisterTyp = EELRegisterTyp.TYP_S
            eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
        End Sub

        Public Sub New(i_nIndex As Integer, _
            i_eGeraeteGroesse As EGeraeteGroessen, _
            i_eRWZahl As ERueckwaermzahl, _
            i_eRegisterTyp As ERegisterTyp)

            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRWZahl = i_eRWZahl
            eRegisterTyp = i_eRegisterTyp
            eRegisterTyp2 = ERegisterTyp.TYP_A
            eELRegisterTyp = EELRegisterTyp.TYP_S
            eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
        End Sub

        Public Sub New(i_nIndex As Integer, _
            i_eGeraeteGroesse As EGeraeteGroessen, _
            i_eRWZahl As ERueckwaermzahl, _
            i_eRegisterTyp As ERegisterTyp, _
            i_eRegisterTyp2 As ERegisterTyp)

            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRWZahl = i_eRWZahl
            eRegisterTyp = i_eRegisterTyp
            eRegisterTyp2 = i_eRegisterTyp2
            eELRegisterTyp = EELRegisterTyp.TYP_S
            eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
        End Sub

        ''' <summary>
        ''' Constructor used by the CFDataRP entry arrays. It fixes eRWZahl to GROESSE_RX and
        ''' eRegisterTyp2 to TYP_A, exactly as the class constructor with the same parameters does.
        ''' </summary>
        Public Sub New(i_nIndex As Integer, _
            i_eGeraeteGroesse As EGeraeteGroessen, _
            i_eRegisterTyp As ERegisterTyp, _
            i_eELRegisterTyp As EELRegisterTyp, _
            i_eRegisterTypKuehlen As ERegisterTypKuehlen)

            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRWZahl = ERueckwaermzahl.GROESSE_RX
            eRegisterTyp = i_eRegisterTyp
            eRegisterTyp2 = ERegisterTyp.TYP_A
            eELRegisterTyp = i_eELRegisterTyp
            eRegisterTypKuehlen = i_eRegisterTypKuehlen
        End Sub
    End Structure

    ''' <summary>
    ''' Takes only size and heat-recovery setting; both register types become TYP_A, electric
    ''' register TYP_S and cooling TYP_K.
    ''' </summary>
    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, _
        i_nRWZahl As ERueckwaermzahl)

        m_eGeraeteGroesse = i_nGeraeteGroesse
        m_eRWZahl = i_nRWZahl
        m_eRegisterTyp = ERegisterTyp.TYP_A
        m_eRegisterTyp2 = ERegisterTyp.TYP_A
        m_eELRegisterTyp = EELRegisterTyp.TYP_S
        m_eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
    End Sub

    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, _
        i_nRWZahl As ERueckwaermzahl, _
        i_nRegisterTyp As ERegisterTyp)

        m_eGeraeteGroesse = i_nGeraeteGroesse
        m_eRWZahl = i_nRWZahl
        m_eRegisterTyp = i_nRegisterTyp
        m_eRegisterTyp2 = ERegisterTyp.TYP_A
        m_eELRegisterTyp = EELRegisterTyp.TYP_S
        m_eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
    End Sub

    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, _
        i_nRWZahl As ERueckwaermzahl, _
        i_nRegisterTyp As ERegisterTyp, _
        i_nRegisterTyp2 As ERegisterTyp)

        m_eGeraeteGroesse = i_nGeraeteGroesse
        m_eRWZahl = i_nRWZahl
        m_eRegisterTyp = i_nRegisterTyp
        m_eRegisterTyp2 = i_nRegisterTyp2
        m_eELRegisterTyp = EELRegisterTyp.TYP_S
        m_eRegisterTypKuehlen = ERegisterTypKuehlen.TYP_K
    End Sub

    ''' <summary>
    ''' Called by CFDataRP, which then matches these four settings against its entry arrays.
    ''' </summary>
    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, _
        i_nRegisterTyp As ERegisterTyp, _
        i_nELRegisterTyp As EELRegisterTyp, _
        i_nRegisterTypKuehlen As ERegisterTypKuehlen)

        m_eGeraeteGroesse = i_nGeraeteGroesse
        m_eRWZahl = ERueckwaermzahl.GROESSE_RX
        m_eRegisterTyp = i_nRegisterTyp
        m_eRegisterTyp2 = ERegisterTyp.TYP_A
        m_eELRegisterTyp = i_nELRegisterTyp
        m_eRegisterTypKuehlen = i_nRegisterTypKuehlen
    End Sub

    ''' <summary>
    ''' Set by every constructor and read by subclasses when they locate a table column.
    ''' </summary>
    Protected m_eGeraeteGroesse As EGeraeteGroessen
    Protected m_eRWZahl As ERueckwaermzahl
    Protected m_eRegisterTyp As ERegisterTyp
    Protected m_eRegisterTyp2 As ERegisterTyp
    Protected m_eELRegisterTyp As EELRegisterTyp
    Protected m_eRegisterTypKuehlen As ERegisterTypKuehlen


End Class
