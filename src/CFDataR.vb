' Where the figures come from. No catalogue figures for the R units are in the repository, so each
' key group is taken from a sibling table or derived, as stated here:
' - Casing, fans, heat recovery (V_Nenn, V_min, RWZ_Nom, Ausblasdurchmesser, BeaufschlagteFlaeche_Nom,
'   Geraeteabstand_*, Wandabstand_*, dp_FOL_Max_Optionen, Pel_FOL_Nom, ke, Pel_reg, dp_SD_*, Lp_*_Nom,
'   kp_ZUL, kp_FOL, ED_SD_*, G_SD_aussen, G_SD_innen): CFDataRP, table K_M, column of the same size
'   (RP-6-K, RP-9-K), which has the same casing, fans and plate heat exchanger.
' - Electrical connection (Anschlussleistung, Stromaufnahme_max, Spannung, Frequenz): the same RP
'   columns, ventilation part only (the heat pump has its own _WP rows there).
' - Supply side (dp_ZUL_Max_Optionen, Pel_ZUL_Nom) and G_Gesamt: the same RP-K columns unchanged.
'   RP-K carries one coil (its refrigerant coil) in the supply air; the R unit has none, but no
'   table shows a unit without a coil, so these figures are kept (the available pressure is not
'   raised).

''' <summary>
''' Technical data for the R units, which have heat recovery but no coil. The unit size and the
''' heat-recovery size pick the column. Each table row is a named quantity with one entry per
''' variant.
''' </summary>
Public Class CFDataR
    Inherits CFDataRoofVent
    Implements IData

    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, i_nRWZahl As ERueckwaermzahl)
        ' This base constructor sets both register types to TYP_A. GetIndex does not compare them.
        MyBase.New(i_nGeraeteGroesse, i_nRWZahl)
    End Sub

    ''' <summary>
    ''' Always -1, and writes are ignored, since this table has a single column index.
    ''' </summary>
    Public Property Index2 As Integer Implements IData.Index2
        Get
            Return -1
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Returns the boxed entry as stored: Integer for whole numbers, Double for decimals, String
    ''' for Gtyp and Spannung. An unknown name or an unmatched column comes out as a plain
    ''' Exception carrying the name, the index and the cause's message.
    ''' </summary>
    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nDataIndex As Integer
        Try
            nDataIndex = GetIndex(m_eGeraeteGroesse, m_eRWZahl)
            Return (dicValues(i_strValue)(nDataIndex))

        Catch exc As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nDataIndex, exc.Message))
        End Try
    End Function

    ''' <summary>
    ''' Only usable for numeric entries. CDbl on Gtyp or Spannung raises InvalidCastException,
    ''' unwrapped because this method has no Catch.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' Column i of every array belongs to the entry with nIndex i in oIndexEntries: 0 = size 6,
    ''' 1 = size 9, both with heat recovery RX.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From {
        {"Gtyp", New Object() {"R-6---RX", "R-9---RX"}},
        {"V_Nenn", New Object() {5500, 8000}},
        {"V_min", New Object() {3100, 5000}},
        {"RWZ_Nom", New Object() {0.77, 0.78}},
        {"Ausblasdurchmesser", New Object() {0.5, 0.628}},
        {"BeaufschlagteFlaeche_Nom", New Object() {480, 797}},
        {"Geraeteabstand_min", New Object() {11, 13}},
        {"Geraeteabstand_max", New Object() {22, 28}},
        {"Wandabstand_min", New Object() {6, 7}},
        {"Wandabstand_max", New Object() {11, 14}},
        {"Anschlussleistung", New Object() {4.6, 8.6}},
        {"Stromaufnahme_max", New Object() {7.8, 14.4}},
        {"Spannung", New Object() {"3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50}},
        {"G_Gesamt", New Object() {889, 1151}},
        {"G_SD_aussen", New Object() {82, 110}},
        {"G_SD_innen", New Object() {53, 80}},
        {"dp_ZUL_Max_Optionen", New Object() {130, 240}},
        {"dp_FOL_Max_Optionen", New Object() {190, 300}},
        {"ke", New Object() {2.2, 3.8}},
        {"dp_SD_AUL", New Object() {10, 10}},
        {"dp_SD_FOL", New Object() {50, 53}},
        {"dp_SD_ZUL", New Object() {22, 26}},
        {"dp_SD_ABL", New Object() {0, 0}},
        {"Pel_ZUL_Nom", New Object() {1048, 1666}},
        {"Pel_FOL_Nom", New Object() {1032, 1594}},
        {"Pel_reg", New Object() {50, 50}},
        {"Lp_AUL_Nom", New Object() {44, 42}},
        {"Lp_FOL_Nom", New Object() {56, 55}},
        {"Lp_ZUL_Nom", New Object() {51, 51}},
        {"Lp_ABL_Nom", New Object() {44, 42}},
        {"kp_ZUL", New Object() {0.0105, 0.0167}},
        {"kp_FOL", New Object() {0.0105, 0.0167}},
        {"ED_SD_AUL", New Object() {3, 3}},
        {"ED_SD_FOL", New Object() {9, 9}},
        {"ED_SD_ZUL", New Object() {15, 15}},
        {"ED_SD_ABL", New Object() {2, 2}}
    }

#Region "Index"

    ''' <summary>
    ''' nIndex must equal the column position in dicValues.
    ''' </summary>
    Private Shared ReadOnly oIndexEntries() As IndexEntry = {
            New IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERueckwaermzahl.GROESSE_RX),
            New IndexEntry(1, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX)
        }
    Private Shared Function GetIndex( _
        ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
        ByVal i_eRWZahl As ERueckwaermzahl) As Integer

        ' Size and heat-recovery size must both match. No match returns -1, which the array
        ' access in Value reports as Index:'-1'.
        For Each oIndexEntry As IndexEntry In oIndexEntries
            If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oIndexEntry.eRWZahl = i_eRWZahl Then _
                    Return oIndexEntry.nIndex
        Next oIndexEntry

        Return -1
    End Function

#End Region

End Class
