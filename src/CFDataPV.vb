' Serves fixed data for the two PV sizes from the shared dicValues table, where each key maps to
' an array with one entry per size. Value maps the stored size to an array position through
' oIndexEntries and returns the entry at that position; ValueDbl converts that entry to Double.
Option Strict On
Option Explicit On
Public Class CFDataPV
    Inherits CFDataProcessVent
    Implements IData

    ''' <summary>
    ''' GROESSE_SV reads position 0 and GROESSE_HV reads position 1 of each dicValues array.
    ''' </summary>
    Private Shared oIndexEntries() As IndexEntry = New IndexEntry() {
     New IndexEntry(0, EGeraeteGroessen.GROESSE_SV),
     New IndexEntry(1, EGeraeteGroessen.GROESSE_HV)
    }


    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen)

        MyBase.New(i_nGeraeteGroesse)

    End Sub


    ''' <summary>
    ''' Searches linearly; a size not listed returns -1, which makes the array access in Value fail.
    ''' </summary>
    Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As EGeraeteGroessen) As Integer

        For Each oIE As IndexEntry In oIndexEntries
            If oIE.eGeraeteGroesse = i_eGeraeteGroesse Then
                Return oIE.nIndex
            End If
        Next

        Return -1
    End Function

    Public Property Index2() As Integer Implements IData.Index2
        Get
            Return -1
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property


    Public Shared dicValues As New Dictionary(Of String, Object()) From {
{"Gtyp_AS",{"PV-10-SV-AS","PV-10-HV-AS"}}, 
{"Gtyp_AH",{"PV-10-SV-AH","PV-10-HV-AH"}}, 
{"V_Nenn",{10000,12000}}, 
{"V_min",{10000,12000}}, 
{"RWZ_Nom",{0.61,0.61}}, 
{"Pel_Nom_ges",{1.92,3.28}}, 
{"Pel_ZUL_Nom",{1870,3230}}, 
{"dp_ZUL_Max_Optionen",{570,810}}, 
{"ke",{4.1,4.9}}, 
{"Pel_reg",{50,50}}, 
{"Lp_AUL_Nom",{71,78}}, 
{"ED_SD_AUL",{0,0}}, 
{"Lp_ZUL_Nom",{66,74}}, 
{"ED_SD_ZUL",{0,0}}, 
{"Lp_ZUL_Option_Nom",{75,81}}, 
{"ED_SD_Option_ZUL",{0,0}}, 
{"kp_ZUL",{0.015,0.0167}}, 
{"Anschlussleistung",{4.8,8.2}}, 
{"Stromaufnahme_max",{7.8,13}}, 
{"Spannung",{"3x400","3x400"}}, 
{"Frequenz",{50,50}}, 
{"G_Gesamt",{1657,1657}}, 
{"Wasserinhalt_Register",{}}
}


    Public Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value

        Dim nIndex As Integer
        Try
            nIndex = GetIndex(m_eGeraeteGroesse)
            Return dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            ' An unknown key, a -1 index or the empty Wasserinhalt_Register array is rethrown as a
            ' plain Exception whose message names the key, the index and the original message.
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function


    Public Function ValueDbl(i_strValue As String) As Double Implements IData.ValueDbl
        ' CDbl fails on text entries such as Spannung; that error is not wrapped, because it
        ' occurs outside the Try in Value.
        Return CDbl(Value(i_strValue))
    End Function

End Class
