' Holds static lookup data for ventilation device types: an array of resource text entries keyed
' by device family and type string, and per-family dictionaries that map an input name to a row of
' six numbers. CFResourceTextEntries.GetEntry scans its array for the first entry whose family and
' type match. CFInputLimits.GetLimits switches on the device's family and hands off to one of four
' family classes. Two of those classes then pick a sub-table by unit type before looking up the
' input name. All tables are Shared and built once when their class is first used, and the lookups
' hand back the stored objects themselves, so callers share them.
Imports System.Diagnostics.Debug

Public Class CFResourceTextEntries

    ''' <summary>
    ''' One row of the resource text table: a family and type string that serve as the lookup key,
    ''' plus id strings. The constructors fill these id strings from one, two or four arguments.
    ''' </summary>
    Public Class CResourceTextEntry

        ''' <summary>
        ''' Together with strTyp this forms the key that GetEntry compares; the remaining fields are
        ''' what the caller reads once a match is found.
        ''' </summary>
        Public eFamily As CCommon.EFamilies
        Public strTyp As String
        Public strIdSpec As String
        ''' <summary>
        ''' The DE, AT and CH variants differ from strIdSpec only when the two- or four-argument
        ''' constructor supplies different values.
        ''' </summary>
        Public strIdSpecDE As String
        Public strIdSpecAT As String
        Public strIdSpecCH As String
        ''' <summary>
        ''' Every constructor sets both arrays to a single element holding the base id text, so
        ''' neither array is ever empty after construction.
        ''' </summary>
        Public arstrIdOptions As String()
        Public arstrIdControl As String()

        ''' <summary>
        ''' Uses the single id text for strIdSpec, all three suffixed variants and both arrays.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies,
                       ByVal i_strTyp As String,
                       ByVal i_strIdText As String)
            eFamily = i_eFamily
            strTyp = i_strTyp
            strIdSpec = i_strIdText
            strIdSpecDE = i_strIdText
            strIdSpecAT = i_strIdText
            strIdSpecCH = i_strIdText
            arstrIdOptions = {i_strIdText}
            arstrIdControl = {i_strIdText}
        End Sub

        ''' <summary>
        ''' strIdSpec gets the base text while the DE value is copied into the AT and CH fields as
        ''' well, so only two distinct ids result.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies,
                       ByVal i_strTyp As String,
                       ByVal i_strIdText As String,
                       ByVal i_strIdTextDE As String)
            eFamily = i_eFamily
            strTyp = i_strTyp
            strIdSpec = i_strIdText
            ' The DE argument also fills AT and CH below, so overriding them later requires
            ' setting those fields directly.
            strIdSpecDE = i_strIdTextDE
            strIdSpecAT = i_strIdTextDE
            strIdSpecCH = i_strIdTextDE
            arstrIdOptions = {i_strIdText}
            arstrIdControl = {i_strIdText}
        End Sub

        ''' <summary>
        ''' Each of the four id fields gets its own argument; the arrays still take only the base id
        ''' text.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies,
                       ByVal i_strTyp As String,
                       ByVal i_strIdText As String,
                       ByVal i_strIdTextDE As String,
                       ByVal i_strIdTextAT As String,
                       ByVal i_strIdTextCH As String)
            eFamily = i_eFamily
            strTyp = i_strTyp
            strIdSpec = i_strIdText
            strIdSpecDE = i_strIdTextDE
            strIdSpecAT = i_strIdTextAT
            strIdSpecCH = i_strIdTextCH
            arstrIdOptions = {i_strIdText}
            arstrIdControl = {i_strIdText}
        End Sub

    End Class

    ''' <summary>
    ''' Every row here uses the three-argument constructor, so all four id fields and both arrays
    ''' carry the same text. For example, the "RP-6-K" row gets "RP" in strIdSpec, strIdSpecDE,
    ''' strIdSpecAT and strIdSpecCH, and {"RP"} in each array. The id text in each row matches the
    ''' part of the type string before its first hyphen. Array order only matters when the same
    ''' family and type pair occurs more than once, because GetEntry returns the earliest one.
    ''' </summary>
    Private Shared m_oResourceTextEntries As CResourceTextEntry() = {
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-6-K", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-9-K", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-9-M", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-6AK", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-9AK", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-6SK", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-9RK", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RP-9SK", "RP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-6-K", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-9-K", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-9-M", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-6AK", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-9AK", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-6SK", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-9RK", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TP-9SK", "TP"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RH-6B--RX", "RH"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RH-6C--RX", "RH"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RH-9B--RX", "RH"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RH-9C--RX", "RH"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RH-9D--RX", "RH"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RC-6-C-RX", "RC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RC-9-C-RX", "RC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RC-9-D-RX", "RC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-6BC-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-6CC-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-9BC-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-9BD-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-9CC-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-9CD-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-9DC-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "RHC-9DD-RX", "RHC"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "R-6---RX", "R"),
            New CResourceTextEntry(CCommon.EFamilies.RoofVent, "R-9---RX", "R"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-6A", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-6B", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-6C", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-9A", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-9B", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-9C", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-10A", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-10B", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MH-10C", "MH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MC-6-C", "MC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MC-9-C", "MC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MC-9-D", "MC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-6AC", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-6BC", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-6CC", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-9AC", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-9BC", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-9CC", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-9AD", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-9BD", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "MHC-9CD", "MHC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-6A", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-6B", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-6C", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-9A", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-9B", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-9C", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-10A", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-10B", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TH-10C", "TH"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TC-6-C", "TC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TC-9-C", "TC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TC-9-D", "TC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-6AC", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-6BC", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-6CC", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-9AC", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-9AD", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-9BC", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-9BD", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-9CC", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "THC-9CD", "THC"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TV-2", "TV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TV-4", "TV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TV-5", "TV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TW-2", "TW"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TW-3", "TW"),
            New CResourceTextEntry(CCommon.EFamilies.TopVent, "TW-5", "TW"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "MG-6/30", "MG"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "MG-6/60", "MG"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "MG-9/60", "MG"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "DGV-6/30", "DGV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "DGV-6/60", "DGV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "DGV-9/60", "DGV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "NGV-6/30", "NGV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "NGV-6/60", "NGV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "NGV-9/60", "NGV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "GV-3/10", "GV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "GV-3/20", "GV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "GV-3/30", "GV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "GV-5/40", "GV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "GV-5/50", "GV"),
            New CResourceTextEntry(CCommon.EFamilies.TopVentGas, "GV-5/60", "GV"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-SV-AS", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-SV-AS", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-SV-AS", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-HV-AS", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-HV-AS", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-HV-AS", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-SV-AH", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-SV-AH", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-SV-AH", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-HV-AH", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-HV-AH", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-HV-AH", "PVH"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-SV-AS", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-SV-AS", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-HV-AS", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-HV-AS", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-SV-AH", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-SV-AH", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-HV-AH", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-HV-AH", "PVC"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PV-10-SV-AS", "PV"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PV-10-HV-AS", "PV"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PV-10-SV-AH", "PV"),
            New CResourceTextEntry(CCommon.EFamilies.ProcessVent, "PV-10-HV-AH", "PV")
        }

    ''' <summary>
    ''' Linear search through the shared array that returns the first entry matching both family and
    ''' type. The returned object is the table's own instance, so changing its public fields changes
    ''' what later lookups see.
    ''' </summary>
    Public Shared Function GetEntry(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String) As CResourceTextEntry
        For Each oEntry As CResourceTextEntry In m_oResourceTextEntries
            ' And, not AndAlso, evaluates String.Compare even when the family already differs.
            ' String.Compare with two arguments is case-sensitive and culture-aware, so "rp-6-k"
            ' does not match "RP-6-K". A type listed under RoofVent, such as "RP-6-K", is not
            ' found when asked for under TopVent.
            If (i_eFamily = oEntry.eFamily) And (String.Compare(i_strTyp, oEntry.strTyp) = 0) Then
                Return oEntry
            End If
        Next
        ' No match gives Nothing rather than an exception, so callers must test the result before
        ' reading fields.
        Return Nothing
    End Function

