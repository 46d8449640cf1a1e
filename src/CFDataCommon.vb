' Holds a fixed lookup table that maps a family and a type string to an image key, the names of
' that type's dxf, stp and pdf export files, and per-format lists of extra option files. Each row
' is built by one of the CDataCommonEntry constructors, which pass every file name through
' SetFileName so that each stored name ends in the extension of its format. GetImage,
' GetExportFile and GetExportFileOptionen all find a row through GetEntry by exact family and type
' match. When no row matches, they return an empty string or an empty array rather than Nothing.
' The table is built once in a shared initializer, and no method here changes it afterwards.
#Region "Imports"

Imports System.IO

#End Region

''' <summary>
''' Every member is Shared, so callers use the class name directly. Lookups are linear scans of
''' m_oFileResources, so the order of rows decides which row wins when two rows share a family and
''' type.
''' </summary>
Public Class CFDataCommon
#Region "Properties"
    ''' <summary>
    ''' Built once, the first time the class is used. Several rows repeat the same image key and
    ''' file base for different type strings, so renaming one resource file means editing every row
    ''' that repeats it. Rows written with one file base and one option list get the same names in
    ''' all three formats. The rows whose options are given as three separate arrays can have
    ''' different option lists per format, including empty ones. Type strings are matched exactly in
    ''' GetEntry, so spelling, case and the number of dashes must match what callers pass.
    ''' </summary>
    Private Shared m_oFileResources As CDataCommonEntry() = _
        {
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-6-K", "RP_6_K", "RP-6K RX V0", {"RP-6K RX V1", "RP-6K RX V2", "RP-6K RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-9-K", "RP_9_K", "RP-9K RX V0", {"RP-9K RX V1", "RP-9K RX V2", "RP-9K RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-9-M", "RP_9_M", "RP-9M RX V0", {"RP-9M RX V1", "RP-9M RX V2", "RP-9M RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-6AK", "RP_6_AK", "RP-6AK RX V0", {"RP-6AK RX V1", "RP-6AK RX V2", "RP-6AK RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-9AK", "RP_9_AK", "RP-9AK RX V0", {"RP-9AK RX V1", "RP-9AK RX V2", "RP-9AK RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-6SK", "RP_6_SK", "RP-6SK RX V0", {"RP-6SK RX V1", "RP-6SK RX V2", "RP-6SK RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-9RK", "RP_9_RK", "RP-9RK RX V0", {"RP-9RK RX V1", "RP-9RK RX V2", "RP-9RK RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RP-9SK", "RP_9_SK", "RP-9SK RX V0", {"RP-9SK RX V1", "RP-9SK RX V2", "RP-9SK RX V3", "W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-6-K", "TP_6_K", "TP-6K", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-9-K", "TP_9_K", "TP-9K", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-9-M", "TP_9_M", "TP-9M", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-6AK", "TP_6_AK", "TP-6AK", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-9AK", "TP_9_AK", "TP-9AK", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-6SK", "TP_6_SK", "TP-6SK", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-9RK", "TP_9_SRK", "TP-9SRK", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TP-9SK", "TP_9_SRK", "TP-9SRK", {"W_Pumpe"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RH-6B--RX", "RH_6", "RH-6B C RX V0", {"RH-6B C RX V1", "RH-6B C RX V2", "RH-6B C RX V3", "ASD-6", "FSD-6", "ZSD-6", "HG-6AB"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RH-6C--RX", "RH_6", "RH-6B C RX V0", {"RH-6B C RX V1", "RH-6B C RX V2", "RH-6B C RX V3", "ASD-6", "FSD-6", "ZSD-6", "HG-6C"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RH-9B--RX", "RH_9_C", "RH-9B C RX V0", {"RH-9B C RX V1", "RH-9B C RX V2", "RH-9B C RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9AB"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RH-9C--RX", "RH_9_C", "RH-9B C RX V0", {"RH-9B C RX V1", "RH-9B C RX V2", "RH-9B C RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9C"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RH-9D--RX", "RH_9_D", "RH-9D RX V0", {"RH-9D RX V1", "RH-9D RX V2", "RH-9D RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9D"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RC-6-C-RX", "RC_6", "RC-6C RX V0", {"RC-6C RX V1", "RC-6C RX V2", "RC-6C RX V3", "ASD-6", "FSD-6", "ZSD-6", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RC-9-C-RX", "RC_9_C", "RC-9C RX V0", {"RC-9C RX V1", "RC-9C RX V2", "RC-9C RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RC-9-D-RX", "RC_9_D", "RC-9D RX V0", {"RC-9D RX V1", "RC-9D RX V2", "RC-9D RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-6BC-RX", "RHC_6", "RHC-6BC CC RX V0", {"RHC-6BC CC RX V1", "RHC-6BC CC RX V2", "RHC-6BC CC RX V3", "ASD-6", "FSD-6", "ZSD-6", "HG-6AB", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-6CC-RX", "RHC_6", "RHC-6BC CC RX V0", {"RHC-6BC CC RX V1", "RHC-6BC CC RX V2", "RHC-6BC CC RX V3", "ASD-6", "FSD-6", "ZSD-6", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-9BC-RX", "RHC_9_BC_C", "RHC-9BC CC RX V0", {"RHC-9BC CC RX V1", "RHC-9BC CC RX V2", "RHC-9BC CC RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9AB", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-9BD-RX", "RHC_9_BC_D", "RHC-9BD CD RX V0", {"RHC-9BD CD RX V1", "RHC-9BD CD RX V2", "RHC-9BD CD RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9AB", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-9CC-RX", "RHC_9_BC_C", "RHC-9BC CC RX V0", {"RHC-9BC CC RX V1", "RHC-9BC CC RX V2", "RHC-9BC CC RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-9CD-RX", "RHC_9_BC_D", "RHC-9BD CD RX V0", {"RHC-9BD CD RX V1", "RHC-9BD CD RX V2", "RHC-9BD CD RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9C", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-9DC-RX", "RHC_9_D_C", "RHC-9DC RX V0", {"RHC-9DC RX V1", "RHC-9DC RX V2", "RHC-9DC RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9C", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "RHC-9DD-RX", "RHC_9_D_D", "RHC-9DD RX V0", {"RHC-9DD RX V1", "RHC-9DD RX V2", "RHC-9DD RX V3", "ASD-9", "FSD-9", "ZSD-9", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "R-6---RX", "R_6", "R-6 RX V0", {"R-6 RX V1", "R-6 RX V2", "R-6 RX V3", "ASD-6", "FSD-6", "ZSD-6"}),
        New CDataCommonEntry(CCommon.EFamilies.RoofVent, "R-9---RX", "R_9", "R-9 RX V0", {"R-9 RX V1", "R-9 RX V2", "R-9 RX V3", "ASD-9", "FSD-9", "ZSD-9"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MH-6A", "MH_6", "MH-6_TC", {"HG-6AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MH-6B", "MH_6", "MH-6_TC", {"HG-6AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MH-6C", "MH_6", "MH-6_TC", {"HG-6C"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MH-9A", "MH_9", "MH-9_TC", {"HG-9AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MH-9B", "MH_9", "MH-9_TC", {"HG-9AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MH-9C", "MH_9", "MH-9_TC", {"HG-9C"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MC-6-C", "MK_6_C", "MC-6_TC", {"HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MC-9-C", "MK_9_C", "MC-9C_TC", {"HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MC-9-D", "MK_9_D", "MC-9D_TC", {"HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-6AC", "MHC_6", "MHC-6ABC_C_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-6BC", "MHC_6", "MHC-6ABC_C_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-6CC", "MHC_6", "MHC-6ABC_C_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-9AC", "MHC_9ABC_C", "MHC-9ABC_C_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-9BC", "MHC_9ABC_C", "MHC-9ABC_C_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-9CC", "MHC_9ABC_C", "MHC-9ABC_C_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-9AD", "MHC_9ABC_D", "MHC-9ABC_D_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-9BD", "MHC_9ABC_D", "MHC-9ABC_D_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "MHC-9CD", "MHC_9ABC_D", "MHC-9ABC_D_TC"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TH-6A", "TH_6", "TH-6_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TH-6B", "TH_6", "TH-6_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TH-6C", "TH_6", "TH-6_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6C"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TH-9A", "TH_9", "TH-9_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TH-9B", "TH_9", "TH-9_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9AB"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TH-9C", "TH_9", "TH-9_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9C"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TC-6-C", "TC_6", "TC-6C_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TC-9-C", "TC_9C", "TC-9C_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TC-9-D", "TC_9D", "TC-9D_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-6AC", "THC_6", "THC-6ABC_C_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6AB", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-6BC", "THC_6", "THC-6ABC_C_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6AB", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-6CC", "THC_6", "THC-6ABC_C_TC", {"FK-6", "FFK-6", "USD-6", "AK-6", "HG-6C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-9AC", "THC_9AC_BC_CC", "THC-9ABC_C_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9AB", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-9BC", "THC_9AC_BC_CC", "THC-9ABC_C_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9AB", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-9CC", "THC_9AC_BC_CC", "THC-9ABC_C_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9C", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-9AD", "THC_9AD_BD_CD", "THC-9ABC_D_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9AB", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-9BD", "THC_9AD_BD_CD", "THC-9ABC_D_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9AB", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "THC-9CD", "THC_9AD_BD_CD", "THC-9ABC_D_TC", {"FK-9", "FFK-9", "USD-9", "AK-9", "HG-9C", "HG-9D", "KP"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TV-2", "TV_2", "TV-2"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TV-4", "TV_4", "TV-4"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TV-5", "TV_5", "TV-5"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TW-2", "TW_2", "TW-2"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TW-3", "TW_3", "TW-3"),
        New CDataCommonEntry(CCommon.EFamilies.TopVent, "TW-5", "TW_5", "TW-5"),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "MG-6/30", "MG_6_30", "MG-6_30", {"AZ-80", "AZ-80_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "MG-6/60", "MG_6_60", "MG-6_60", {"AZ-100", "AZ-100_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "MG-9/60", "MG_9_60", "MG-9_60", {"AZ-100", "AZ-100_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "DGV-6/30", "DGV_NGV_6_30", "DGV_NGV-6_30", {"FK-6", "USD-6", "AK-6", "AZ-80", "AZ-80_Einzel"}, {"FK-6", "USD-6", "AK-6"}, {"FK-6", "USD-6", "AK-6"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "DGV-6/60", "DGV_NGV_6_60", "DGV_NGV-6_60", {"FK-6", "USD-6", "AK-6", "AZ-100", "AZ-100_Einzel"}, {"FK-6", "USD-6", "AK-6"}, {"FK-6", "USD-6", "AK-6"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "DGV-9/60", "DGV_NGV_9_60", "DGV_NGV-9_60", {"FK-9", "USD-9", "AK-9", "AZ-100", "AZ-100_Einzel"}, {"FK-9", "USD-9", "AK-9"}, {"FK-9", "USD-9", "AK-9"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "NGV-6/30", "DGV_NGV_6_30", "DGV_NGV-6_30", {"FK-6", "USD-6", "AK-6", "AZ-80", "AZ-80_Einzel"}, {"FK-6", "USD-6", "AK-6"}, {"FK-6", "USD-6", "AK-6"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "NGV-6/60", "DGV_NGV_6_60", "DGV_NGV-6_60", {"FK-6", "USD-6", "AK-6", "AZ-100", "AZ-100_Einzel"}, {"FK-6", "USD-6", "AK-6"}, {"FK-6", "USD-6", "AK-6"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "NGV-9/60", "DGV_NGV_9_60", "DGV_NGV-9_60", {"FK-9", "USD-9", "AK-9", "AZ-100", "AZ-100_Einzel"}, {"FK-9", "USD-9", "AK-9"}, {"FK-9", "USD-9", "AK-9"}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "GV-3/10", "GV_3_10_20", "GV-3_10_20", {"AZ-80", "AZ-80_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "GV-3/20", "GV_3_10_20", "GV-3_10_20", {"AZ-80", "AZ-80_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "GV-3/30", "GV_3_30", "GV-3_30", {"AZ-80", "AZ-80_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "GV-5/40", "GV_5_40_50_60", "GV-5_40_50_60", {"AZ-100", "AZ-100_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "GV-5/50", "GV_5_40_50_60", "GV-5_40_50_60", {"AZ-100", "AZ-100_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.TopVentGas, "GV-5/60", "GV_5_40_50_60", "GV-5_40_50_60", {"AZ-100", "AZ-100_Einzel"}, {}, {}),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-SV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-SV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-SV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-HV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-HV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-HV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-SV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-SV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-SV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10A-HV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10B-HV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVH-10C-HV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-SV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-SV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-HV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-HV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-SV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-SV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10C-HV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PVC-10D-HV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PV-10-SV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PV-10-HV-AS", "PV_10_ABC_K1_AS", "PV-10-ABC-K1-AS"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PV-10-SV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH"),
        New CDataCommonEntry(CCommon.EFamilies.ProcessVent, "PV-10-HV-AH", "PV_10_ABC_K1_AH", "PV-10-ABC-K1-AH")
        }

    ''' <summary>
    ''' One row of the table. It is built once, and after that it is only read through the public
    ''' fields. The constructors differ only in whether the three formats share a base name and an
    ''' option list or get their own.
    ''' </summary>
    Public Class CDataCommonEntry
        Public eFamily As CCommon.EFamilies
        ''' <summary>
        ''' The lookup key within a family. It is compared exactly and with case sensitivity in
        ''' GetEntry.
        ''' </summary>
        Public strTyp As String
        ''' <summary>
        ''' Stored as given. No extension is added, unlike the export file names.
        ''' </summary>
        Public strImage As String
        ''' <summary>
        ''' Holds a name ending in dxf after SetFileName. It is empty only when the three-argument
        ''' constructor is used.
        ''' </summary>
        Public strDxf As String
        Public strStp As String
        Public strPdf As String
        ''' <summary>
        ''' These arrays hold option file names already normalised to the format's extension. They
        ''' are never Nothing after construction, because every constructor assigns an array, even
        ''' if it is an empty one.
        ''' </summary>
        Public astrDxfOptionen As String()
        Public astrStpOptionen As String()
        Public astrPdfOptionen As String()

        ''' <summary>
        ''' Takes a separate base name and a separate option list for each format. Each name is
        ''' normalised to its own extension, so passing "a.pdf" as the dxf name stores "a.dxf".
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_strImage As String, ByVal i_strDxf As String, ByVal i_strStp As String, ByVal i_strPdf As String, ByVal i_astrDxfOptionen As String(), ByVal i_astrStpOptionen As String(), ByVal i_astrPdfOptionen As String())
            eFamily = i_eFamily
            strTyp = i_strTyp
            strImage = i_strImage
            strDxf = SetFileName(i_strDxf, "dxf")
            strStp = SetFileName(i_strStp, "stp")
            strPdf = SetFileName(i_strPdf, "pdf")
            astrDxfOptionen = SetFileNames(i_astrDxfOptionen, "dxf")
            astrStpOptionen = SetFileNames(i_astrStpOptionen, "stp")
            astrPdfOptionen = SetFileNames(i_astrPdfOptionen, "pdf")
        End Sub

        ''' <summary>
        ''' Takes one base name for all three formats and gives no option files. For a base "N", the
        ''' row gets "N.dxf", "N.stp" and "N.pdf", and three empty option arrays.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_strImage As String, ByVal i_strDxfStpPdf As String)
            eFamily = i_eFamily
            strTyp = i_strTyp
            strImage = i_strImage
            strDxf = SetFileName(i_strDxfStpPdf, "dxf")
            strStp = SetFileName(i_strDxfStpPdf, "stp")
            strPdf = SetFileName(i_strDxfStpPdf, "pdf")
            astrDxfOptionen = {}
            astrStpOptionen = {}
            astrPdfOptionen = {}
        End Sub

        ''' <summary>
        ''' Takes one base name and one option list, shared by all three formats. For base "N" and
        ''' options {"O"}, the dxf side becomes "N.dxf" with {"O.dxf"}, and the stp and pdf sides
        ''' follow the same pattern. Each call to SetFileNames builds a new array, so the three
        ''' option arrays are separate objects.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_strImage As String, ByVal i_strDxfStpPdf As String, ByVal i_astrDxfStpPdfOptionen As String())
            eFamily = i_eFamily
            strTyp = i_strTyp
            strImage = i_strImage
            strDxf = SetFileName(i_strDxfStpPdf, "dxf")
            strStp = SetFileName(i_strDxfStpPdf, "stp")
            strPdf = SetFileName(i_strDxfStpPdf, "pdf")
            astrDxfOptionen = SetFileNames(i_astrDxfStpPdfOptionen, "dxf")
            astrStpOptionen = SetFileNames(i_astrDxfStpPdfOptionen, "stp")
            astrPdfOptionen = SetFileNames(i_astrDxfStpPdfOptionen, "pdf")
        End Sub

        ''' <summary>
        ''' Takes one base name for all formats but separate option lists per format. This lets one
        ''' format carry extra files that the others lack. Passing {} for a format leaves that
        ''' format with no option files.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_strImage As String, ByVal i_strDxfStpPdf As String, ByVal i_astrDxfOptionen As String(), ByVal i_astrStpOptionen As String(), ByVal i_astrPdfOptionen As String())
            eFamily = i_eFamily
            strTyp = i_strTyp
            strImage = i_strImage
            strDxf = SetFileName(i_strDxfStpPdf, "dxf")
            strStp = SetFileName(i_strDxfStpPdf, "stp")
            strPdf = SetFileName(i_strDxfStpPdf, "pdf")
            astrDxfOptionen = SetFileNames(i_astrDxfOptionen, "dxf")
            astrStpOptionen = SetFileNames(i_astrStpOptionen, "stp")
            astrPdfOptionen = SetFileNames(i_astrPdfOptionen, "pdf")
        End Sub

        ''' <summary>
        ''' Creates a row with an image key only. The export names are empty strings and the option
        ''' arrays are empty, so GetExportFile returns "" for this type, just as it does for an
        ''' unknown type.
        ''' </summary>
        Public Sub New(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_strImage As String)
            eFamily = i_eFamily
            strTyp = i_strTyp
            strImage = i_strImage
            strDxf = ""
            strStp = ""
            strPdf = ""
            astrDxfOptionen = {}
            astrStpOptionen = {}
            astrPdfOptionen = {}
        End Sub

        ''' <summary>
        ''' Keeps a name whose extension already contains the wanted one, compared without regard to
        ''' case. Otherwise it rebuilds the name as the file name without its extension, followed by
        ''' a dot and the wanted extension. Examples: "x V0" with "dxf" has no extension, so it
        ''' becomes "x V0.dxf". "a.pdf" with "dxf" becomes "a.dxf". "B.DXF" with "dxf" is returned
        ''' unchanged.
        ''' </summary>
        Public Function SetFileName(ByVal i_strName As String, ByVal i_strExtension As String) As String
            Dim strExtension As String = Path.GetExtension(i_strName)
            ' This is a substring test, not an equality test, so an existing extension such as
            ' ".dxf2" also counts as a match and is kept.
            If strExtension.ToLower.Contains(i_strExtension.ToLower) Then
                Return i_strName
            End If
            ' GetFileNameWithoutExtension drops any directory part and everything from the last
            ' dot onward. A base name with a dot inside it therefore loses the text after that
            ' dot: "a.b c" becomes "a.dxf". This is why names in the table avoid dots.
            Return String.Format("{0}.{1}", Path.GetFileNameWithoutExtension(i_strName), i_strExtension)
        End Function

        ''' <summary>
        ''' Applies SetFileName to each name in order and returns a new array of the same length. An
        ''' empty input array gives an empty array.
        ''' </summary>
        Public Function SetFileNames(ByVal i_strNames As String(), ByVal i_strExtension As String) As String()
            Dim lstNames As New List(Of String)
            For Each strName As String In i_strNames
                lstNames.Add(SetFileName(strName, i_strExtension))
            Next
            Return lstNames.ToArray
        End Function
    End Class

    ''' <summary>
    ''' Scans the table from the start and returns the first row whose family and type both match,
    ''' or Nothing if there is none. Every public lookup below depends on this and replaces Nothing
    ''' with an empty result.
    ''' </summary>
    Private Shared Function GetEntry(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String) As CDataCommonEntry
        Dim oEntry As CDataCommonEntry
        For Each oEntry In m_oFileResources
            ' String.Compare without options is case-sensitive and culture-aware, so "x-1" does
            ' not match "X-1". Because And is used rather than AndAlso, the string comparison runs
            ' even when the family already differs.
            If i_eFamily = oEntry.eFamily And String.Compare(i_strTyp, oEntry.strTyp) = 0 Then
                Return oEntry
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the shared array itself, not a copy. Replacing an element through this property
    ''' changes what every later lookup sees.
    ''' </summary>
    Public Shared ReadOnly Property FileResources() As CDataCommonEntry()
        Get
            Return m_oFileResources
        End Get
    End Property

    ''' <summary>
    ''' Takes its arguments but ignores them and always returns "". The Obsolete attribute makes the
    ''' compiler warn wherever it is still called.
    ''' </summary>
    <Obsolete("not supported anymore")>
    Public Shared Function GetSAPNr(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' Looks up the row through GetEntry and returns its image key as it was stored, without adding
    ''' an extension.
    ''' </summary>
    Public Shared Function GetImage(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String) As String
        Dim oEntry As CDataCommonEntry = CFDataCommon.GetEntry(i_eFamily, i_strTyp)
        If oEntry IsNot Nothing Then
            Return oEntry.strImage
        Else
            ' An unknown family or type gives "", so callers cannot tell a missing row from a row
            ' whose image key is empty.
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the main file name for the requested format from the matching row. The name already
    ''' carries its extension.
    ''' </summary>
    Public Shared Function GetExportFile(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_eExportType As CCommon.EExportFileTypes) As String
        Dim oEntry As CDataCommonEntry = CFDataCommon.GetEntry(i_eFamily, i_strTyp)
        If oEntry IsNot Nothing Then
            ' Only the DXF, STP and PDF values are handled. Any other export type falls out of the
            ' Select and reaches the final Return "".
            Select Case i_eExportType
                Case CCommon.EExportFileTypes.DXF
                    Return oEntry.strDxf
                Case CCommon.EExportFileTypes.STP
                    Return oEntry.strStp
                Case CCommon.EExportFileTypes.PDF
                    Return oEntry.strPdf
            End Select
        End If
        ' This covers both an unknown family or type and an export type not listed above.
        Return ""
    End Function

    ''' <summary>
    ''' Returns the option file names of the matching row for the requested format. This is the
    ''' row's own array, so changing its elements changes the table for every later caller.
    ''' </summary>
    Public Shared Function GetExportFileOptionen(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strTyp As String, ByVal i_eExportType As CCommon.EExportFileTypes) As String()
        Dim oEntry As CDataCommonEntry = CFDataCommon.GetEntry(i_eFamily, i_strTyp)
        If oEntry IsNot Nothing Then
            ' As in GetExportFile, an export type other than the three handled here falls through
            ' to the empty result.
            Select Case i_eExportType
                Case CCommon.EExportFileTypes.DXF
                    Return oEntry.astrDxfOptionen
                Case CCommon.EExportFileTypes.STP
                    Return oEntry.astrStpOptionen
                Case CCommon.EExportFileTypes.PDF
                    Return oEntry.astrPdfOptionen
            End Select
        End If
        ' A new empty array is returned rather than Nothing. Callers can loop over the result
        ' without checking it first, whether the type is unknown or simply has no options.
        Return {}
    End Function
#End Region
End Class
