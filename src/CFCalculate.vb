' Runs a device calculation by picking a fixed set of calculator objects from the device family
' and unit type in the shared CFInput, then gathers what each calculator produced into numbered
' TResult entries. Calculate runs the calculators, and GetResults reads back the Results each
' calculator kept, so both must be called on the same instance, in that order and with unchanged
' input. Tables are flat lists, or two-dimensional grids whose rows stand for a "Drehzahl" pass or
' a register option and whose columns line up by position. During the multi-speed passes, the
' helpers temporarily rewrite "Drehzahl" in the input and then set it back.
#Region " Imports "

Imports System
Imports System.Collections.Generic

#End Region ' Imports

''' <summary>
''' Holds calculator instances for its whole lifetime, because the results are read back from those
''' same objects after Calculate has run.
''' </summary>
Public Class CFCalculate

#Region " ADD constants "

    Public Const IDX_ADD_NONE As Integer = 0
    Public Const IDX_ADD_WATER As Integer = 1
    Public Const IDX_ADD_ELECTRIC As Integer = 2

#End Region ' ADD constants

#Region "Members"

    ''' <summary>
    ''' Flat tables like this one are run in order, and results are numbered from 1 in the same
    ''' order, so reordering entries renumbers the output.
    ''' </summary>
    Private m_aroR As ICalculate() = New ICalculate() {
        New CFCalculateR6RX(),
        New CFCalculateR9RX()}

    Private m_aroRH As ICalculate() = New ICalculate() {
        New CFCalculateRH6BRX(),
        New CFCalculateRH6CRX(),
        New CFCalculateRH9BRX(),
        New CFCalculateRH9CRX(),
        New CFCalculateRH9DRX()}

    Private m_aroRC As ICalculate() = New ICalculate() {
        New CFCalculateRC6CRX(),
        New CFCalculateRC9CRX(),
        New CFCalculateRC9DRX()}

    Private m_aroRHC As ICalculate() = New ICalculate() {
        New CFCalculateRHC6BCRX(),
        New CFCalculateRHC6CCRX(),
        New CFCalculateRHC9BCRX(),
        New CFCalculateRHC9BDRX(),
        New CFCalculateRHC9CCRX(),
        New CFCalculateRHC9CDRX(),
        New CFCalculateRHC9DCRX(),
        New CFCalculateRHC9DDRX()}

    ''' <summary>
    ''' Rows are chosen by the register flags: row 0 when neither flag is set, row 1 for
    ''' "ZusRegister", row 2 for "ZusRegisterEL". The Nothing at row 1, column 2 marks a column with
    ''' no entry for that row, and both RP helpers skip it.
    ''' </summary>
    Private m_aroRP As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateRP6K(), New CFCalculateRP9K(), New CFCalculateRP9M()},
        {New CFCalculateRP6AK(), New CFCalculateRP9AK(), Nothing},
        {New CFCalculateRP6SK(), New CFCalculateRP9RK(), New CFCalculateRP9SK()}}

    ''' <summary>
    ''' Row 0 serves a single-speed run and the Speed1 pass, and row 1 serves the Speed2 pass. Each
    ''' row has its own instances, so the Speed2 pass cannot overwrite results kept by the Speed1
    ''' pass.
    ''' </summary>
    Private m_aroDGV As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateDGV_6_30(), New CFCalculateDGV_6_60(), New CFCalculateDGV_9_60()},
        {New CFCalculateDGV_6_30(), New CFCalculateDGV_6_60(), New CFCalculateDGV_9_60()}}

    Private m_aroNGV As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateNGV_6_30(), New CFCalculateNGV_6_60(), New CFCalculateNGV_9_60()},
        {New CFCalculateNGV_6_30(), New CFCalculateNGV_6_60(), New CFCalculateNGV_9_60()}}

    Private m_aroMG As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateMG_6_30(), New CFCalculateMG_6_60(), New CFCalculateMG_9_60()},
        {New CFCalculateMG_6_30(), New CFCalculateMG_6_60(), New CFCalculateMG_9_60()}}

    ''' <summary>
    ''' Has only two columns, and the helpers derive that from the array length: 4 \ 2 = 2, so
    ''' columns 0 and 1 are used.
    ''' </summary>
    Private m_aroGV As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateGV_3_30(), New CFCalculateGV_5_50()},
        {New CFCalculateGV_3_30(), New CFCalculateGV_5_50()}}

    ''' <summary>
    ''' Twelve entries over two rows give 12 \ 2 = 6 columns per speed pass.
    ''' </summary>
    Private m_aroTH As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateTH_6_A(), New CFCalculateTH_6_B(), New CFCalculateTH_6_C(),
         New CFCalculateTH_9_A(), New CFCalculateTH_9_B(), New CFCalculateTH_9_C()},
        {New CFCalculateTH_6_A(), New CFCalculateTH_6_B(), New CFCalculateTH_6_C(),
         New CFCalculateTH_9_A(), New CFCalculateTH_9_B(), New CFCalculateTH_9_C()}}

    Private m_aroTC As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateTC_6_C(), New CFCalculateTC_9_C(), New CFCalculateTC_9_D()},
        {New CFCalculateTC_6_C(), New CFCalculateTC_9_C(), New CFCalculateTC_9_D()}}

    Private m_aroTHC As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateTHC_6_AC(), New CFCalculateTHC_6_BC(), New CFCalculateTHC_6_CC(),
         New CFCalculateTHC_9_AC(), New CFCalculateTHC_9_AD(), New CFCalculateTHC_9_BC(),
         New CFCalculateTHC_9_BD(), New CFCalculateTHC_9_CC(), New CFCalculateTHC_9_CD()},
        {New CFCalculateTHC_6_AC(), New CFCalculateTHC_6_BC(), New CFCalculateTHC_6_CC(),
         New CFCalculateTHC_9_AC(), New CFCalculateTHC_9_AD(), New CFCalculateTHC_9_BC(),
         New CFCalculateTHC_9_BD(), New CFCalculateTHC_9_CC(), New CFCalculateTHC_9_CD()}}

    Private m_aroMH As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateMH_6_A(), New CFCalculateMH_6_B(), New CFCalculateMH_6_C(),
         New CFCalculateMH_9_A(), New CFCalculateMH_9_B(), New CFCalculateMH_9_C()},
        {New CFCalculateMH_6_A(), New CFCalculateMH_6_B(), New CFCalculateMH_6_C(),
         New CFCalculateMH_9_A(), New CFCalculateMH_9_B(), New CFCalculateMH_9_C()}}

    Private m_aroMC As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateMC_6_C(), New CFCalculateMC_9_C(), New CFCalculateMC_9_D()},
        {New CFCalculateMC_6_C(), New CFCalculateMC_9_C(), New CFCalculateMC_9_D()}}

    Private m_aroMHC As ICalculate(,) = New ICalculate(,) {
         {New CFCalculateMHC_6_AC(), New CFCalculateMHC_6_BC(), New CFCalculateMHC_6_CC(),
         New CFCalculateMHC_9_AC(), New CFCalculateMHC_9_BC(), New CFCalculateMHC_9_CC(),
         New CFCalculateMHC_9_AD(), New CFCalculateMHC_9_BD(), New CFCalculateMHC_9_CD()},
        {New CFCalculateMHC_6_AC(), New CFCalculateMHC_6_BC(), New CFCalculateMHC_6_CC(),
         New CFCalculateMHC_9_AC(), New CFCalculateMHC_9_BC(), New CFCalculateMHC_9_CC(),
         New CFCalculateMHC_9_AD(), New CFCalculateMHC_9_BD(), New CFCalculateMHC_9_CD()}}

    ''' <summary>
    ''' Three rows, one each for the Speed1, Speed2 and Speed3 passes, which the TV/TW helpers
    ''' always run in full, whatever speed is selected.
    ''' </summary>
    Private m_aroTV As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateTV2(), New CFCalculateTV4(), New CFCalculateTV5()},
        {New CFCalculateTV2(), New CFCalculateTV4(), New CFCalculateTV5()},
        {New CFCalculateTV2(), New CFCalculateTV4(), New CFCalculateTV5()}}

    Private m_aroTW As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateTW2(), New CFCalculateTW3(), New CFCalculateTW5()},
        {New CFCalculateTW2(), New CFCalculateTW3(), New CFCalculateTW5()},
        {New CFCalculateTW2(), New CFCalculateTW3(), New CFCalculateTW5()}}

    ''' <summary>
    ''' Same row and column layout as m_aroRP, including the empty slot at row 1, column 2.
    ''' </summary>
    Private m_aroTP As ICalculate(,) = New ICalculate(,) {
        {New CFCalculateTP6K(), New CFCalculateTP9K(), New CFCalculateTP9M()},
        {New CFCalculateTP6AK(), New CFCalculateTP9AK(), Nothing},
        {New CFCalculateTP6SK(), New CFCalculateTP9RK(), New CFCalculateTP9SK()}}

    Private m_aroPV As ICalculate() = New ICalculate() {
        New CFCalculatePV_10_SV(),
        New CFCalculatePV_10_HV()}

    Private m_aroPVH As ICalculate() = New ICalculate() {
        New CFCalculatePVH_10A_SV(),
        New CFCalculatePVH_10B_SV(),
        New CFCalculatePVH_10C_SV(),
        New CFCalculatePVH_10A_HV(),
        New CFCalculatePVH_10B_HV(),
        New CFCalculatePVH_10C_HV()}

    Private m_aroPVC As ICalculate() = New ICalculate() {
        New CFCalculatePVC_10C_SV(),
        New CFCalculatePVC_10D_SV(),
        New CFCalculatePVC_10C_HV(),
        New CFCalculatePVC_10D_HV()}

    ''' <summary>
    ''' Shared with every calculator and with the caller; the speed helpers change its "Drehzahl"
    ''' value while they run.
    ''' </summary>
    Private m_oInput As CFInput

