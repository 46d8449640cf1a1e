' Turns two temperature readings into values taken from four fixed grids: two for heating and two
' for cooling. Each lookup method rounds both inputs to whole degrees and clamps T_Aussen into its
' mode's range. An out-of-range T_In_Register_WP becomes an Int32.MinValue or Int32.MaxValue
' sentinel, and AddHinweis is called whenever a limit is hit. A sentinel makes the lookup return
' Double.NaN. Otherwise the clamped T_Aussen, as a string, picks the row, and T_In_Register_WP
' minus the mode's minimum picks the column. The shared constructor fills the grids once, and
' every instance reads the same data.
Imports Milazo.Berechnung.Physics

''' <summary>
''' The class declares no instance fields of its own. Its per-call state is the two rounded
''' temperatures inside each method, and all table data lives in the shared dictionaries.
''' </summary>
Public Class CFRegisterWP
    Inherits CFRegisterBase

    ''' <summary>
    ''' For heating, a rounded T_Aussen outside -20..15 is clamped, not rejected. The heating grids
    ''' therefore need exactly the row keys "-20" through "15" (36 rows), and the shared constructor
    ''' supplies exactly those.
    ''' </summary>
    Private Const LIMIT_HEATING_MIN_T_AUSSEN As Integer = -20
    Private Const LIMIT_HEATING_MAX_T_AUSSEN As Integer = 15

    ''' <summary>
    ''' Heating accepts T_In_Register_WP from 10 to 24 inclusive. The column index is the value
    ''' minus 10, so it runs from 0 to 14, matching the 15 entries in every heating row. Changing
    ''' either bound means resizing every heating row.
    ''' </summary>
    Private Const LIMIT_HEATING_MIN_T_IN_REGISTER_WP As Integer = 10
    Private Const LIMIT_HEATING_MAX_T_IN_REGISTER_WP As Integer = 24
    ''' <summary>
    ''' Rounded values from 10 up to 15 are still looked up, but they trigger an extra AddHinweis
    ''' that quotes this threshold. Values from 16 to 24 pass without a hint.
    ''' </summary>
    Private Const LIMIT_HEATING_WRN_IN_REGISTER_WP As Integer = 16

    ''' <summary>
    ''' For cooling, T_Aussen is clamped to 10..40. The cooling grids hold one row per whole degree
    ''' in that range, keys "10" to "40", 31 rows.
    ''' </summary>
    Private Const LIMIT_COOLING_MIN_T_AUSSEN As Integer = 10
    Private Const LIMIT_COOLING_MAX_T_AUSSEN As Integer = 40

    ''' <summary>
    ''' Cooling accepts T_In_Register_WP from 14 to 25. That gives column indices 0 to 11, matching
    ''' the 12 entries in every cooling row.
    ''' </summary>
    Private Const LIMIT_COOLING_MIN_T_IN_REGISTER_WP As Integer = 14
    Private Const LIMIT_COOLING_MAX_T_IN_REGISTER_WP As Integer = 25
    Private Const LIMIT_COOLING_MAX_T_IN_REGISTER_WP_WARNING As Integer = 24


    ''' <summary>
    ''' Both arguments go straight to CFRegisterBase. No data is copied or prepared here, because
    ''' the lookups only read the shared tables.
    ''' </summary>
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub


    ''' <summary>
    ''' Heating grid. Rows are keyed by CStr of the clamped T_Aussen, and each array holds one value
    ''' per whole-degree T_In_Register_WP from 10 to 24. Being Public Shared, it is one object seen
    ''' by all instances and by any outside code.
    ''' </summary>
    Public Shared dicHeizleistung As CDictDblArray
    ''' <summary>
    ''' The shared constructor runs once, before the first instance is created or any shared member
    ''' is touched, so all four dictionaries are filled before any lookup can run. Keys are written
    ''' exactly as CStr renders an Integer, such as "-3" or "15", with no sign or padding for
    ''' positives. That must stay true, because the lookups build their keys with CStr.
    ''' </summary>
    Shared Sub New()
        dicHeizleistung = New CDictDblArray
        ' Reading one row: key "-20" at index 0 (T_In_Register_WP 10) gives 20.25, and at index 14
        ' (T_In_Register_WP 24) gives 19.8.
        dicHeizleistung.Add("-20", New Double() {20.25, 20.23, 20.2, 20.18, 20.15, 20.13, 20.1, 20.05, 20, 20, 20, 19.9, 19.9, 19.85, 19.8})
        dicHeizleistung.Add("-19", New Double() {20.4, 20.4, 20.4, 20.4, 20.4, 20.4, 20.4, 20.4, 20.4, 20.35, 20.3, 20.3, 20.2, 20.2, 20.2})
        dicHeizleistung.Add("-18", New Double() {20.88, 20.86, 20.85, 20.84, 20.83, 20.81, 20.8, 20.775, 20.75, 20.725, 20.7, 20.65, 20.6, 20.6, 20.6})
        dicHeizleistung.Add("-17", New Double() {21.35, 21.33, 21.3, 21.28, 21.25, 21.23, 21.2, 21.15, 21.1, 21.1, 21.1, 21, 21, 21, 21})
        dicHeizleistung.Add("-16", New Double() {21.8, 21.78, 21.75, 21.73, 21.7, 21.68, 21.65, 21.6, 21.55, 21.525, 21.5, 21.45, 21.45, 21.425, 21.4})
        dicHeizleistung.Add("-15", New Double() {22.25, 22.23, 22.2, 22.18, 22.15, 22.13, 22.1, 22.05, 22, 21.95, 21.9, 21.9, 21.9, 21.85, 21.8})
        dicHeizleistung.Add("-14", New Double() {22.63, 22.61, 22.6, 22.59, 22.58, 22.56, 22.55, 22.525, 22.5, 22.45, 22.4, 22.4, 22.4, 22.35, 22.3})
        dicHeizleistung.Add("-13", New Double() {23, 23, 23, 23, 23, 23, 23, 23, 23, 22.95, 22.9, 22.9, 22.9, 22.85, 22.8})
        dicHeizleistung.Add("-12", New Double() {23.63, 23.61, 23.6, 23.59, 23.58, 23.56, 23.55, 23.525, 23.5, 23.475, 23.45, 23.45, 23.4, 23.375, 23.35})
        dicHeizleistung.Add("-11", New Double() {24.25, 24.23, 24.2, 24.18, 24.15, 24.13, 24.1, 24.05, 24, 24, 24, 24, 23.9, 23.9, 23.9})
        dicHeizleistung.Add("-10", New Double() {24.85, 24.83, 24.8, 24.78, 24.75, 24.73, 24.7, 24.65, 24.6, 24.6, 24.6, 24.5, 24.5, 24.45, 24.4})
        dicHeizleistung.Add("-9", New Double() {25.35, 25.33, 25.3, 25.28, 25.25, 25.23, 25.2, 25.15, 25.1, 25.1, 25.1, 25.1, 25, 25, 25})
        dicHeizleistung.Add("-8", New Double() {25.73, 25.71, 25.7, 25.69, 25.68, 25.66, 25.65, 25.625, 25.6, 25.575, 25.55, 25.55, 25.5, 25.475, 25.45})
        dicHeizleistung.Add("-7", New Double() {26.1, 26.1, 26.1, 26.1, 26.1, 26.1, 26.1, 26.1, 26.1, 26.05, 26, 26, 26, 25.95, 25.9})
        dicHeizleistung.Add("-6", New Double() {26.88, 26.86, 26.85, 26.84, 26.83, 26.81, 26.8, 26.775, 26.75, 26.725, 26.7, 26.65, 26.65, 26.6, 26.55})
        dicHeizleistung.Add("-5", New Double() {27.65, 27.63, 27.6, 27.58, 27.55, 27.53, 27.5, 27.45, 27.4, 27.4, 27.4, 27.3, 27.3, 27.25, 27.2})
        dicHeizleistung.Add("-4", New Double() {28.23, 28.21, 28.2, 28.19, 28.18, 28.16, 28.15, 28.125, 28.1, 28.075, 28.05, 28, 28, 27.675, 27.35})
        dicHeizleistung.Add("-3", New Double() {28.8, 28.8, 28.8, 28.8, 28.8, 28.8, 28.8, 28.8, 28.8, 28.75, 28.7, 28.7, 28.7, 28.1, 27.5})
        dicHeizleistung.Add("-2", New Double() {29.57, 29.57, 29.57, 29.57, 29.57, 29.57, 29.56666667, 29.56666667, 29.56666667, 29.51666667, 29.46666667, 29.3, 28.96666667, 28.23333333, 27.5})
        dicHeizleistung.Add("-1", New Double() {30.33, 30.33, 30.33, 30.33, 30.33, 30.33, 30.33333333, 30.33333333, 30.33333333, 30.28333333, 30.23333333, 29.9, 29.23333333, 28.36666667, 27.5})
        dicHeizleistung.Add("0", New Double() {31.1, 31.1, 31.1, 31.1, 31.1, 31.1, 31.1, 31.1, 31.1, 31.05, 31, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("1", New Double() {31.98, 31.98, 31.97, 31.96, 31.95, 31.94, 31.93, 31.92, 31.9, 31.53, 31.17, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("2", New Double() {32.87, 32.85, 32.83, 32.82, 32.8, 32.78, 32.77, 32.73, 32.7, 32.02, 31.33, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("3", New Double() {33.75, 33.73, 33.7, 33.68, 33.65, 33.63, 33.6, 33.55, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("4", New Double() {35.88, 35.64, 35.4, 35.16, 34.93, 34.69, 34.45, 33.975, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("5", New Double() {38, 37.55, 37.1, 36.65, 36.2, 35.75, 35.3, 34.4, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("6", New Double() {38.25, 37.78, 37.3, 36.83, 36.35, 35.88, 35.4, 34.45, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("7", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("8", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("9", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("10", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("11", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("12", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("13", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("14", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})
        dicHeizleistung.Add("15", New Double() {38.5, 38, 37.5, 37, 36.5, 36, 35.5, 34.5, 33.5, 32.5, 31.5, 30.5, 29.5, 28.5, 27.5})

        ' Second heating grid, with the same 36 keys and 15 columns as dicHeizleistung.
        ' LeistungsaufnahmeHeizen derives its row and column exactly as Heizleistung does, so both
        ' grids must keep identical shapes. The field is declared further down, but a shared field
        ' without an initializer is not reset, so this assignment stands.
        dicLeistungsaufnahmeHeizen = New CDictDblArray
        dicLeistungsaufnahmeHeizen.Add("-20", New Double() {6.57, 6.64, 6.71, 6.78, 6.86, 6.93, 7, 7.145, 7.29, 7.44, 7.59, 7.74, 7.88, 8.03, 8.18})
        dicLeistungsaufnahmeHeizen.Add("-19", New Double() {6.66, 6.73, 6.8, 6.87, 6.95, 7.02, 7.09, 7.235, 7.38, 7.525, 7.67, 7.82, 7.97, 8.115, 8.26})
        dicLeistungsaufnahmeHeizen.Add("-18", New Double() {6.76, 6.83, 6.91, 6.98, 7.05, 7.12, 7.19, 7.3325, 7.475, 7.6175, 7.76, 7.905, 8.05, 8.1925, 8.335})
        dicLeistungsaufnahmeHeizen.Add("-17", New Double() {6.87, 6.94, 7.01, 7.08, 7.15, 7.22, 7.29, 7.43, 7.57, 7.71, 7.85, 7.99, 8.13, 8.27, 8.41})
        dicLeistungsaufnahmeHeizen.Add("-16", New Double() {6.98, 7.05, 7.12, 7.19, 7.26, 7.33, 7.395, 7.5325, 7.67, 7.8075, 7.945, 8.085, 8.22, 8.3575, 8.495})
        dicLeistungsaufnahmeHeizen.Add("-15", New Double() {7.1, 7.16, 7.23, 7.3, 7.37, 7.43, 7.5, 7.635, 7.77, 7.905, 8.04, 8.18, 8.31, 8.445, 8.58})
        dicLeistungsaufnahmeHeizen.Add("-14", New Double() {7.22, 7.29, 7.35, 7.42, 7.48, 7.55, 7.61, 7.74, 7.87, 8.0025, 8.135, 8.27, 8.4, 8.5325, 8.665})
        dicLeistungsaufnahmeHeizen.Add("-13", New Double() {7.35, 7.41, 7.47, 7.53, 7.6, 7.66, 7.72, 7.845, 7.97, 8.1, 8.23, 8.36, 8.49, 8.62, 8.75})
        dicLeistungsaufnahmeHeizen.Add("-12", New Double() {7.45, 7.51, 7.58, 7.64, 7.7, 7.76, 7.825, 7.95, 8.075, 8.2, 8.325, 8.455, 8.58, 8.705, 8.83})
        dicLeistungsaufnahmeHeizen.Add("-11", New Double() {7.56, 7.62, 7.68, 7.74, 7.81, 7.87, 7.93, 8.055, 8.18, 8.3, 8.42, 8.55, 8.67, 8.79, 8.91})
        dicLeistungsaufnahmeHeizen.Add("-10", New Double() {7.68, 7.74, 7.8, 7.86, 7.92, 7.98, 8.04, 8.16, 8.28, 8.4, 8.52, 8.64, 8.76, 8.88, 9})
        dicLeistungsaufnahmeHeizen.Add("-9", New Double() {7.77, 7.83, 7.89, 7.95, 8.01, 8.07, 8.13, 8.25, 8.37, 8.485, 8.6, 8.72, 8.84, 8.955, 9.07})
        dicLeistungsaufnahmeHeizen.Add("-8", New Double() {7.86, 7.92, 7.98, 8.03, 8.09, 8.15, 8.21, 8.3275, 8.445, 8.5575, 8.67, 8.79, 8.905, 9.02, 9.135})
        dicLeistungsaufnahmeHeizen.Add("-7", New Double() {7.94, 8, 8.06, 8.12, 8.18, 8.23, 8.29, 8.405, 8.52, 8.63, 8.74, 8.86, 8.97, 9.085, 9.2})
        dicLeistungsaufnahmeHeizen.Add("-6", New Double() {8.07, 8.12, 8.18, 8.23, 8.29, 8.34, 8.395, 8.505, 8.615, 8.725, 8.835, 8.945, 9.055, 9.1675, 9.28})
        dicLeistungsaufnahmeHeizen.Add("-5", New Double() {8.19, 8.24, 8.29, 8.34, 8.4, 8.45, 8.5, 8.605, 8.71, 8.82, 8.93, 9.03, 9.14, 9.25, 9.36})
        dicLeistungsaufnahmeHeizen.Add("-4", New Double() {8.29, 8.34, 8.39, 8.44, 8.49, 8.54, 8.595, 8.6975, 8.8, 8.9075, 9.015, 9.115, 9.22, 9.1775, 9.135})
        dicLeistungsaufnahmeHeizen.Add("-3", New Double() {8.39, 8.44, 8.49, 8.54, 8.59, 8.64, 8.69, 8.79, 8.89, 8.995, 9.1, 9.2, 9.3, 9.105, 8.91})
        dicLeistungsaufnahmeHeizen.Add("-2", New Double() {8.49, 8.54, 8.59, 8.64, 8.69, 8.73, 8.783333333, 8.881666667, 8.98, 9.081666667, 9.183333333, 9.2, 9.14, 8.888333333, 8.636666667})
        dicLeistungsaufnahmeHeizen.Add("-1", New Double() {8.59, 8.64, 8.68, 8.73, 8.78, 8.83, 8.876666667, 8.973333333, 9.07, 9.168333333, 9.266666667, 9.2, 8.98, 8.671666667, 8.363333333})
        dicLeistungsaufnahmeHeizen.Add("0", New Double() {8.69, 8.73, 8.78, 8.83, 8.88, 8.92, 8.97, 9.065, 9.16, 9.255, 9.35, 9.2, 8.82, 8.455, 8.09})
        dicLeistungsaufnahmeHeizen.Add("1", New Double() {8.78, 8.83, 8.87, 8.92, 8.97, 9.01, 9.06, 9.15, 9.24, 9.19, 9.13, 8.92, 8.56, 8.2, 7.85})
        dicLeistungsaufnahmeHeizen.Add("2", New Double() {8.88, 8.92, 8.97, 9.01, 9.06, 9.1, 9.14, 9.23, 9.32, 9.12, 8.92, 8.64, 8.29, 7.95, 7.61})
        dicLeistungsaufnahmeHeizen.Add("3", New Double() {8.98, 9.02, 9.06, 9.1, 9.15, 9.19, 9.23, 9.315, 9.4, 9.05, 8.7, 8.36, 8.03, 7.7, 7.37})
        dicLeistungsaufnahmeHeizen.Add("4", New Double() {9.62, 9.57, 9.52, 9.47, 9.42, 9.37, 9.315, 9.215, 9.115, 8.7775, 8.44, 8.115, 7.795, 7.4775, 7.16})
        dicLeistungsaufnahmeHeizen.Add("5", New Double() {10.26, 10.11, 9.97, 9.83, 9.69, 9.54, 9.4, 9.115, 8.83, 8.505, 8.18, 7.87, 7.56, 7.255, 6.95})
        dicLeistungsaufnahmeHeizen.Add("6", New Double() {10.05, 9.9, 9.76, 9.61, 9.46, 9.31, 9.16, 8.8625, 8.565, 8.2525, 7.94, 7.64, 7.34, 7.045, 6.75})
        dicLeistungsaufnahmeHeizen.Add("7", New Double() {9.85, 9.7, 9.54, 9.39, 9.23, 9.08, 8.92, 8.61, 8.3, 8, 7.7, 7.41, 7.12, 6.835, 6.55})
        dicLeistungsaufnahmeHeizen.Add("8", New Double() {9.54, 9.39, 9.25, 9.1, 8.95, 8.8, 8.65, 8.3525, 8.055, 7.765, 7.475, 7.195, 6.915, 6.64, 6.365})
        dicLeistungsaufnahmeHeizen.Add("9", New Double() {9.24, 9.09, 8.95, 8.81, 8.67, 8.52, 8.38, 8.095, 7.81, 7.53, 7.25, 6.98, 6.71, 6.445, 6.18})
        dicLeistungsaufnahmeHeizen.Add("10", New Double() {8.96, 8.82, 8.69, 8.55, 8.41, 8.27, 8.135, 7.86, 7.585, 7.315, 7.045, 6.78, 6.52, 6.265, 6.01})
        dicLeistungsaufnahmeHeizen.Add("11", New Double() {8.69, 8.55, 8.42, 8.29, 8.16, 8.02, 7.89, 7.625, 7.36, 7.1, 6.84, 6.58, 6.33, 6.085, 5.84})
        dicLeistungsaufnahmeHeizen.Add("12", New Double() {8.42, 8.29, 8.16, 8.03, 7.91, 7.78, 7.65, 7.395, 7.14, 6.89, 6.64, 6.39, 6.15, 5.9125, 5.675})
        dicLeistungsaufnahmeHeizen.Add("13", New Double() {8.15, 8.02, 7.9, 7.78, 7.66, 7.53, 7.41, 7.165, 6.92, 6.68, 6.44, 6.2, 5.97, 5.74, 5.51})
        dicLeistungsaufnahmeHeizen.Add("14", New Double() {7.91, 7.79, 7.68, 7.56, 7.44, 7.32, 7.2, 6.9625, 6.725, 6.4925, 6.26, 6.03, 5.805, 5.585, 5.365})
        dicLeistungsaufnahmeHeizen.Add("15", New Double() {7.68, 7.57, 7.45, 7.34, 7.22, 7.11, 6.99, 6.76, 6.53, 6.305, 6.08, 5.86, 5.64, 5.43, 5.22})

        ' Cooling grid: keys "10" to "40", 12 columns for T_In_Register_WP 14 to 25. For example,
        ' key "32" at index 6 (T_In_Register_WP 20) holds 29.05.
        dicKuehlleistung = New CDictDblArray
        dicKuehlleistung.Add("10", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.65, 33.5, 34.45, 35.4, 36.255})
        dicKuehlleistung.Add("11", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.65, 33.5, 34.325, 35.15, 35.8925})
        dicKuehlleistung.Add("12", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.65, 33.5, 34.2, 34.9, 35.53})
        dicKuehlleistung.Add("13", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.65, 33.5, 34.1, 34.7, 35.24})
        dicKuehlleistung.Add("14", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.65, 33.5, 34, 34.5, 34.95})
        dicKuehlleistung.Add("15", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.6, 33.4, 33.825, 34.25, 34.6325})
        dicKuehlleistung.Add("16", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.55, 33.3, 33.65, 34, 34.315})
        dicKuehlleistung.Add("17", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.45, 33.1, 33.45, 33.8, 34.115})
        dicKuehlleistung.Add("18", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.35, 32.9, 33.25, 33.6, 33.915})
        dicKuehlleistung.Add("19", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.225, 32.65, 33, 33.35, 33.665})
        dicKuehlleistung.Add("20", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31.1, 32.4, 32.75, 33.1, 33.415})
        dicKuehlleistung.Add("21", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 31, 32.2, 32.55, 32.9, 33.215})
        dicKuehlleistung.Add("22", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 30.9, 32, 32.325, 32.65, 32.9425})
        dicKuehlleistung.Add("23", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 30.8, 31.8, 32.1, 32.4, 32.67})
        dicKuehlleistung.Add("24", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 30.675, 31.55, 31.875, 32.2, 32.4925})
        dicKuehlleistung.Add("25", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 30.55, 31.3, 31.65, 32, 32.315})
        dicKuehlleistung.Add("26", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 30.425, 31.05, 31.4, 31.75, 32.065})
        dicKuehlleistung.Add("27", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.8, 30.3, 30.8, 31.15, 31.5, 31.815})
        dicKuehlleistung.Add("28", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.75, 30.175, 30.6, 30.95, 31.3, 31.615})
        dicKuehlleistung.Add("29", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.7, 30.05, 30.4, 30.75, 31.1, 31.415})
        dicKuehlleistung.Add("30", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.5, 29.825, 30.15, 30.5, 30.85, 31.165})
        dicKuehlleistung.Add("31", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.3, 29.6, 29.9, 30.25, 30.6, 30.915})
        dicKuehlleistung.Add("32", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 29.05, 29.375, 29.7, 30.05, 30.4, 30.715})
        dicKuehlleistung.Add("33", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 28.8, 29.15, 29.5, 29.85, 30.2, 30.515})
        dicKuehlleistung.Add("34", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 28.55, 28.9, 29.25, 29.6, 29.95, 30.265})
        dicKuehlleistung.Add("35", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 28, 28.3, 28.65, 29, 29.35, 29.7, 30.015})
        dicKuehlleistung.Add("36", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 27.75, 28.1, 28.45, 28.8, 29.125, 29.45, 29.7425})
        dicKuehlleistung.Add("37", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 27.5, 27.9, 28.25, 28.6, 28.9, 29.2, 29.47})
        dicKuehlleistung.Add("38", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 27.3, 27.65, 28, 28.35, 28.675, 29, 29.2925})
        dicKuehlleistung.Add("39", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 27.1, 27.4, 27.75, 28.1, 28.45, 28.8, 29.115})
        dicKuehlleistung.Add("40", New Double() {18.9, 20.7, 22.5, 24.35, 26.2, 26.8, 27.15, 27.5, 27.85, 28.225, 28.6, 28.9375})

        ' Same layout as dicKuehlleistung (31 keys of 12 values), read by LeistungsaufnahmeKuehlen
        ' with the same key and index derivation.
        dicLeistungsaufnahmeKuehlen = New CDictDblArray
        dicLeistungsaufnahmeKuehlen.Add("10", New Double() {2.56, 2.83, 3.1, 3.385, 3.67, 3.97, 4.27, 4.575, 4.88, 4.965, 5.05, 5.1265})
        dicLeistungsaufnahmeKuehlen.Add("11", New Double() {2.58, 2.855, 3.13, 3.4175, 3.705, 4.005, 4.31, 4.6175, 4.925, 4.98, 5.035, 5.0845})
        dicLeistungsaufnahmeKuehlen.Add("12", New Double() {2.6, 2.88, 3.16, 3.45, 3.74, 4.04, 4.35, 4.66, 4.97, 4.995, 5.02, 5.0425})
        dicLeistungsaufnahmeKuehlen.Add("13", New Double() {2.625, 2.9075, 3.19, 3.4825, 3.775, 4.08, 4.39, 4.705, 5.02, 5.0125, 5.005, 4.99825})
        dicLeistungsaufnahmeKuehlen.Add("14", New Double() {2.65, 2.935, 3.22, 3.515, 3.81, 4.12, 4.43, 4.75, 5.07, 5.03, 4.99, 4.954})
        dicLeistungsaufnahmeKuehlen.Add("15", New Double() {2.675, 2.9625, 3.25, 3.55, 3.85, 4.16, 4.475, 4.7875, 5.1, 5.0675, 5.035, 5.00575})
        dicLeistungsaufnahmeKuehlen.Add("16", New Double() {2.7, 2.99, 3.28, 3.585, 3.89, 4.2, 4.52, 4.825, 5.13, 5.105, 5.08, 5.0575})
        dicLeistungsaufnahmeKuehlen.Add("17", New Double() {2.725, 3.0175, 3.31, 3.6175, 3.925, 4.24, 4.565, 4.89, 5.215, 5.2125, 5.21, 5.20775})
        dicLeistungsaufnahmeKuehlen.Add("18", New Double() {2.75, 3.045, 3.34, 3.65, 3.96, 4.28, 4.61, 4.955, 5.3, 5.32, 5.34, 5.358})
        dicLeistungsaufnahmeKuehlen.Add("19", New Double() {2.775, 3.075, 3.375, 3.6975, 4.02, 4.39, 4.775, 5.1, 5.425, 5.4475, 5.47, 5.49025})
        dicLeistungsaufnahmeKuehlen.Add("20", New Double() {2.8, 3.105, 3.41, 3.745, 4.08, 4.5, 4.94, 5.245, 5.55, 5.575, 5.6, 5.6225})
        dicLeistungsaufnahmeKuehlen.Add("21", New Double() {2.83, 3.135, 3.44, 3.835, 4.23, 4.66, 5.11, 5.395, 5.68, 5.705, 5.73, 5.7525})
        dicLeistungsaufnahmeKuehlen.Add("22", New Double() {2.865, 3.21, 3.555, 3.9675, 4.38, 4.825, 5.295, 5.5525, 5.81, 5.835, 5.86, 5.8825})
        dicLeistungsaufnahmeKuehlen.Add("23", New Double() {2.9, 3.285, 3.67, 4.1, 4.53, 4.99, 5.48, 5.71, 5.94, 5.965, 5.99, 6.0125})
        dicLeistungsaufnahmeKuehlen.Add("24", New Double() {2.995, 3.395, 3.795, 4.2425, 4.69, 5.17, 5.675, 5.8725, 6.07, 6.095, 6.12, 6.1425})
        dicLeistungsaufnahmeKuehlen.Add("25", New Double() {3.09, 3.505, 3.92, 4.385, 4.85, 5.35, 5.87, 6.035, 6.2, 6.225, 6.25, 6.2725})
        dicLeistungsaufnahmeKuehlen.Add("26", New Double() {3.195, 3.6225, 4.05, 4.5325, 5.015, 5.535, 6.075, 6.2025, 6.33, 6.3575, 6.385, 6.40975})
        dicLeistungsaufnahmeKuehlen.Add("27", New Double() {3.3, 3.74, 4.18, 4.68, 5.18, 5.72, 6.28, 6.37, 6.46, 6.49, 6.52, 6.547})
        dicLeistungsaufnahmeKuehlen.Add("28", New Double() {3.405, 3.8625, 4.32, 4.8375, 5.355, 5.915, 6.475, 6.535, 6.595, 6.6225, 6.65, 6.67475})
        dicLeistungsaufnahmeKuehlen.Add("29", New Double() {3.51, 3.985, 4.46, 4.995, 5.53, 6.11, 6.67, 6.7, 6.73, 6.755, 6.78, 6.8025})
        dicLeistungsaufnahmeKuehlen.Add("30", New Double() {3.625, 4.1175, 4.61, 5.1625, 5.715, 6.315, 6.8, 6.83, 6.86, 6.8875, 6.915, 6.93975})
        dicLeistungsaufnahmeKuehlen.Add("31", New Double() {3.74, 4.25, 4.76, 5.33, 5.9, 6.52, 6.93, 6.96, 6.99, 7.02, 7.05, 7.077})
        dicLeistungsaufnahmeKuehlen.Add("32", New Double() {3.855, 4.385, 4.915, 5.505, 6.095, 6.74, 7.06, 7.09, 7.12, 7.1525, 7.185, 7.21425})
        dicLeistungsaufnahmeKuehlen.Add("33", New Double() {3.97, 4.52, 5.07, 5.68, 6.29, 6.96, 7.19, 7.22, 7.25, 7.285, 7.32, 7.3515})
        dicLeistungsaufnahmeKuehlen.Add("34", New Double() {4.095, 4.6625, 5.23, 5.865, 6.5, 7.19, 7.32, 7.3525, 7.385, 7.4175, 7.45, 7.47925})
        dicLeistungsaufnahmeKuehlen.Add("35", New Double() {4.22, 4.805, 5.39, 6.05, 6.71, 7.42, 7.45, 7.485, 7.52, 7.55, 7.58, 7.607})
        dicLeistungsaufnahmeKuehlen.Add("36", New Double() {4.355, 4.96, 5.565, 6.2475, 6.93, 7.55, 7.585, 7.62, 7.655, 7.685, 7.715, 7.742})
        dicLeistungsaufnahmeKuehlen.Add("37", New Double() {4.49, 5.115, 5.74, 6.445, 7.15, 7.68, 7.72, 7.755, 7.79, 7.82, 7.85, 7.877})
        dicLeistungsaufnahmeKuehlen.Add("38", New Double() {4.63, 5.275, 5.92, 6.65, 7.38, 7.81, 7.85, 7.885, 7.92, 7.955, 7.99, 8.0215})
        dicLeistungsaufnahmeKuehlen.Add("39", New Double() {4.77, 5.435, 6.1, 6.855, 7.61, 7.94, 7.98, 8.015, 8.05, 8.09, 8.13, 8.166})
        dicLeistungsaufnahmeKuehlen.Add("40", New Double() {4.91, 5.59, 6.27, 7.05, 7.83, 8.09, 8.11, 8.15, 8.18, 8.22, 8.27, 8.30335})

    End Sub

    ''' <summary>
    ''' Returns a whole-degree T_Aussen that is always a valid heating row key, so it never yields a
    ''' sentinel. For example, -23.7 rounds to -24 and becomes -20 with the minimum hint, while 18.2
    ''' rounds to 18 and becomes 15 with the maximum hint.
    ''' </summary>
    Public Function GetT_Aussen_Heizen(ByVal i_dblT_Aussen As Double) As Integer
        Dim iT_Aussen As Integer


        ' Math.Round with zero digits rounds midpoints to even, so 2.5 gives 2, 3.5 gives 4 and
        ' -0.5 gives 0. CInt throws OverflowException for NaN or for values beyond the Integer
        ' range, so such input fails here before any limit check.
        iT_Aussen = CInt(Math.Round(i_dblT_Aussen, 0))
        ' The hint receives the limit itself, formatted by CFormatHelper with the Strom format,
        ' not the caller's original reading.
        If iT_Aussen < LIMIT_HEATING_MIN_T_AUSSEN Then
            iT_Aussen = LIMIT_HEATING_MIN_T_AUSSEN
            AddHinweis("HinweisAussenluftWPMinHeizen", CFormatHelper.Format(LIMIT_HEATING_MIN_T_AUSSEN, CFormatHelper.EStdFormat.Strom))
        End If

        ' After the first clamp the value is at least -20, so this check cannot also fire. Each
        ' call adds at most one T_Aussen hint.
        If iT_Aussen > LIMIT_HEATING_MAX_T_AUSSEN Then
            iT_Aussen = LIMIT_HEATING_MAX_T_AUSSEN
            AddHinweis("HinweisAussenluftWPMaxHeizen", CFormatHelper.Format(LIMIT_HEATING_MAX_T_AUSSEN, CFormatHelper.EStdFormat.Strom))
        End If

        Return iT_Aussen
    End Function

    ''' <summary>
    ''' Unlike T_Aussen, an out-of-range T_In_Register_WP is not clamped. It is replaced by
    ''' Int32.MinValue or Int32.MaxValue so callers can detect it and return NaN instead of reading
    ''' an edge column. Values from 10 to 24 come back as the rounded integer.
    ''' </summary>
    Public Function GetT_In_Register_WP_Heizen(ByVal i_dblT_In_Register_WP As Double) As Integer
        Dim iT_In_Register_WP As Integer


        ' Rounds to even on midpoints like GetT_Aussen_Heizen, so 15.5 becomes 16 and avoids the
        ' warning, while 14.5 becomes 14 and gets it.
        iT_In_Register_WP = CInt(Math.Round(i_dblT_In_Register_WP, 0))

        ' This test runs on the rounded value before any sentinel is substituted. VB's And
        ' evaluates both comparisons, which has no side effect here. For example, 12.5 rounds to
        ' 12, raises this warning and later maps to index 2.
        If iT_In_Register_WP >= LIMIT_HEATING_MIN_T_IN_REGISTER_WP And iT_In_Register_WP < LIMIT_HEATING_WRN_IN_REGISTER_WP Then
            AddHinweis("HinweisLufteintrittRegisterWPMinHeizen", CFormatHelper.Format(LIMIT_HEATING_WRN_IN_REGISTER_WP, CFormatHelper.EStdFormat.Strom))
        End If
        ' Below 10 the value becomes the MinValue sentinel, and the hint uses a different key from
        ' the warning above. A sentinel of MinValue cannot pass the next greater-than test, so at
        ' most one sentinel hint is added.
        If iT_In_Register_WP < LIMIT_HEATING_MIN_T_IN_REGISTER_WP Then
            iT_In_Register_WP = Int32.MinValue
            AddHinweis("HinweisLufteintrittVerfluessigerWPMinHeizen", CFormatHelper.Format(LIMIT_HEATING_MIN_T_IN_REGISTER_WP, CFormatHelper.EStdFormat.Strom))
        End If

        ' Above 24, for example 24.6 rounded to 25, the value becomes the MaxValue sentinel with
        ' its own hint key, and the lookup that called this method returns NaN.
        If iT_In_Register_WP > LIMIT_HEATING_MAX_T_IN_REGISTER_WP Then
            iT_In_Register_WP = Int32.MaxValue
            AddHinweis("HinweisLufteintrittVerfluessigerWPMaxHeizen", CFormatHelper.Format(LIMIT_HEATING_MAX_T_IN_REGISTER_WP, CFormatHelper.EStdFormat.Strom))
        End If

        Return iT_In_Register_WP
    End Function


    ''' <summary>
    ''' Cooling counterpart of GetT_Aussen_Heizen: rounds, then clamps into 10..40 with a hint at
    ''' either bound. For example, 5 becomes 10 with the minimum hint, and 40.4 rounds to 40 and
    ''' passes unchanged.
    ''' </summary>
    Public Function GetT_Aussen_Kuehlen(ByVal i_dblT_Aussen As Double) As Integer
        Dim iT_Aussen As Integer


        ' Same rounding rules as the heating version: midpoints round to even, and NaN or
        ' out-of-range doubles make CInt throw.
        iT_Aussen = CInt(Math.Round(i_dblT_Aussen, 0))
        If iT_Aussen < LIMIT_COOLING_MIN_T_AUSSEN Then
            iT_Aussen = LIMIT_COOLING_MIN_T_AUSSEN
            AddHinweis("HinweisAussenluftWPMinKuehlen", CFormatHelper.Format(LIMIT_COOLING_MIN_T_AUSSEN, CFormatHelper.EStdFormat.Strom))
        End If

        If iT_Aussen > LIMIT_COOLING_MAX_T_AUSSEN Then
            iT_Aussen = LIMIT_COOLING_MAX_T_AUSSEN
            AddHinweis("HinweisAussenluftWPMaxKuehlen", CFormatHelper.Format(LIMIT_COOLING_MAX_T_AUSSEN, CFormatHelper.EStdFormat.Strom))
        End If

        Return iT_Aussen
    End Function

    ''' <summary>
    ''' Cooling has no warning band. A rounded value from 14 to 25 is returned, and anything else
    ''' becomes a sentinel. For example, 25.4 gives 25 (index 11), while 25.6 rounds to 26 and
    ''' becomes Int32.MaxValue.
    ''' </summary>
    Public Function GetT_In_Register_WP_Kuehlen(ByVal i_dblT_In_Register_WP As Double) As Integer
        Dim iT_In_Register_WP As Integer


        iT_In_Register_WP = CInt(Math.Round(i_dblT_In_Register_WP, 0))
        ' Below 14 the value becomes Int32.MinValue, which the cooling lookups turn into NaN.
        If iT_In_Register_WP < LIMIT_COOLING_MIN_T_IN_REGISTER_WP Then
            iT_In_Register_WP = Int32.MinValue
            AddHinweis("HinweisLufteintrittVerfluessigerWPMinKuehlen", CFormatHelper.Format(LIMIT_COOLING_MIN_T_IN_REGISTER_WP, CFormatHelper.EStdFormat.Strom))
        End If

        ' Above 25 the value becomes Int32.MaxValue with its own hint key, again turned into NaN
        ' by the cooling lookups.
        If iT_In_Register_WP > LIMIT_COOLING_MAX_T_IN_REGISTER_WP Then
            iT_In_Register_WP = Int32.MaxValue
            AddHinweis("HinweisLufteintrittVerfluessigerWPMaxKuehlen", CFormatHelper.Format(LIMIT_COOLING_MAX_T_IN_REGISTER_WP, CFormatHelper.EStdFormat.Strom))
        End If

        Return iT_In_Register_WP
    End Function


    ''' <summary>
    ''' Heating lookup. T_Aussen is normalized before T_In_Register_WP, so its hint is added first.
    ''' Every call repeats both normalizations, so calling Heizleistung and LeistungsaufnahmeHeizen
    ''' with the same inputs makes each AddHinweis call twice.
    ''' </summary>
    Public Function Heizleistung(ByVal i_dblT_Aussen As Double, ByVal i_dblT_In_Register_WP As Double) As Double
        Dim iT_Aussen As Integer
        Dim iT_In_Register_WP As Integer


        ' Both helpers run every time. A NaN result therefore still comes with whatever T_Aussen
        ' hint applied.
        iT_Aussen = GetT_Aussen_Heizen(i_dblT_Aussen)
        iT_In_Register_WP = GetT_In_Register_WP_Heizen(i_dblT_In_Register_WP)
        ' GetT_Aussen_Heizen always returns a value within -20..15, so the iT_Aussen comparisons
        ' cannot match. NaN comes only from a T_In_Register_WP sentinel and passes into any
        ' arithmetic the caller does with the result.
        If iT_Aussen = Int32.MinValue Or iT_Aussen = Int32.MinValue Or iT_In_Register_WP = Int32.MinValue Or iT_In_Register_WP = Int32.MaxValue Then
            Return Double.NaN
        Else
            ' Worked case: inputs -3.4 and 17.6 round to -3 and 18. The key is "-3" and the index
            ' is 18 - 10 = 8, which returns 28.8 with no hint.
            Return dicHeizleistung.Value(CStr(iT_Aussen), iT_In_Register_WP - Milazo.RenteRa.CFRegisterWP.LIMIT_HEATING_MIN_T_IN_REGISTER_WP)
        End If
    End Function

    ''' <summary>
    ''' Filled by the shared constructor above with the same keys and row length as dicHeizleistung.
    ''' </summary>
    Public Shared dicLeistungsaufnahmeHeizen As CDictDblArray

    ''' <summary>
    ''' Same flow as Heizleistung, but reads dicLeistungsaufnahmeHeizen. For example, inputs 25 and
    ''' 12.5 give 15 (maximum hint) and 12 (warning hint). The key is "15" and the index is 2, which
    ''' returns 7.45.
    ''' </summary>
    Public Function LeistungsaufnahmeHeizen(ByVal i_dblT_Aussen As Double, ByVal i_dblT_In_Register_WP As Double) As Double
        Dim iT_Aussen As Integer
        Dim iT_In_Register_WP As Integer


        iT_Aussen = GetT_Aussen_Heizen(i_dblT_Aussen)
        iT_In_Register_WP = GetT_In_Register_WP_Heizen(i_dblT_In_Register_WP)
        ' As in Heizleistung, only an out-of-range T_In_Register_WP produces NaN here, since
        ' T_Aussen has already been clamped.
        If iT_Aussen = Int32.MinValue Or iT_Aussen = Int32.MinValue Or iT_In_Register_WP = Int32.MinValue Or iT_In_Register_WP = Int32.MaxValue Then
            Return Double.NaN
        Else
            ' The column offset uses the heating minimum of 10, so it lines up with the 15-entry
            ' rows of this grid.
            Return dicLeistungsaufnahmeHeizen.Value(CStr(iT_Aussen), iT_In_Register_WP - Milazo.RenteRa.CFRegisterWP.LIMIT_HEATING_MIN_T_IN_REGISTER_WP)
        End If
    End Function

    ''' <summary>
    ''' Filled by the shared constructor; 31 rows keyed "10" to "40", each with 12 columns.
    ''' </summary>
    Public Shared dicKuehlleistung As CDictDblArray

    ''' <summary>
    ''' Cooling lookup built from GetT_Aussen_Kuehlen and GetT_In_Register_WP_Kuehlen. Inputs 32 and
    ''' 20 give key "32" and index 6, which returns 29.05. Inputs 32 and 26 return NaN after the
    ''' maximum hint.
    ''' </summary>
    Public Function Kuehlleistung(ByVal i_dblT_Aussen As Double, ByVal i_dblT_In_Register_WP As Double) As Double
        Dim iT_Aussen As Integer
        Dim iT_In_Register_WP As Integer


        iT_Aussen = GetT_Aussen_Kuehlen(i_dblT_Aussen)
        iT_In_Register_WP = GetT_In_Register_WP_Kuehlen(i_dblT_In_Register_WP)
        ' GetT_Aussen_Kuehlen always returns a value from 10 to 40, so NaN here comes only from a
        ' T_In_Register_WP sentinel.
        If iT_Aussen = Int32.MinValue Or iT_Aussen = Int32.MinValue Or iT_In_Register_WP = Int32.MinValue Or iT_In_Register_WP = Int32.MaxValue Then
            Return Double.NaN
        Else
            ' The offset is the cooling minimum of 14, not the heating one, so indices 0 to 11
            ' match the 12-entry cooling rows.
            Return dicKuehlleistung.Value(CStr(iT_Aussen), iT_In_Register_WP - LIMIT_COOLING_MIN_T_IN_REGISTER_WP)
        End If
    End Function

    ''' <summary>
    ''' Filled by the shared constructor with the same keys and 12-column rows as dicKuehlleistung.
    ''' </summary>
    Public Shared dicLeistungsaufnahmeKuehlen As CDictDblArray

    ''' <summary>
    ''' Mirror of Kuehlleistung that reads dicLeistungsaufnahmeKuehlen. Inputs 5 and 25.4 become 10
    ''' (minimum hint) and 25. The key is "10" and the index is 11, which returns 5.1265.
    ''' </summary>
    Public Function LeistungsaufnahmeKuehlen(ByVal i_dblT_Aussen As Double, ByVal i_dblT_In_Register_WP As Double) As Double
        Dim iT_Aussen As Integer
        Dim iT_In_Register_WP As Integer


        iT_Aussen = GetT_Aussen_Kuehlen(i_dblT_Aussen)
        iT_In_Register_WP = GetT_In_Register_WP_Kuehlen(i_dblT_In_Register_WP)
        ' Only the T_In_Register_WP sentinels can trigger NaN here, and each call adds its hints
        ' again even when Kuehlleistung already ran with the same inputs.
        If iT_Aussen = Int32.MinValue Or iT_Aussen = Int32.MinValue Or iT_In_Register_WP = Int32.MinValue Or iT_In_Register_WP = Int32.MaxValue Then
            Return Double.NaN
        Else
            ' The key comes from CStr of the clamped T_Aussen and the column from T_In_Register_WP
            ' minus 14. Both always fall inside the grid once the sentinel check has passed.
            Return dicLeistungsaufnahmeKuehlen.Value(CStr(iT_Aussen), iT_In_Register_WP - LIMIT_COOLING_MIN_T_IN_REGISTER_WP)
        End If
    End Function
End Class
