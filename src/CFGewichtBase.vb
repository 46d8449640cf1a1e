Option Explicit On
Option Strict On

''' <summary>
''' Weight of the unit: the base weight G_Gesamt plus the chosen options. An option's weight is read
''' only when the option is chosen, so a table without that option needs no key for it.
''' </summary>
Public Class CFGewichtBase
    Inherits CFCalculateResults

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

    ''' <summary>Units without options.</summary>
    Public Sub Calculate(ByVal i_strGewicht As String)
        Add(i_strGewicht, DataAsDbl("G_Gesamt"))
    End Sub

    ''' <summary>RoofVent: outer and inner silencer.</summary>
    Public Sub Calculate(ByVal SchalldaempferAussen As Boolean, ByVal SchalldaempferInnen As Boolean, ByVal i_strGewicht As String)
        Dim dblGewicht As Double = DataAsDbl("G_Gesamt")

        If SchalldaempferAussen Then
            dblGewicht += DataAsDbl("G_SD_aussen")
        End If
        If SchalldaempferInnen Then
            dblGewicht += DataAsDbl("G_SD_innen")
        End If

        Add(i_strGewicht, dblGewicht)
    End Sub

    ''' <summary>TopVent: filter box (bag or flat filter) and silencer.</summary>
    Public Sub Calculate(ByVal Filter As CCommon.EFilter, ByVal Schalldaempfer As Boolean, ByVal i_strGewicht As String)
        Dim dblGewicht As Double = DataAsDbl("G_Gesamt")

        Select Case Filter
            Case CCommon.EFilter.Filter
                dblGewicht += DataAsDbl("G_FK")
            Case CCommon.EFilter.FlatFilter
                dblGewicht += DataAsDbl("G_FFK")
        End Select
        If Schalldaempfer Then
            dblGewicht += DataAsDbl("G_SD")
        End If

        Add(i_strGewicht, dblGewicht)
    End Sub

End Class