#End Region

#Region " Constructor / destructor "

    ''' <summary>
    ''' Only stores the input reference; nothing is calculated until Calculate is called.
    ''' </summary>
    Public Sub New(i_oInput As CFInput)
        m_oInput = i_oInput
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Dispatches on the family of the "Device" value. A family not listed here matches no case and
    ''' nothing is calculated.
    ''' </summary>
    Public Sub Calculate()
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).Family
            Case CCommon.EFamilies.RoofVent : CalculateRoofVent2015()
            Case CCommon.EFamilies.TopVent : CalculateTopVent()
            Case CCommon.EFamilies.TopVentGas : CalculateTopVentGas2015()
            Case CCommon.EFamilies.ProcessVent : CalculateProcessVent()
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same family dispatch as Calculate, and must follow it, since it only reads results
    ''' the calculators already hold. An unlisted family gives an empty list, but the TopVent and
    ''' TopVentGas paths return Nothing for an unlisted unit type, so callers need a null check.
    ''' </summary>
    Public Function GetResults() As List(Of CFCalculate.TResult)
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).Family
            Case CCommon.EFamilies.RoofVent : Return GetResultsRoofVent2015()
            Case CCommon.EFamilies.TopVent : Return GetResultsTopVent2016()
            Case CCommon.EFamilies.TopVentGas : Return GetResultsTopVentGas2015()
            Case CCommon.EFamilies.ProcessVent : Return GetResultsProcessVent()
            Case Else : Return New List(Of TResult)
        End Select
    End Function