End Class
''' <summary>
''' Entry point for input limits that picks the family-specific class from the device description.
''' </summary>
Public Class CFInputLimits

    ''' <summary>
    ''' The device's Family decides which class answers. i_strInput is passed through unchanged and
    ''' becomes the dictionary key in that class.
    ''' </summary>
    Public Shared Function GetLimits(ByVal i_eDevice As CCommon.TDeviceDescription,
                                     ByVal i_strInput As String) As Double()

        Select Case i_eDevice.Family
            Case CCommon.EFamilies.RoofVent
                Return CFInputLimitsRoofVent.GetLimits(i_eDevice, i_strInput)
            Case CCommon.EFamilies.TopVentGas
                Return CFInputLimitsTopVentGas.GetLimits(i_eDevice, i_strInput)
            Case CCommon.EFamilies.TopVent
                Return CFInputLimitsTopVent.GetLimits(i_eDevice, i_strInput)
            Case CCommon.EFamilies.ProcessVent
                Return CFInputLimitsProcessVent.GetLimits(i_eDevice, i_strInput)
            ' Any other family falls out of the Select with no action and reaches the default
            ' return below.
            Case Else
        End Select

        ' New Double(6) {} declares an upper bound of 6, so the result has seven elements, all
        ' zero. The family tables' rows hold six values, so a caller cannot tell this default from
        ' a real row by a thrown exception.
        Return New Double(6) {}

    End Function

End Class

''' <summary>
''' Limits for the ProcessVent family. It has one table and does not look at the unit type.
''' </summary>
Public Class CFInputLimitsProcessVent

    ''' <summary>
    ''' Each key is an input name mapped to six numbers. The rows equal those in dicTopVent and
    ''' dicRoofVent value for value.
    ''' </summary>
    Private Shared dicProcessVent As New Generic.Dictionary(Of String, Double()) From {
        {"TAussen", {-60, 15, -12, 0, 40, 32}},
        {"RFAussen", {0, 100, 90, 0, 90, 40}},
        {"TAbluft", {0, 45, 22, 0, 45, 28}},
        {"RFInnen", {0, 70, 30, 0, 70, 50}},
        {"TRaum", {0, 40, 20, 0, 40, 26}},
        {"TVorlauf", {30, 90, 60, 5, 28, 6}},
        {"TRuecklauf", {20, 80, 40, 8, 40, 12}}
    }

    Public Shared Function GetLimits(ByVal i_eDevice As CCommon.TDeviceDescription,
                                     ByVal i_strInput As String) As Double()
        Try
            ' Dictionary.Item throws KeyNotFoundException for a name not listed and
            ' ArgumentNullException for Nothing; either case is caught below. The array returned
            ' is the one stored in the dictionary, so writing into it alters the limits for every
            ' later call.
            Return dicProcessVent.Item(i_strInput)
        Catch ex As Exception
            ' Rethrows as a plain Exception whose message carries the unit type, the input name
            ' and the original message. The original exception is not attached as InnerException,
            ' so its stack trace is lost.
            Throw New Exception(String.Format("CFInputLimitsProcessVent.GetLimits: UnitType '{0}', Input:'{1}', Exc:{2}", i_eDevice.UnitType, i_strInput, ex.Message))
        End Try
    End Function

