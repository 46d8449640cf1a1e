''' <summary>
''' Holds shared coefficient tables for the TopVent heating and cooling registers, and works out
''' which table position applies to a given device. Each table maps a coefficient key to a
''' 14-element Double array. The IndexEntry arrays tie each position to a device size, nominal
''' volume flow and register type. GetIndexHeating and GetIndexCooling first reduce a volume flow to
''' one of four nominal steps through GetVNennIndex, then search the matching entry list for the
''' position. The subclasses for heating and cooling pass that position to the tables. Positions
''' that hold NaN have no coefficient for that combination.
''' </summary>
Public Class CFRegisterBaseTopVent

  Inherits CFRegisterBase

  ''' <summary>
  ''' NaN marks a position with no value; it carries through any arithmetic and compares unequal to
  ''' everything, itself included, so a result built on it stays NaN. NIM holds the same value.
  ''' </summary>
  Public Const NOC As Double = Double.NaN
  Public Const NIM As Double = Double.NaN


  ''' <summary>
  ''' Each array has 14 entries, and the position within the array is the nIndex of an IndexEntry.
  ''' Subclasses read a value with Value(key, position).
  ''' </summary>
  Public Shared dicHeizen As CDictDblArray
  Public Shared dicKuehlen As CDictDblArray
  Public Shared dicKondensatMenge As CDictDblArray


  ''' <summary>
  ''' The shared constructor runs once, before any shared member of the class is first used, so the
  ''' tables are filled before the first lookup.
  ''' </summary>
  Shared Sub New()

    ' Dictionary(Key, Index) to get the Heating Values.
    ' ------------------------------------------------------------
    dicHeizen = New CDictDblArray()
    ' Heating values exist only at positions 3–5 and 10–13, so GROESSE_6 with VNENN_4500 and
    ' GROESSE_9 with VNENN_7000 (positions 0–2 and 6–9) give NaN for every heating key.
    dicHeizen.Add("kTH", New Double() {NOC, NOC, NOC, 0.685, 0.55, 0.295, _
                                           NOC, NOC, NOC, NOC, 0.645, 0.545, 0.27, 0.145})

    dicHeizen.Add("kFH", New Double() {NOC, NOC, NOC, 0.0, 0.0, -0.0025, _
                                           NOC, NOC, NOC, NOC, -0.0025, 0.0, -0.0025, 0.0})

    dicHeizen.Add("kVH", New Double() {NOC, NOC, NOC, 0.3475, 0.4975, 0.7675, _
                                           NOC, NOC, NOC, NOC, 0.3925, 0.505, 0.7925, 0.9125})

    dicHeizen.Add("kSH", New Double() {NOC, NOC, NOC, -0.246666667, -0.353333333, -0.453333333, _
                                           NOC, NOC, NOC, NOC, -0.286666667, -0.36, -0.466666667, -0.453333333333333})

    dicHeizen.Add("mediumH", New Double() {NOC, NOC, NOC, 0.0, 0.0, 0.0, _
                                           NOC, NOC, NOC, NOC, 0.0, 0.0, 0.0, 0.0})

    dicHeizen.Add("kH", New Double() {NOC, NOC, NOC, -0.95, -1.35, -2.0, _
                                           NOC, NOC, NOC, NOC, -0.95, -1.5, -2.01, -2.1})

    dicHeizen.Add("kPH", New Double() {NOC, NOC, NOC, 0.0000037, 0.0000032, 0.0000017, _
                                           NOC, NOC, NOC, NOC, 0.0000014, 0.0000013, 0.0000007, 0.0000004})


    ' Dictionary(Key, Index) to get the Cooling Values.
    ' ------------------------------------------------------------
    dicKuehlen = New CDictDblArray()
    ' The cooling arrays use the same 14-position layout as the heating arrays, but only positions
    ' 5, 12 and 13 hold numbers.
    dicKuehlen.Add("kTK", New Double() {NOC, NOC, NOC, NOC, NOC, 0.408333333, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.383333333, 0.225})

    dicKuehlen.Add("kFK", New Double() {NOC, NOC, NOC, NOC, NOC, 0.055, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.055, 0.046666667})

    dicKuehlen.Add("kVK", New Double() {NOC, NOC, NOC, NOC, NOC, 0.608333333, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.633333333, 0.8})

    dicKuehlen.Add("kSK", New Double() {NOC, NOC, NOC, NOC, NOC, 0.5, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.533333333, 0.583333333})

    dicKuehlen.Add("mediumK", New Double() {NOC, NOC, NOC, NOC, NOC, 0.0, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.0, 0.0})

    dicKuehlen.Add("kK", New Double() {NOC, NOC, NOC, NOC, NOC, -5.0, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, -5.0, -4.0})

    dicKuehlen.Add("kPK", New Double() {NOC, NOC, NOC, NOC, NOC, 0.0000018, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.00000075, 0.00000045})


    ' Dictionaries to get the Cooling Condensat Values.
    ' ------------------------------------------------------------
    dicKondensatMenge = New CDictDblArray()
    ' Condensate coefficients use the same positions as the cooling table, with numbers only at
    ' positions 5, 12 and 13.
    dicKondensatMenge.Add("kTKm", New Double() {NOC, NOC, NOC, NOC, NOC, 4.091666667, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 6.366666667, 7.708333333})

    dicKondensatMenge.Add("kFKm", New Double() {NOC, NOC, NOC, NOC, NOC, 1.21, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 1.883333333, 2.268333333})

    dicKondensatMenge.Add("kVKm", New Double() {NOC, NOC, NOC, NOC, NOC, -2.791666667, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, -9.341666667, -4.95})

    dicKondensatMenge.Add("kSKm", New Double() {NOC, NOC, NOC, NOC, NOC, -2.333333333, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, -3.616666667, -3.583333333})

    dicKondensatMenge.Add("mediumKm", New Double() {NOC, NOC, NOC, NOC, NOC, 0.0, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 0.0, 0.0})

    dicKondensatMenge.Add("kKm", New Double() {NOC, NOC, NOC, NOC, NOC, -129.0, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, -168.0, -242.0})

    ' MaxKondensatMenge is a per-position value stored alongside the coefficients; for example,
    ' position 5 holds 90 and positions 12 and 13 hold 150.
    dicKondensatMenge.Add("MaxKondensatMenge", New Double() {NOC, NOC, NOC, NOC, NOC, 90.0, _
                                           NOC, NOC, NOC, NOC, NOC, NOC, 150.0, 150.0})
  End Sub

  ''' <summary>
  ''' The first argument of each entry is the array position it selects. Positions 0–13 run through
  ''' every size, nominal flow and type combination in order. A lookup returns the first entry that
  ''' matches, so a duplicate combination added later would never be reached.
  ''' </summary>
  Public Shared oIndexEntriesHeating As IndexEntry() = { _
                     New IndexEntry(0, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_4500, CFDataTopVent.ERegisterTyp.TYP_A), _
                     New IndexEntry(1, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_4500, CFDataTopVent.ERegisterTyp.TYP_B), _
                     New IndexEntry(2, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_4500, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(3, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_6000, CFDataTopVent.ERegisterTyp.TYP_A), _
                     New IndexEntry(4, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_6000, CFDataTopVent.ERegisterTyp.TYP_B), _
                     New IndexEntry(5, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_6000, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(6, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_7000, CFDataTopVent.ERegisterTyp.TYP_A), _
                     New IndexEntry(7, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_7000, CFDataTopVent.ERegisterTyp.TYP_B), _
                     New IndexEntry(8, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_7000, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(9, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_7000, CFDataTopVent.ERegisterTyp.TYP_D), _
                     New IndexEntry(10, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_9000, CFDataTopVent.ERegisterTyp.TYP_A), _
                     New IndexEntry(11, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_9000, CFDataTopVent.ERegisterTyp.TYP_B), _
                     New IndexEntry(12, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_9000, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(13, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_9000, CFDataTopVent.ERegisterTyp.TYP_D)}

  ''' <summary>
  ''' This list holds only TYP_C and TYP_D entries, and it reuses the heating positions rather than
  ''' renumbering them. Positions 2, 8 and 9 are found here, but the cooling arrays hold NaN at
  ''' those positions.
  ''' </summary>
  Public Shared oIndexEntriesCooling As IndexEntry() = { _
                     New IndexEntry(2, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_4500, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(5, CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.EVNenn.VNENN_6000, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(8, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_7000, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(9, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_7000, CFDataTopVent.ERegisterTyp.TYP_D), _
                     New IndexEntry(12, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_9000, CFDataTopVent.ERegisterTyp.TYP_C), _
                     New IndexEntry(13, CFDataTopVent.EGeraeteGroessen.GROESSE_9, CFDataTopVent.EVNenn.VNENN_9000, CFDataTopVent.ERegisterTyp.TYP_D)}

  ''' <summary>
  ''' An IndexEntry is a value type, so iterating over the lists copies each entry; changing a loop
  ''' variable does not change the stored list.
  ''' </summary>
  Public Structure IndexEntry
    Public nIndex As Integer
    Public eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen
    Public eVNenn As CFDataTopVent.EVNenn
    Public eRegisterTyp As CFDataTopVent.ERegisterTyp

    Public Sub New(ByVal i_nIndex As Integer, _
                   ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                   ByVal i_eVNenn As CFDataTopVent.EVNenn, _
                   ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp)
      nIndex = i_nIndex
      eGeraeteGroesse = i_eGeraeteGroesse
      eVNenn = i_eVNenn
      eRegisterTyp = i_eRegisterTyp
    End Sub
  End Structure


  Public Sub New(ByVal i_dicResults As CDictObject, _
                  ByVal i_oData As IData)

    MyBase.New(i_dicResults, i_oData)

  End Sub

  ''' <summary>
  ''' Rounds the flow to a whole number and matches it against the four nominal steps. Any other
  ''' value, and NaN, falls back to VNENN_4500. Examples: 5999.6 rounds to 6000 and gives
  ''' VNENN_6000; 5000 gives VNENN_4500.
  ''' </summary>
  Public Shared Function GetVNennIndex(ByVal i_dblVNenn As Double) As CFDataTopVent.EVNenn
    Dim eVNennIndex As CFDataTopVent.EVNenn = CFDataTopVent.EVNenn.VNENN_4500

    ' Math.Round without a mode rounds a value ending in .5 to the even neighbour, so 4500.5
    ' becomes 4500 and still matches.
    If Math.Round(i_dblVNenn, 0) = 4500 Then
      eVNennIndex = CFDataTopVent.EVNenn.VNENN_4500

    ElseIf Math.Round(i_dblVNenn, 0) = 6000 Then
      eVNennIndex = CFDataTopVent.EVNenn.VNENN_6000

    ElseIf Math.Round(i_dblVNenn, 0) = 7000 Then
      eVNennIndex = CFDataTopVent.EVNenn.VNENN_7000

    ElseIf Math.Round(i_dblVNenn, 0) = 9000 Then
      eVNennIndex = CFDataTopVent.EVNenn.VNENN_9000

    Else
    End If

    Return eVNennIndex
  End Function


  ''' <summary>
  ''' Searches the heating list and returns the position of the first full match, or -1 when there
  ''' is none. For example, GROESSE_9, 9000 and TYP_B give 11. GROESSE_9 with a flow of 5000 falls
  ''' back to VNENN_4500, which has no GROESSE_9 entry, so the result is -1.
  ''' </summary>
  Public Shared Function GetIndexHeating(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_dblVNenn As Double, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp) As Integer
    Dim eVNennIndex As CFDataTopVent.EVNenn = GetVNennIndex(i_dblVNenn)

    For Each oEntry As IndexEntry In oIndexEntriesHeating
      ' The three conditions are joined with And, so all of them are evaluated; with enum
      ' comparisons this makes no difference to the result.
      If oEntry.eGeraeteGroesse = i_eGeraeteGroesse And oEntry.eVNenn = eVNennIndex And oEntry.eRegisterTyp = i_eRegisterTyp Then
        Return oEntry.nIndex
      End If
    Next

    ' -1 is passed on unchanged to the subclasses, which use it directly as the array position.
    Return -1
  End Function


  ''' <summary>
  ''' Works like GetIndexHeating but searches only the cooling list. For example, GROESSE_6, 6000
  ''' and TYP_C give 5, while the same device with TYP_A gives -1 because it has no cooling entry.
  ''' </summary>
  Public Shared Function GetIndexCooling(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_dblVNenn As Double, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp) As Integer
    Dim eVNennIndex As CFDataTopVent.EVNenn = GetVNennIndex(i_dblVNenn)

    For Each oEntry As IndexEntry In oIndexEntriesCooling
      If oEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
         oEntry.eVNenn = eVNennIndex And _
         oEntry.eRegisterTyp = i_eRegisterTyp Then

        Return oEntry.nIndex
      End If
    Next

    Return -1
  End Function

End Class ' Milazo.RenteRa.CFRegisterBaseTopVent