#Region " RoofVent "

    ''' <summary>
    ''' The R, RH, RC and RHC types run every calculator in their table. RP instead picks one row of
    ''' its grid from the register flags.
    ''' </summary>
    Private Sub CalculateRoofVent2015()
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.ERoofVentDeviceTypes.R : For Each oICalculate As ICalculate In m_aroR : oICalculate.Calculate(m_oInput) : Next
            Case CCommon.ERoofVentDeviceTypes.RH : For Each oICalculate As ICalculate In m_aroRH : oICalculate.Calculate(m_oInput) : Next
            Case CCommon.ERoofVentDeviceTypes.RC : For Each oICalculate As ICalculate In m_aroRC : oICalculate.Calculate(m_oInput) : Next
            Case CCommon.ERoofVentDeviceTypes.RHC : For Each oICalculate As ICalculate In m_aroRHC : oICalculate.Calculate(m_oInput) : Next
            Case CCommon.ERoofVentDeviceTypes.RP : CalculateDeviceListAdditionalHeating(m_aroRP)
        End Select
    End Sub

#End Region ' RoofVent

#Region " TopVent "

    ''' <summary>
    ''' The TH, TC, THC, MH, MC and MHC types follow the selected "Drehzahl". TV and TW always
    ''' calculate all three speeds, and TP follows the register flags.
    ''' </summary>
    Private Sub CalculateTopVent()
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.ETopVentDeviceTypes.TH : CalculateDeviceListSpeed(m_aroTH)
            Case CCommon.ETopVentDeviceTypes.TC : CalculateDeviceListSpeed(m_aroTC)
            Case CCommon.ETopVentDeviceTypes.THC : CalculateDeviceListSpeed(m_aroTHC)
            Case CCommon.ETopVentDeviceTypes.MH : CalculateDeviceListSpeed(m_aroMH)
            Case CCommon.ETopVentDeviceTypes.MC : CalculateDeviceListSpeed(m_aroMC)
            Case CCommon.ETopVentDeviceTypes.MHC : CalculateDeviceListSpeed(m_aroMHC)
            Case CCommon.ETopVentDeviceTypes.TV : CalculateDeviceListTV_TW(m_aroTV)
            Case CCommon.ETopVentDeviceTypes.TW : CalculateDeviceListTV_TW(m_aroTW)
            Case CCommon.ETopVentDeviceTypes.TP : CalculateDeviceListAdditionalHeating(m_aroTP)
        End Select
    End Sub

