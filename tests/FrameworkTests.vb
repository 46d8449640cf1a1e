''' <summary>
''' The calculation steps of the framework, through the data tables as the calculators use them.
''' </summary>
Public Class FrameworkTests

    ''' <summary>Gives the protected Add/AddHinweis of the base to the tests, as a step would use them.</summary>
    Private Class CStep
        Inherits CFCalculateResults
        Public Sub New(ByVal i_dicResults As CDictObject)
            MyBase.New(i_dicResults, Nothing)
        End Sub
        Public Sub Run()
            AddHinweis("")
            Add("Gtyp", "X")
            AddDelimiter("Berechnung")
            AddHinweis("HinweisVolumenstromMin", "3100")
            AddHinweis("HinweisRWZ")
            AddHinweis("HinweisVolumenstromMin", "3100")
        End Sub
    End Class

    Private Shared Function DataTH() As CFDataTH
        Dim oData As New CFDataTH(CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.ERegisterTyp.TYP_A)
        oData.Index2 = CCommon.EFanSpeed.Speed2
        Return oData
    End Function

    <Fact>
    Public Sub Hints_GatherOnceInOneListAtTheirPlace_AndReadWithoutValues()
        Dim dicResults As New CDictObject
        Dim oStep As New CStep(dicResults)
        oStep.Run()

        Assert.Equal("Hinweis", dicResults.Keys.First())
        Dim lstHinweise = CType(dicResults.Value("Hinweis"), List(Of CFCalculateResults.CHinweis))
        Assert.Equal({"HinweisVolumenstromMin", "HinweisRWZ"}, lstHinweise.Select(Function(h) h.HinweisId).ToArray())
        Assert.NotEmpty(lstHinweise(0).Hinweis)
        ' The grid re-reads a hint from its id alone; a text with placeholders must not throw.
        Dim oHinweis As New CFCalculateResults.CHinweis() With {.HinweisId = "HinweisVolumenstromMin"}
        Assert.NotEmpty(oHinweis.Hinweis)
        Assert.Equal(3, dicResults.Count)
    End Sub

    <Fact>
    Public Sub Weight_AddsOnlyTheChosenOptions()
        Dim dicResults As New CDictObject
        Dim oGewicht As New CFGewichtBase(dicResults, DataTH())

        oGewicht.Calculate("G")
        Assert.Equal(104.0, dicResults.ValueDbl("G"))
        oGewicht.Calculate(CCommon.EFilter.Filter, True, "G")
        Assert.Equal(104.0 + 20 + 13, dicResults.ValueDbl("G"))
        oGewicht.Calculate(CCommon.EFilter.FlatFilter, False, "G")
        Assert.Equal(104.0 + 10, dicResults.ValueDbl("G"))

        ' MH holds no filter or silencer weights: without options none is read.
        Dim oDataMH As New CFDataMH(CFDataTopVent.EGeraeteGroessen.GROESSE_6, CFDataTopVent.ERegisterTyp.TYP_A)
        oDataMH.Index2 = CCommon.EFanSpeed.Speed2
        Dim oGewichtMH As New CFGewichtBase(dicResults, oDataMH)
        oGewichtMH.Calculate(CCommon.EFilter.None, False, "G")
        Assert.Equal(oDataMH.ValueDbl("G_Gesamt"), dicResults.ValueDbl("G"))
    End Sub

    <Fact>
    Public Sub AreaReached_GrowsWithTheSquareOfTheAirflow()
        Dim dicResults As New CDictObject
        Dim oFlaeche As New CFBeaufschlagteFlaecheBase(dicResults, DataTH())
        oFlaeche.Calculate(3000, "A")
        Assert.Equal(537.0 / 4, dicResults.ValueDbl("A"), 6)
        Assert.False(dicResults.ContainsKey("BeaufschlagteFlaeche_Nom"))
    End Sub

    <Fact>
    Public Sub HeatRecovery_ChangesOnlyWhereAirIsCooledBelowItsDewPoint()
        Dim oPWT As New CFPWTBase(New CDictObject, DataTH())
        ' Dry extract air: no change against the reference.
        Assert.Equal(0.0, oPWT.Get_dRWZ_Winterfall(-10, 20, 10), 6)
        ' Humid extract air condenses in winter: the ratio rises, but stays below 1.
        Dim dblWinter As Double = oPWT.Get_dRWZ_Winterfall(-10, 22, 50)
        Assert.InRange(dblWinter, 0.005, 0.25)
        ' Humid outdoor air condenses in summer: the sensible ratio drops.
        Assert.True(oPWT.Get_dRWZ_Sommerfall(32, 20, 90) < 0)
        Assert.Equal(0.0, oPWT.Get_dRWZ_Sommerfall(32, 26, 40), 6)
    End Sub

    <Fact>
    Public Sub WetBulbTemperature_MatchesThePsychrometricChart()
        Assert.InRange(CFFeuchtkugeltemperatur.Calculate(50, 20), 13.4, 14.2)
        Assert.Equal(25.0, CFFeuchtkugeltemperatur.Calculate(100, 25), 1)
    End Sub

End Class
