' Supplies fixed technical data for one device type, looked up by key. A shared table holds one
' value per column for each key. Each instance picks its column from two things: the device size,
' given to the constructor, and the fan speed, set through Index2. Value maps this pair to a
' column with GetIndex, which searches the shared IndexEntry list, and then reads that column from
' the row for the key. ValueDbl passes the result on as a Double.
Option Strict On
Option Explicit On
Option Infer Off

Public Class CFDataAdiaVent
    Implements IData

#Region "Enumeratoren"

    Public Enum EGeraeteGroessen
        GROESSE_6
    End Enum

#End Region

#Region "Statische Elemente"

    ''' <summary>
    ''' Each row holds one entry per column. The column number comes from IndexEntry.nIndex, so for
    ''' GROESSE_6 column 0 belongs to Speed1 and column 1 to Speed2. A row with fewer entries than
    ''' the highest index fails in Value.
    ''' </summary>
    Public Shared dicValues As Dictionary(Of String, Object()) = New Dictionary(Of String, Object()) From
                    {{"Gtyp", New Object() {"ADV-6", "ADV-6"}}, _
                     {"Vnenn", New Object() {6080, 6080}}, _
                     {"Gabstandmin", New Object() {4.0, 4.0}}, _
                     {"Wabstandmin", New Object() {1.0, 1.0}}, _
                     {"Qelektrisch", New Object() {2.35, 2.35}}, _
                     {"Strom", New Object() {4.45, 4.45}}, _
                     {"Wasserverbrauch", New Object() {30.0, 30.0}}, _
                     {"Schall", New Object() {58.0, 58.0}}, _
                     {"Bauhoehemin", New Object() {3.0, 3.0}}, _
                     {"Gewicht", New Object() {520.0, 520.0}}, _
                     {"Spannung", New Object() {"3x400", "3x400"}}, _
                     {"Spannungsfrequenz", New Object() {50, 50}}, _
                     {"SteigungAK", New Object() {0.004962496, 0.004962496}}, _
                     {"DruckAK", New Object() {15.08598784, 15.08598784}}, _
                     {"FormelgliedVK1", New Object() {-1.74E-05, -1.74E-05}}, _
                     {"FormelgliedVK2", New Object() {-0.009, -0.009}}, _
                     {"FormelgliedVK3", New Object() {662.0, 662.0}}}

    ''' <summary>
    ''' Maps each combination of size and fan speed to a column of dicValues. GetIndex returns the
    ''' first match, so if a combination appears twice, only its first entry is ever used.
    ''' </summary>
    Private Shared oIndexEntries() As IndexEntry = New IndexEntry() {
        New IndexEntry(0, EGeraeteGroessen.GROESSE_6, CCommon.EFanSpeed.Speed1),
        New IndexEntry(1, EGeraeteGroessen.GROESSE_6, CCommon.EFanSpeed.Speed2)
        }

#End Region

#Region "Felder"

    Protected m_eGeraeteGroesse As EGeraeteGroessen
    ''' <summary>
    ''' A new instance starts at Speed1, so it reads column 0 until Index2 is set.
    ''' </summary>
    Protected m_eFanSpeed As CCommon.EFanSpeed = CCommon.EFanSpeed.Speed1

#End Region

#Region "Konstruktor / Destruktor"

    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen)
        m_eGeraeteGroesse = i_nGeraeteGroesse
    End Sub

#End Region

#Region "Properties"

    Public Property Index2 As Integer Implements IData.Index2
        Get
            Return CInt(m_eFanSpeed)
        End Get
        Set(value As Integer)
            ' Any integer is accepted here. One that matches no IndexEntry makes GetIndex return
            ' -1, and every later Value call then throws.
            m_eFanSpeed = CType(value, CCommon.EFanSpeed)
        End Set
    End Property


#End Region

#Region "Statische Funktionen"

    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer

        Try
            ' Example: GROESSE_6 with Speed2 gives index 1, so Value("Vnenn") returns 6080 from
            ' the second entry of that row.
            nIndex = GetIndex(m_eGeraeteGroesse, m_eFanSpeed)
            Return dicValues(i_strValue)(nIndex)

        Catch ex As Exception
            ' An unknown key or an index of -1 ends up here. The new exception carries the key,
            ' the index and the original message, but it does not keep the original exception as
            ' its inner exception.
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))

        End Try

    End Function

    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        ' Numeric entries, whether Integer or Double, convert to Double. Text entries, such as
        ' those for Gtyp or Spannung, make the conversion throw.
        Return CType(Me.Value(i_strValue), Double)
    End Function

    Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As EGeraeteGroessen, ByVal i_eFanSpeed As CCommon.EFanSpeed) As Integer
        ' -1 is returned when no entry matches both the size and the fan speed.
        Dim nIndex As Integer = -1

        For Each ie As IndexEntry In oIndexEntries
            If ie.eGeraeteGroesse = i_eGeraeteGroesse And ie.eFanSpeed = i_eFanSpeed Then
                Return ie.nIndex
            End If
        Next

        Return nIndex
    End Function

#End Region

    Protected Structure IndexEntry
        Dim nIndex As Integer
        Dim eGeraeteGroesse As EGeraeteGroessen
        Dim eFanSpeed As CCommon.EFanSpeed

        Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteGroesse As EGeraeteGroessen, ByVal i_eFanSpeed As CCommon.EFanSpeed)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eFanSpeed = i_eFanSpeed
        End Sub

    End Structure

End Class