#End Region ' TopVent

#Region " TopVentGas "

    ''' <summary>
    ''' All gas types go through the speed helper, so only the first two "Drehzahl" choices and the
    ''' combined one give results.
    ''' </summary>
    Private Sub CalculateTopVentGas2015()
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.ETopVentGasDeviceTypes.DGV : CalculateDeviceListSpeed(m_aroDGV)
            Case CCommon.ETopVentGasDeviceTypes.NGV : CalculateDeviceListSpeed(m_aroNGV)
            Case CCommon.ETopVentGasDeviceTypes.MG : CalculateDeviceListSpeed(m_aroMG)
            Case CCommon.ETopVentGasDeviceTypes.GV : CalculateDeviceListSpeed(m_aroGV)
        End Select
    End Sub

#End Region ' TopVentGas

#Region " ProcessVent "

    ''' <summary>
    ''' Each process type runs every calculator in its flat table, and no input value is changed.
    ''' </summary>
    Private Sub CalculateProcessVent()
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.EProcessVentDeviceTypes.PV : For Each oICalculate As ICalculate In m_aroPV : oICalculate.Calculate(m_oInput) : Next
            Case CCommon.EProcessVentDeviceTypes.PVH : For Each oICalculate As ICalculate In m_aroPVH : oICalculate.Calculate(m_oInput) : Next
            Case CCommon.EProcessVentDeviceTypes.PVC : For Each oICalculate As ICalculate In m_aroPVC : oICalculate.Calculate(m_oInput) : Next
        End Select
    End Sub

#End Region ' ProcessVent

#End Region

#Region " Get Results "

#Region " RoofVent "

    ''' <summary>
    ''' Numbers entries from 1 in table order. Each entry is cast to CFCalculateRoofVent, so every
    ''' calculator in these tables must be of that type, or the cast throws InvalidCastException.
    ''' </summary>
    Public Function GetResultsRoofVent2015() As List(Of TResult)
        Dim lstResults As New List(Of CFCalculate.TResult)
        Dim nIdx As Integer = 1
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.ERoofVentDeviceTypes.R : For Each oICalculate As ICalculate In m_aroR : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateRoofVent).Results)) : nIdx += 1 : Next
            Case CCommon.ERoofVentDeviceTypes.RH : For Each oICalculate As ICalculate In m_aroRH : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateRoofVent).Results)) : nIdx += 1 : Next
            Case CCommon.ERoofVentDeviceTypes.RC : For Each oICalculate As ICalculate In m_aroRC : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateRoofVent).Results)) : nIdx += 1 : Next
            Case CCommon.ERoofVentDeviceTypes.RHC : For Each oICalculate As ICalculate In m_aroRHC : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateRoofVent).Results)) : nIdx += 1 : Next
            ' Replaces the empty list with the one the helper builds, which does its own numbering
            ' from 1.
            Case CCommon.ERoofVentDeviceTypes.RP : lstResults = GetResultsDeviceAdditionalHeating(m_aroRP)
        End Select
        Return lstResults
    End Function

#End Region ' RoofVent

#Region " TopVent "

    ''' <summary>
    ''' Has to mirror the case list in CalculateTopVent, so a unit type added there also needs a
    ''' branch here.
    ''' </summary>
    Public Function GetResultsTopVent2016() As List(Of TResult)
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.ETopVentDeviceTypes.TH : Return GetResultsDeviceListSpeed(m_aroTH)
            Case CCommon.ETopVentDeviceTypes.TC : Return GetResultsDeviceListSpeed(m_aroTC)
            Case CCommon.ETopVentDeviceTypes.THC : Return GetResultsDeviceListSpeed(m_aroTHC)
            Case CCommon.ETopVentDeviceTypes.MH : Return GetResultsDeviceListSpeed(m_aroMH)
            Case CCommon.ETopVentDeviceTypes.MC : Return GetResultsDeviceListSpeed(m_aroMC)
            Case CCommon.ETopVentDeviceTypes.MHC : Return GetResultsDeviceListSpeed(m_aroMHC)
            Case CCommon.ETopVentDeviceTypes.TV : Return GetResultsDeviceListTV_TW(m_aroTV)
            Case CCommon.ETopVentDeviceTypes.TW : Return GetResultsDeviceListTV_TW(m_aroTW)
            Case CCommon.ETopVentDeviceTypes.TP : Return GetResultsDeviceAdditionalHeating(m_aroTP)
            Case Else : Return Nothing
        End Select
    End Function

#End Region ' TopVent

#Region " TopVentGas "

    ''' <summary>
    ''' Has to mirror CalculateTopVentGas2015. Unmatched unit types return Nothing rather than an
    ''' empty list.
    ''' </summary>
    Public Function GetResultsTopVentGas2015() As List(Of TResult)
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.ETopVentGasDeviceTypes.DGV : Return GetResultsDeviceListSpeed(m_aroDGV)
            Case CCommon.ETopVentGasDeviceTypes.NGV : Return GetResultsDeviceListSpeed(m_aroNGV)
            Case CCommon.ETopVentGasDeviceTypes.MG : Return GetResultsDeviceListSpeed(m_aroMG)
            Case CCommon.ETopVentGasDeviceTypes.GV : Return GetResultsDeviceListSpeed(m_aroGV)
            Case Else : Return Nothing
        End Select
    End Function

#End Region ' TopVentGas

#Region " ProcessVent "

    ''' <summary>
    ''' Same numbering as the roof vent path, but the cast is to CFCalculateProcessVent.
    ''' </summary>
    Public Function GetResultsProcessVent() As List(Of TResult)
        Dim lstResults As New List(Of CFCalculate.TResult)
        Dim nIdx As Integer = 1
        Select Case CType(m_oInput.Input.Value("Device"), CCommon.TDeviceDescription).UnitType
            Case CCommon.EProcessVentDeviceTypes.PV : For Each oICalculate As ICalculate In m_aroPV : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateProcessVent).Results)) : nIdx += 1 : Next
            Case CCommon.EProcessVentDeviceTypes.PVH : For Each oICalculate As ICalculate In m_aroPVH : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateProcessVent).Results)) : nIdx += 1 : Next
            Case CCommon.EProcessVentDeviceTypes.PVC : For Each oICalculate As ICalculate In m_aroPVC : lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(oICalculate, CFCalculateProcessVent).Results)) : nIdx += 1 : Next
        End Select
        Return lstResults
    End Function