End Class

''' <summary>
''' Limits for the TopVent family. TP units use their own table, and every other unit type uses the
''' general one.
''' </summary>
Public Class CFInputLimitsTopVent

    ''' <summary>
    ''' General TopVent table, used for every unit type other than TP.
    ''' </summary>
    Private Shared dicTopVent As New Generic.Dictionary(Of String, Double()) From {
        {"TAussen", {-60, 15, -12, 0, 40, 32}},
        {"RFAussen", {0, 100, 90, 0, 90, 40}},
        {"TAbluft", {0, 45, 22, 0, 45, 28}},
        {"RFInnen", {0, 70, 30, 0, 70, 50}},
        {"TRaum", {0, 40, 20, 0, 40, 26}},
        {"TVorlauf", {30, 90, 60, 5, 28, 6}},
        {"TRuecklauf", {20, 80, 40, 8, 40, 12}}
    }

    ''' <summary>
    ''' Differs from dicTopVent only in the TAussen row, where the first value is -20 instead of -60
    ''' and the fourth is 10 instead of 0. The other six rows are identical.
    ''' </summary>
    Private Shared dicTopVentTP As New Generic.Dictionary(Of String, Double()) From {
        {"TAussen", {-20, 15, -12, 10, 40, 32}},
        {"RFAussen", {0, 100, 90, 0, 90, 40}},
        {"TAbluft", {0, 45, 22, 0, 45, 28}},
        {"RFInnen", {0, 70, 30, 0, 70, 50}},
        {"TRaum", {0, 40, 20, 0, 40, 26}},
        {"TVorlauf", {30, 90, 60, 5, 28, 6}},
        {"TRuecklauf", {20, 80, 40, 8, 40, 12}}
    }

    Public Shared Function GetLimits(ByVal i_eDevice As CCommon.TDeviceDescription,
                                     ByVal i_strInput As String) As Double()
        Try
            ' UnitType is read as an ETopVentDeviceTypes value. Because this happens inside the
            ' Try, a failed conversion is also reported through the wrapped exception below.
            Dim eType As CCommon.ETopVentDeviceTypes = i_eDevice.UnitType
            Select Case eType
                ' Only the TP value selects the TP table; for example, a unit of any other type
                ' asking for "TAussen" gets the row starting at -60.
                Case CCommon.ETopVentDeviceTypes.TP
                    Return dicTopVentTP.Item(i_strInput)
                Case Else
                    Return dicTopVent.Item(i_strInput)
            End Select
        Catch ex As Exception
            ' Same wrapping as the other family classes, with the class name in the message prefix
            ' so the source is visible in logs.
            Throw New Exception(String.Format("CFInputLimitsTopVent.GetLimits: UnitType '{0}', Input:'{1}', Exc:{2}", i_eDevice.UnitType, i_strInput, ex.Message))
        End Try
    End Function

End Class

''' <summary>
''' Limits for the TopVentGas family from one table, regardless of unit type.
''' </summary>
Public Class CFInputLimitsTopVentGas

    ''' <summary>
    ''' Matches the general TopVent and RoofVent tables except for two second values: TVorlauf has
    ''' 120 instead of 90 and TRuecklauf has 100 instead of 80.
    ''' </summary>
    Private Shared dicTopVentGas As New Generic.Dictionary(Of String, Double()) From {
        {"TAussen", {-60, 15, -12, 0, 40, 32}},
        {"RFAussen", {0, 100, 90, 0, 90, 40}},
        {"TAbluft", {0, 45, 22, 0, 45, 28}},
        {"RFInnen", {0, 70, 30, 0, 70, 50}},
        {"TRaum", {0, 40, 20, 0, 40, 26}},
        {"TVorlauf", {30, 120, 60, 5, 28, 6}},
        {"TRuecklauf", {20, 100, 40, 8, 40, 12}}
    }

    Public Shared Function GetLimits(ByVal i_eDevice As CCommon.TDeviceDescription,
                                     ByVal i_strInput As String) As Double()

        Try
            ' A missing or Nothing key throws inside the Try and is rewrapped below.
            Return dicTopVentGas.Item(i_strInput)
        Catch ex As Exception
            Throw New Exception(String.Format("CFInputLimitsTopVentGas.GetLimits: UnitType '{0}', Input:'{1}', Exc:{2}", i_eDevice.UnitType, i_strInput, ex.Message))
        End Try
    End Function

