' Serves fixed per-variant technical values for three TP families, each held as a shared
' dictionary from a value name to an array with one slot per variant. A caller builds an instance
' with a family and four selectors, then asks Value or ValueDbl for a named entry. Value picks the
' family's method by m_eTPType; that method turns the selectors into a slot through the family's
' IndexEntry table and reads the named array at that slot. The shared constructor fills all three
' dictionaries once, and every instance reads the same tables. Lookup failures of any kind surface
' as a plain Exception whose message names the key and the index.
Imports System.Collections.Generic

Public Class CFDataTP : Inherits CFDataTopVent : Implements IData

  ' --- class constants ---
  Public Const NIM As Double = Double.NaN
  Public Const FEHLT As Double = 0

  ' --- class variables ---

  Private Shared DEFAULT_VALUES As Object() = New Object() {Double.NaN, Double.NaN, Double.NaN, 0.0, 0.0, 0.0, _
                                                            Double.NaN, Double.NaN, Double.NaN, 0.0, 0.0, 0.0}

  ''' <summary>
  ''' Selects which dictionary and index table Value consults; it is set once by the constructor and
  ''' exposed read-only through TPType.
  ''' </summary>
  Private m_eTPType As ETPTyp

  ''' <summary>
  ''' Keyed by value name, with three slots per array whose positions are the nIndex values in
  ''' oIndexEntriesK_M, so every array here must keep exactly that length and order.
  ''' </summary>
  Public Shared dicValuesK_M As Dictionary(Of String, Object())

  ''' <summary>
  ''' Three slots per array, addressed by the nIndex values in oIndexEntriesR_SK. Only this family
  ''' carries dp_Elektroregister, Anschlussleistung_Elektroregister and
  ''' Stromaufnahme_max_Elektroregister.
  ''' </summary>
  Public Shared dicValuesR_SK As Dictionary(Of String, Object())

  ''' <summary>
  ''' Two slots per array, matching the two entries of oIndexEntriesAK. Only this dictionary has
  ''' dp_Register_Heizen and Wasserinhalt_Register_Heizen, so asking another family for them throws
  ''' KeyNotFoundException.
  ''' </summary>
  Public Shared dicValuesAK As Dictionary(Of String, Object())

  ''' <summary>
  ''' Maps a combination of size, register type, electric register type and cooling register type to
  ''' a slot of dicValuesK_M. For example, GROESSE_9 with NONE, NONE and TYP_M gives index 2, whose
  ''' Gtyp is "TP-9-M" and whose Anzahl_WP is 2.
  ''' </summary>
  Private Shared oIndexEntriesK_M() As CFDataTopVent.IndexEntry = _
                                  {
                                    New CFDataTopVent.IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.NONE, EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K),
                                    New CFDataTopVent.IndexEntry(1, EGeraeteGroessen.GROESSE_9, ERegisterTyp.NONE, EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K),
                                    New CFDataTopVent.IndexEntry(2, EGeraeteGroessen.GROESSE_9, ERegisterTyp.NONE, EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_M)
                                  }

  ''' <summary>
  ''' Uses the same scheme for dicValuesR_SK, where the variants differ by electric register type.
  ''' GROESSE_9 with TYP_R gives index 1 ("TP-9RK"), and with TYP_S it gives index 2 ("TP-9SK").
  ''' </summary>
  Private Shared oIndexEntriesR_SK() As CFDataTopVent.IndexEntry = _
                                 {
                                 New CFDataTopVent.IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.NONE, EELRegisterTyp.TYP_S, ERegisterTypKuehlen.TYP_K),
                                 New CFDataTopVent.IndexEntry(1, EGeraeteGroessen.GROESSE_9, ERegisterTyp.NONE, EELRegisterTyp.TYP_R, ERegisterTypKuehlen.TYP_K),
                                 New CFDataTopVent.IndexEntry(2, EGeraeteGroessen.GROESSE_9, ERegisterTyp.NONE, EELRegisterTyp.TYP_S, ERegisterTypKuehlen.TYP_K)
                               }

  ''' <summary>
  ''' Only GROESSE_6 and GROESSE_9 with TYP_A exist for this family; any other combination makes
  ''' GetIndexAK return -1.
  ''' </summary>
  Private Shared oIndexEntriesAK() As CFDataTopVent.IndexEntry = _
                                 {
                                   New CFDataTopVent.IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_A, EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K),
                                   New CFDataTopVent.IndexEntry(1, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_A, EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K)
                               }

  ''' <summary>
  ''' Runs once, before the first use of the shared members, and builds the three dictionaries in
  ''' turn through the reused oEntries variable. Add throws ArgumentException on a repeated key,
  ''' which would make the type fail to initialise, so each key may appear only once per family.
  ''' </summary>
  Shared Sub New()
    Dim oEntries As New Dictionary(Of String, Object())()

    ' Slot order follows oIndexEntriesK_M: slot 0 is GROESSE_6 with TYP_K, slot 1 is GROESSE_9
    ' with TYP_K, and slot 2 is GROESSE_9 with TYP_M.
    oEntries.Add("Gtyp", New Object() {"TP-6-K", "TP-9-K", "TP-9-M"})
    oEntries.Add("V_Nenn", New Object() {6000, 9000, 9000})
    oEntries.Add("Ausblasdurchmesser", New Object() {0.5, 0.628, 0.628})
    oEntries.Add("V_min", New Object() {3100, 5000, 5000})
    oEntries.Add("Anzahl_WP", New Object() {1, 1, 2})
    oEntries.Add("Text_Anzahl_WP", New Object() {"", "", "2 x "})
    oEntries.Add("Pel_Nom_ges", New Object() {0.72, 1.33, 1.46})
    oEntries.Add("Pel_ZUL_Nom", New Object() {640, 1250, 1380})
    oEntries.Add("dp_SD", New Object() {10, 10, 10})
    oEntries.Add("dp_Filterung_FK", New Object() {44, 41, 41})
    oEntries.Add("dp_Filterung_FFK", New Object() {14, 21, 21})
    oEntries.Add("dp_ZUL_Max_Optionen", New Object() {665, 513, 469})
    oEntries.Add("ke-Wert", New Object() {0.003, 0.003, 0.003})
    oEntries.Add("Pel_Steuerung", New Object() {80, 80, 80})
    oEntries.Add("BeaufschlagteFlaeche_Nom", New Object() {537, 946, 946})
    oEntries.Add("Lp_ZUL_Nom", New Object() {52, 59, 59})
    oEntries.Add("Lf_Filter_FK", New Object() {3, 1, 1})
    oEntries.Add("Lf_Filter_FFK", New Object() {1, 1, 1})
    oEntries.Add("ED_SD", New Object() {3, 3, 3})
    oEntries.Add("kp_ZUL", New Object() {0.07, 0.03, 0.03})
    oEntries.Add("Schalldruckpegel_WP", New Object() {58, 58, 61})
    oEntries.Add("Anschlussleistung", New Object() {3.6, 3.6, 3.6})
    oEntries.Add("Stromaufnahme_max", New Object() {5.9, 5.9, 5.9})
    oEntries.Add("Anschlussleistung_WP", New Object() {13.5, 13.5, 13.5})
    oEntries.Add("Stromaufnahme_max_WP", New Object() {21.6, 21.6, 21.6})
    oEntries.Add("Anlaufstrom_WP", New Object() {74, 74, 74})
    oEntries.Add("Spannung", New Object() {"3x400", "3x400", "3x400"})
    oEntries.Add("Frequenz", New Object() {50, 50, 50})
    oEntries.Add("G_Gesamt", New Object() {237, 281, 304})
    oEntries.Add("G_SD", New Object() {15, 20, 20})
    oEntries.Add("G_FK", New Object() {24, 28, 28})
    oEntries.Add("G_FFK", New Object() {9, 11, 11})
    oEntries.Add("G_WP", New Object() {240, 240, 480})
    oEntries.Add("G_Kaeltemittel", New Object() {8.4, 8.4, 16.8})
    oEntries.Add("kT", New Object() {-2.0, -1.5, -4.3})
    oEntries.Add("AT", New Object() {0.064286, 0.061429, 0.084286})
    oEntries.Add("BT", New Object() {0.6, 0.583333, 0.55})
    oEntries.Add("kx", New Object() {-8.8, -8.6, -6.8})
    oEntries.Add("Ax", New Object() {0.139605, 0.136811, 0.116884})
    oEntries.Add("Bx", New Object() {0.404057, 0.397717, 0.355983})
    oEntries.Add("Registerinhalt_Verdampfer", New Object() {4.9, 7.3, 12.7})
    oEntries.Add("Wandabstand_max", New Object() {12, 15, 15})
    oEntries.Add("Wandabstand_min", New Object() {6, 7, 7})
    oEntries.Add("Geraeteabstand_max", New Object() {23, 31, 31})
    oEntries.Add("Geraeteabstand_min", New Object() {12, 14, 14})

    dicValuesK_M = oEntries

    ' This is a new instance, not a Clear, so dicValuesK_M keeps its entries.
    oEntries = New Dictionary(Of String, Object())()

    ' Slot order follows oIndexEntriesR_SK: slot 0 is GROESSE_6 with TYP_S, slot 1 is GROESSE_9
    ' with TYP_R, and slot 2 is GROESSE_9 with TYP_S.
    oEntries.Add("Gtyp", New Object() {"TP-6SK", "TP-9RK", "TP-9SK"})
    oEntries.Add("V_Nenn", New Object() {6000, 9000, 9000})
    oEntries.Add("Ausblasdurchmesser", New Object() {0.5, 0.628, 0.628})
    oEntries.Add("V_min", New Object() {3100, 5000, 5000})
    oEntries.Add("Anzahl_WP", New Object() {1, 1, 1})
    oEntries.Add("Text_Anzahl_WP", New Object() {"", "", ""})
    oEntries.Add("Pel_Nom_ges", New Object() {0.74, 1.43, 1.45})
    oEntries.Add("Pel_ZUL_Nom", New Object() {660, 1350, 1370})
    oEntries.Add("dp_SD", New Object() {10, 10, 10})
    oEntries.Add("dp_Filterung_FK", New Object() {44, 41, 41})
    oEntries.Add("dp_Filterung_FFK", New Object() {14, 21, 21})
    oEntries.Add("dp_Elektroregister", New Object() {15, 10, 15})
    oEntries.Add("dp_ZUL_Max_Optionen", New Object() {650, 503, 498})
    oEntries.Add("ke-Wert", New Object() {0.003, 0.003, 0.003})
    oEntries.Add("Pel_Steuerung", New Object() {80, 80, 80})
    oEntries.Add("BeaufschlagteFlaeche_Nom", New Object() {537, 946, 946})
    oEntries.Add("Lp_ZUL_Nom", New Object() {52, 59, 59})
    oEntries.Add("Lf_Filter_FK", New Object() {3, 1, 1})
    oEntries.Add("Lf_Filter_FFK", New Object() {1, 0, 0})
    oEntries.Add("ED_SD", New Object() {3, 3, 3})
    oEntries.Add("kp_ZUL", New Object() {0.07, 0.03, 0.03})
    oEntries.Add("Schalldruckpegel_WP", New Object() {58, 58, 58})
    oEntries.Add("Anschlussleistung", New Object() {3.6, 3.6, 3.6})
    oEntries.Add("Stromaufnahme_max", New Object() {5.9, 5.9, 5.9})
    oEntries.Add("Anschlussleistung_Elektroregister", New Object() {14, 14, 28})
    oEntries.Add("Stromaufnahme_max_Elektroregister", New Object() {20, 20, 40})
    oEntries.Add("Anschlussleistung_WP", New Object() {13.5, 13.5, 13.5})
    oEntries.Add("Stromaufnahme_max_WP", New Object() {21.6, 21.6, 21.6})
    oEntries.Add("Anlaufstrom_WP", New Object() {74, 74, 74})
    oEntries.Add("Spannung", New Object() {"3x400", "3x400", "3x400"})
    oEntries.Add("Frequenz", New Object() {50, 50, 50})
    oEntries.Add("G_Gesamt", New Object() {286, 342, 350})
    oEntries.Add("G_SD", New Object() {15, 20, 20})
    oEntries.Add("G_FK", New Object() {24, 28, 28})
    oEntries.Add("G_FFK", New Object() {9, 11, 11})
    oEntries.Add("G_WP", New Object() {240, 240, 240})
    oEntries.Add("G_Kaeltemittel", New Object() {8.4, 8.4, 8.4})
    oEntries.Add("kT", New Object() {-2.0, -1.5, -1.5})
    oEntries.Add("AT", New Object() {0.064286, 0.061429, 0.061429})
    oEntries.Add("BT", New Object() {0.6, 0.583333, 0.583333})
    oEntries.Add("kx", New Object() {-8.8, -8.6, -8.6})
    oEntries.Add("Ax", New Object() {0.139605, 0.136811, 0.136811})
    oEntries.Add("Bx", New Object() {0.404057, 0.397717, 0.397717})
    oEntries.Add("Registerinhalt_Verdampfer", New Object() {4.9, 7.3, 7.3})
    oEntries.Add("Wandabstand_max", New Object() {12, 15, 15})
    oEntries.Add("Wandabstand_min", New Object() {6, 7, 7})
    oEntries.Add("Geraeteabstand_max", New Object() {23, 31, 31})
    oEntries.Add("Geraeteabstand_min", New Object() {12, 14, 14})

    dicValuesR_SK = oEntries

    oEntries = New Dictionary(Of String, Object())()

    ' Each array holds two values because oIndexEntriesAK has two entries; a third slot without a
    ' matching index entry could never be reached.
    oEntries.Add("Gtyp", New Object() {"TP-6AK", "TP-9AK"})
    oEntries.Add("V_Nenn", New Object() {6000, 9000})
    oEntries.Add("Ausblasdurchmesser", New Object() {0.5, 0.628})
    oEntries.Add("V_min", New Object() {3100, 5000})
    oEntries.Add("Anzahl_WP", New Object() {1, 1})
    oEntries.Add("Text_Anzahl_WP", New Object() {"", ""})
    oEntries.Add("Pel_Nom_ges", New Object() {0.78, 1.41})
    oEntries.Add("Pel_ZUL_Nom", New Object() {700, 1330})
    oEntries.Add("dp_SD", New Object() {10, 10})
    oEntries.Add("dp_Filterung_FK", New Object() {44, 41})
    oEntries.Add("dp_Filterung_FFK", New Object() {14, 21})
    oEntries.Add("dp_Register_Heizen", New Object() {26, 28})
    oEntries.Add("dp_ZUL_Max_Optionen", New Object() {639, 485})
    oEntries.Add("ke-Wert", New Object() {0.003, 0.003})
    oEntries.Add("Pel_Steuerung", New Object() {80, 80})
    oEntries.Add("BeaufschlagteFlaeche_Nom", New Object() {537, 946})
    oEntries.Add("Lp_ZUL_Nom", New Object() {52, 59})
    oEntries.Add("Lf_Filter_FK", New Object() {3, 1})
    oEntries.Add("Lf_Filter_FFK", New Object() {1, 0})
    oEntries.Add("ED_SD", New Object() {3, 3})
    oEntries.Add("kp_ZUL", New Object() {0.07, 0.03})
    oEntries.Add("Schalldruckpegel_WP", New Object() {58, 58})
    oEntries.Add("Anschlussleistung", New Object() {3.6, 3.6})
    oEntries.Add("Stromaufnahme_max", New Object() {5.9, 5.9})
    oEntries.Add("Anschlussleistung_WP", New Object() {13.5, 13.5})
    oEntries.Add("Stromaufnahme_max_WP", New Object() {21.6, 21.6})
    oEntries.Add("Anlaufstrom_WP", New Object() {74, 74})
    oEntries.Add("Spannung", New Object() {"3x400", "3x400"})
    oEntries.Add("Frequenz", New Object() {50, 50})
    oEntries.Add("G_Gesamt", New Object() {269, 333})
    oEntries.Add("G_SD", New Object() {15, 20})
    oEntries.Add("G_FK", New Object() {24, 28})
    oEntries.Add("G_FFK", New Object() {9, 11})
    oEntries.Add("Wasserinhalt_Register_Heizen", New Object() {3.1, 4.7})
    oEntries.Add("G_WP", New Object() {240, 240})
    oEntries.Add("G_Kaeltemittel", New Object() {8.4, 8.4})
    oEntries.Add("kT", New Object() {-2.0, -1.5})
    oEntries.Add("AT", New Object() {0.064286, 0.061429})
    oEntries.Add("BT", New Object() {0.6, 0.583333})
    oEntries.Add("kx", New Object() {-8.8, -8.6})
    oEntries.Add("Ax", New Object() {0.139605, 0.136811})
    oEntries.Add("Bx", New Object() {0.404057, 0.397717})
    oEntries.Add("Registerinhalt_Verdampfer", New Object() {4.9, 7.3})
    oEntries.Add("Wandabstand_max", New Object() {12, 15})
    oEntries.Add("Wandabstand_min", New Object() {6, 7})
    oEntries.Add("Geraeteabstand_max", New Object() {23, 31})
    oEntries.Add("Geraeteabstand_min", New Object() {12, 14})

    dicValuesAK = oEntries
  End Sub

  ' --- constructors ---

  Public Sub New(ByVal i_eTPType As ETPTyp, ByVal i_nGeraeteGroesse As EGeraeteGroessen, ByVal i_nRegisterTyp As ERegisterTyp, ByVal i_nELRegisterTyp As EELRegisterTyp, ByVal i_nRegisterTypKuehlen As ERegisterTypKuehlen)
    ' The four selectors go to the base constructor. The ValueK_M, ValueR_SK and ValueAK methods
    ' later match on m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp and
    ' m_eRegisterTypKuehlen, not on these parameters.
    MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp, i_nELRegisterTyp, i_nRegisterTypKuehlen)

    m_eTPType = i_eTPType
  End Sub

  ' --- properties ---
  Public ReadOnly Property TPType() As ETPTyp
    Get
      Return m_eTPType
    End Get
  End Property

  ''' <summary>
  ''' Exposes the inherited m_eFanSpeed as an Integer for IData. None of the three lookups in this
  ''' class reads it, so setting it does not change what Value returns.
  ''' </summary>
  Public Property Index2 As Integer Implements IData.Index2
    Get
      Return m_eFanSpeed
    End Get
    Set(value As Integer)
      m_eFanSpeed = value
    End Set
  End Property

  ' --- public methods ---
  Public Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
    ' The whole dispatch sits inside Try, so an unknown m_eTPType is rethrown with this message,
    ' and so is any error from the family methods. Such errors arrive nested, for example
    ' "Value('V_Nenn'), Exc:Value('V_Nenn'), Index:'-1', Exc:...". Callers get a plain Exception
    ' that carries only the original message text.
    Try
      If m_eTPType = ETPTyp.TP_K_M Then
        Return ValueK_M(i_strValue)
      ElseIf m_eTPType = ETPTyp.TP_R_SK Then
        Return ValueR_SK(i_strValue)
      ElseIf m_eTPType = ETPTyp.TP_AK Then
        Return ValueAK(i_strValue)
      Else
        Throw New Exception(String.Format("Value('{0}'), unknown TP type", i_strValue))
      End If
    Catch ex As Exception
      Throw New Exception(String.Format("Value('{0}'), Exc:{1}", i_strValue, ex.Message))
    End Try
  End Function

  Public Overloads Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
    ' CType on an Object converts through the VB runtime. Boxed Integer and Double entries such as
    ' V_Nenn or kT come back as Double. Text entries such as Gtyp, Spannung or an empty
    ' Text_Anzahl_WP cannot be converted and throw InvalidCastException, which is not wrapped
    ' here.
    Return CType(Value(i_strValue), Double)
  End Function

  Public Function ValueK_M(ByVal i_strValue As String) As Object
    Dim i As Integer

    Try
      ' i is declared outside Try so the catch can report it. A value of -1 means no entry in
      ' oIndexEntriesK_M matched, and the array access below then throws IndexOutOfRangeException.
      i = GetIndexK_M(m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp, m_eRegisterTypKuehlen)

      ' The key is resolved first, so an unknown name throws KeyNotFoundException before the index
      ' is used.
      Return dicValuesK_M(i_strValue)(i)
    Catch ex As Exception
      Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, i, ex.Message))
    End Try
  End Function

  Public Function ValueR_SK(ByVal i_strValue As String) As Object
    Dim i As Integer

    Try
      ' Uses the same two-step lookup as ValueK_M, against the R_SK index table and dictionary.
      i = GetIndexR_SK(m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp, m_eRegisterTypKuehlen)

      Return dicValuesR_SK(i_strValue)(i)
    Catch ex As Exception
      Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, i, ex.Message))
    End Try
  End Function

  Public Function ValueAK(ByVal i_strValue As String) As Object
    Dim i As Integer

    Try
      ' Only indexes 0 and 1 are valid here, since every AK array has two slots.
      i = GetIndexAK(m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp, m_eRegisterTypKuehlen)

      Return dicValuesAK(i_strValue)(i)
    Catch ex As Exception
      Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, i, ex.Message))
    End Try
  End Function

  ''' <summary>
  ''' Scans the small table linearly; the first entry whose four selectors all equal the arguments
  ''' wins. It returns that entry's stored nIndex, not its position in the array. No match yields
  ''' -1, which callers pass straight into an array index.
  ''' </summary>
  Private Shared Function GetIndexK_M(ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                                      ByVal i_eRegisterTyp As ERegisterTyp, _
                                      ByVal i_eELRegisterTyp As EELRegisterTyp, _
                                      ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen) As Integer
    ' Generic searching on table
    ' Make sure to sort the table according to resulting index
    For Each oEntry As CFDataTopVent.IndexEntry In oIndexEntriesK_M
      If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse) And (oEntry.eRegisterTyp = i_eRegisterTyp) And _
         (oEntry.eELRegisterTyp = i_eELRegisterTyp) And (oEntry.eRegisterTypKuehlen = i_eRegisterTypKuehlen) Then
        Return oEntry.nIndex
      End If
    Next

    Return -1
  End Function

  ''' <summary>
  ''' Runs the same search as GetIndexK_M over oIndexEntriesR_SK. Every entry there has eRegisterTyp
  ''' NONE, so any other register type returns -1.
  ''' </summary>
  Private Shared Function GetIndexR_SK(ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                                      ByVal i_eRegisterTyp As ERegisterTyp, _
                                      ByVal i_eELRegisterTyp As EELRegisterTyp, _
                                      ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen) As Integer
    ' Generic searching on table
    ' Make sure to sort the table according to resulting index
    For Each oEntry As CFDataTopVent.IndexEntry In oIndexEntriesR_SK
      If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse) And (oEntry.eRegisterTyp = i_eRegisterTyp) And _
         (oEntry.eELRegisterTyp = i_eELRegisterTyp) And (oEntry.eRegisterTypKuehlen = i_eRegisterTypKuehlen) Then
        Return oEntry.nIndex
      End If
    Next

    Return -1
  End Function

  ''' <summary>
  ''' Runs the same search over oIndexEntriesAK. Each entry requires TYP_A and an EELRegisterTyp of
  ''' NONE, so an AK instance built with an electric register type gets -1.
  ''' </summary>
  Private Shared Function GetIndexAK(ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                                      ByVal i_eRegisterTyp As ERegisterTyp, _
                                      ByVal i_eELRegisterTyp As EELRegisterTyp, _
                                      ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen) As Integer
    ' Generic searching on table
    ' Make sure to sort the table according to resulting index
    For Each oEntry As CFDataTopVent.IndexEntry In oIndexEntriesAK
      If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse) And (oEntry.eRegisterTyp = i_eRegisterTyp) And _
         (oEntry.eELRegisterTyp = i_eELRegisterTyp) And (oEntry.eRegisterTypKuehlen = i_eRegisterTypKuehlen) Then
        Return oEntry.nIndex
      End If
    Next

    Return -1
  End Function
End Class