#End Region ' ProcessVent

#Region " Besonder Methoden "

    ''' <summary>
    ''' Runs row 0 for a single selected speed. For the combined choice it runs row 0 under Speed1
    ''' and row 1 under Speed2, so each calculator only ever sees one speed. Any other "Drehzahl"
    ''' value matches no case, and nothing is calculated.
    ''' </summary>
    Private Sub CalculateDeviceListSpeed(ByVal i_oList As ICalculate(,))
        Select Case CType(m_oInput.Input.Value("Drehzahl"), CCommon.EFanSpeed)
            Case CCommon.EFanSpeed.Speed1, CCommon.EFanSpeed.Speed2
                ' With two rows, Length \ 2 is the column count. For a 2×3 table: 6 \ 2 - 1 = 2,
                ' so columns 0 to 2 run.
                For nIdx As Integer = 0 To i_oList.Length \ 2 - 1
                    i_oList(0, nIdx).Calculate(m_oInput)
                Next
            Case CCommon.EFanSpeed.Speed1and2
                ' The calculators read the speed from the input, so it is switched before each row
                ' is run.
                m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1)
                For nIdx As Integer = 0 To i_oList.Length \ 2 - 1
                    i_oList(0, nIdx).Calculate(m_oInput)
                Next
                m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed2)
                For nIdx As Integer = 0 To i_oList.Length \ 2 - 1
                    i_oList(1, nIdx).Calculate(m_oInput)
                Next
                ' Puts back the combined choice so that GetResultsDeviceListSpeed, which branches
                ' on the same value, takes the same two-pass path.
                m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1and2)
        End Select
    End Sub

    ''' <summary>
    ''' Always runs all three rows, under Speed1, Speed2 and Speed3 in turn, whatever speed was
    ''' selected. The original value is saved first and written back at the end.
    ''' </summary>
    Private Sub CalculateDeviceListTV_TW(ByVal i_oList As ICalculate(,))
        Dim nActualFanSpeed As CCommon.EFanSpeed = CType(m_oInput.Input.Value("Drehzahl"), CCommon.EFanSpeed)
        m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1)
        ' With three rows, Length \ 3 is the column count. For a 3×3 table: 9 \ 3 - 1 = 2.
        For nIdx As Integer = 0 To i_oList.Length \ 3 - 1
            i_oList(0, nIdx).Calculate(m_oInput)
        Next
        m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed2)
        For nIdx As Integer = 0 To i_oList.Length \ 3 - 1
            i_oList(1, nIdx).Calculate(m_oInput)
        Next
        m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed3)
        For nIdx As Integer = 0 To i_oList.Length \ 3 - 1
            i_oList(2, nIdx).Calculate(m_oInput)
        Next
        ' Writes back the value saved on entry, so the caller's selection survives the three
        ' passes.
        m_oInput.Input.SetValue("Drehzahl", nActualFanSpeed)
    End Sub

    ''' <summary>
    ''' Runs only one row of the grid, chosen by the two register flags, and skips empty slots in
    ''' it.
    ''' </summary>
    Private Sub CalculateDeviceListAdditionalHeating(ByVal i_oList As ICalculate(,))
        Dim bZusRegister As Boolean = m_oInput.Input.ValueBool("ZusRegister")
        Dim bZusRegisterEL As Boolean = m_oInput.Input.ValueBool("ZusRegisterEL")
        ' "ZusRegister" is tested first, so when both flags are true, row 1 is used and row 2 is
        ' ignored.
        If bZusRegister Then
            For nIdx As Integer = 0 To i_oList.Length \ 3 - 1
                ' The IsNothing test is what lets the grid keep a hole for a column with no
                ' variant in that row.
                If Not IsNothing(i_oList(1, nIdx)) Then i_oList(1, nIdx).Calculate(m_oInput)
            Next
        ElseIf bZusRegisterEL Then
            For nIdx As Integer = 0 To i_oList.Length \ 3 - 1
                If Not IsNothing(i_oList(2, nIdx)) Then i_oList(2, nIdx).Calculate(m_oInput)
            Next
        Else
            For nIdx As Integer = 0 To i_oList.Length \ 3 - 1
                If Not IsNothing(i_oList(0, nIdx)) Then i_oList(0, nIdx).Calculate(m_oInput)
            Next
        End If
    End Sub

#End Region ' Besonder Methoden

#Region " Standard Methoden "

    ''' <summary>
    ''' Must walk the grid exactly as CalculateDeviceListSpeed did, since each entry's Results is
    ''' only filled for the rows that were calculated. The index runs on across both passes.
    ''' </summary>
    Public Function GetResultsDeviceListSpeed(ByVal i_oList As ICalculate(,)) As List(Of TResult)
        Dim lstResults As New List(Of CFCalculate.TResult)
        Dim nIdx As Integer = 1
        Select Case CType(m_oInput.Input.Value("Drehzahl"), CCommon.EFanSpeed)
            Case CCommon.EFanSpeed.Speed1, CCommon.EFanSpeed.Speed2
                For nFanIdx As Integer = 0 To i_oList.Length \ 2 - 1
                    ' Each entry is cast to CFCalculateResults, so any calculator placed in these
                    ' grids must be of that type.
                    lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(0, nFanIdx), CFCalculateResults).Results))
                    nIdx += 1
                Next
            Case CCommon.EFanSpeed.Speed1and2
                ' Repeats the "Drehzahl" sequence of the calculation pass and ends by restoring
                ' the combined choice.
                m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1)
                For nFanIdx As Integer = 0 To i_oList.Length \ 2 - 1
                    lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(0, nFanIdx), CFCalculateResults).Results))
                    nIdx += 1
                Next
                m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed2)
                For nFanIdx As Integer = 0 To i_oList.Length \ 2 - 1
                    ' For the six-column TH table, the Speed1 pass numbers entries 1 to 6 and this
                    ' pass continues from 7 to 12.
                    lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(1, nFanIdx), CFCalculateResults).Results))
                    nIdx += 1
                Next
                m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1and2)
        End Select
        Return lstResults
    End Function

    ''' <summary>
    ''' Reads all three rows in the same order as CalculateDeviceListTV_TW, so with three columns
    ''' the entries are numbered 1–3 for Speed1, 4–6 for Speed2 and 7–9 for Speed3.
    ''' </summary>
    Public Function GetResultsDeviceListTV_TW(ByVal i_oList As ICalculate(,)) As List(Of TResult)
        Dim lstResults As New List(Of CFCalculate.TResult)
        Dim nIdx As Integer = 1
        ' Saved so it can be written back at the end, as in the calculation pass.
        Dim nActualFanSpeed As CCommon.EFanSpeed = CType(m_oInput.Input.Value("Drehzahl"), CCommon.EFanSpeed)
        m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1)
        For nFanIdx As Integer = 0 To i_oList.Length \ 3 - 1
            lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(0, nFanIdx), CFCalculateResults).Results))
            nIdx += 1
        Next
        m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed2)
        For nFanIdx As Integer = 0 To i_oList.Length \ 3 - 1
            lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(1, nFanIdx), CFCalculateResults).Results))
            nIdx += 1
        Next
        m_oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed3)
        For nFanIdx As Integer = 0 To i_oList.Length \ 3 - 1
            lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(2, nFanIdx), CFCalculateResults).Results))
            nIdx += 1
        Next
        m_oInput.Input.SetValue("Drehzahl", nActualFanSpeed)
        Return lstResults
    End Function

    ''' <summary>
    ''' Uses the same flag precedence and row choice as CalculateDeviceListAdditionalHeating, so it
    ''' reads the row that was calculated.
    ''' </summary>
    Public Function GetResultsDeviceAdditionalHeating(ByVal i_oList As ICalculate(,)) As List(Of TResult)
        Dim lstResults As New List(Of CFCalculate.TResult)
        Dim nIdx As Integer = 1
        Dim bZusRegister As Boolean = m_oInput.Input.ValueBool("ZusRegister")
        Dim bZusRegisterEL As Boolean = m_oInput.Input.ValueBool("ZusRegisterEL")
        ' The index only advances for slots that are filled. For m_aroTP with "ZusRegister" set,
        ' columns 0 and 1 give entries 1 and 2, and the empty column 2 adds nothing.
        If bZusRegister Then
            For nFanIdx As Integer = 0 To i_oList.Length \ 3 - 1
                If Not IsNothing(i_oList(1, nFanIdx)) Then
                    lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(1, nFanIdx), CFCalculateResults).Results))
                    nIdx += 1
                End If
            Next
        ElseIf bZusRegisterEL Then
            For nFanIdx As Integer = 0 To i_oList.Length \ 3 - 1
                If Not IsNothing(i_oList(2, nFanIdx)) Then
                    lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(2, nFanIdx), CFCalculateResults).Results))
                    nIdx += 1
                End If
            Next
        Else
            For nFanIdx As Integer = 0 To i_oList.Length \ 3 - 1
                If Not IsNothing(i_oList(0, nFanIdx)) Then
                    lstResults.Add(New CFCalculate.TResult(nIdx, m_oInput, CType(i_oList(0, nFanIdx), CFCalculateResults).Results))
                    nIdx += 1
                End If
            Next
        End If
        Return lstResults
    End Function

#End Region ' Standard Methoden

#End Region ' Get Results

#Region " Nested types "

    ''' <summary>
    ''' One result entry: its 1-based position in the list, the input it was produced with, and the
    ''' result dictionary taken from one calculator.
    ''' </summary>
    Public Structure TResult
        Dim nIndex As Integer
        Dim oInput As CFInput
        Dim oResults As CDictObject

        ''' <summary>
        ''' Stores the three values as given; the input is kept as passed and not read here.
        ''' </summary>
        Public Sub New(ByVal i_nIndex As Integer, i_oInput As CFInput, ByVal i_oResult As CDictObject)
            Me.nIndex = i_nIndex
            Me.oInput = i_oInput
            Me.oResults = i_oResult
        End Sub
    End Structure

#End Region ' Nested types

End Class