End Class

''' <summary>
''' Limits for the RoofVent family. RP units use their own table, and every other unit type uses the
''' general one.
''' </summary>
Public Class CFInputLimitsRoofVent

    Private Shared dicRoofVent As New Generic.Dictionary(Of String, Double()) From {
        {"TAussen", {-60, 15, -12, 0, 40, 32}},
        {"RFAussen", {0, 100, 90, 0, 90, 40}},
        {"TAbluft", {0, 45, 22, 0, 45, 28}},
        {"RFInnen", {0, 70, 30, 0, 70, 50}},
        {"TRaum", {0, 40, 20, 0, 40, 26}},
        {"TVorlauf", {30, 90, 60, 5, 28, 6}},
        {"TRuecklauf", {20, 80, 40, 8, 40, 12}}
    }

    ''' <summary>
    ''' Same values as dicTopVentTP: only the TAussen row differs from dicRoofVent, with -20 and 10
    ''' in the first and fourth positions.
    ''' </summary>
    Private Shared dicRoofVentRP As New Generic.Dictionary(Of String, Double()) From {
        {"TAussen", {-20, 15, -12, 10, 40, 32}},
        {"RFAussen", {0, 100, 90, 0, 90, 40}},
        {"TAbluft", {0, 45, 22, 0, 45, 28}},
        {"RFInnen", {0, 70, 30, 0, 70, 50}},
        {"TRaum", {0, 40, 20, 0, 40, 26}},
        {"TVorlauf", {30, 90, 60, 5, 28, 6}},
        {"TRuecklauf", {20, 80, 40, 8, 40, 12}}
    }

    Public Shared Function GetLimits(ByVal i_eDevice As CCommon.TDeviceDescription,
                                     ByVal i_strInput As String) As Double()
        Try
            ' UnitType is read here as an ERoofVentDeviceTypes value. A conversion failure is
            ' caught by the surrounding Try.
            Dim eType As CCommon.ERoofVentDeviceTypes = i_eDevice.UnitType
            Select Case eType
                Case CCommon.ERoofVentDeviceTypes.RP
                    Return dicRoofVentRP.Item(i_strInput)
                Case Else
                    Return dicRoofVent.Item(i_strInput)
            End Select
        Catch ex As Exception
            ' Wraps a lookup or conversion failure with the unit type and input name, as the other
            ' family classes do.
            Throw New Exception(String.Format("CFInputLimitsRoofVent.GetLimits: UnitType '{0}', Input:'{1}', Exc:{2}", i_eDevice.UnitType, i_strInput, ex.Message))
        End Try
    End Function

End Class
