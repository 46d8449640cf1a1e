' Provides the shared lookup tables and helpers that turn the program's enumerations into display
' texts and back. The enumerations cover energy kind, air handling, unit family, unit type,
' medium, fan speed, mounting, filter and orientation, and a per-unit input-mask table and
' wrappers around the Visual Basic settings store sit alongside them. Each table is an array of
' small structures that pair an enum value with a resource text id. The text functions scan the
' array and ask CFRessourcenmanager for the localized string, and the Get...List functions turn an
' array into a Dictionary keyed by the enum's integer value. A unit is identified by energy, air
' handling, family and unit type, and DEVICES and INPUTMASK_GENERIC list the same 21 combinations
' in the same order. GetFullPath renders a combination as a backslash-separated path of localized
' texts, and the TDeviceDescription string constructor parses such a path back, so both sides must
' run under the same language.
Imports System.Xml.XPath
Imports System.Math
Imports System.Collections.Generic

Public Class CCommon

	Public Shared APPLICATION_NAME As String = "HK-Select2019"
	Public Shared DATE_EXPIRED As New Date(2026, 12, 31)
       Public Shared CRLF_PLACEHOLDER As String = "<cr>"

       ''' <summary>
       ''' Filter string in the .NET file-dialog format, where description and pattern alternate and
       ''' are separated by "|". It therefore yields two choices: the *.hov pattern first, then all
       ''' files.
       ''' </summary>
       Public Shared FILE_FILTER As String = "Hovaldateien (*.hov)|*.hov|Alle Dateien (*.*)|*.*"

       ''' <summary>
       ''' Members take the implicit values 0 to 4 in declaration order. TDevice stores those
       ''' integers, DescriptionToEnergy returns them and the device tables compare them, so
       ''' inserting or reordering members shifts every stored or compared value.
       ''' </summary>
       Public Enum EEnergy
           HeatPump
           Central
           GasFired
           ProcessVent
           AdiabaticCooling
       End Enum

       Public Enum EExportFileTypes
           DXF
           STP
           PDF
       End Enum

       ''' <summary>
       ''' Pairs an energy kind with a resource text id and a fallback text. The table below is
       ''' built from these pairs, and the lookups only ever read it through Energy and Description.
       ''' </summary>
       Public Structure TEnergyDescription
           Private m_eEnergy As EEnergy
           Private m_strTextId As String
           Private m_strTextDef As String


           Public Sub New(ByVal i_eEnergy As EEnergy, ByVal i_strTextId As String, ByVal i_strTextDef As String)
               Me.m_eEnergy = i_eEnergy
               Me.m_strTextId = i_strTextId
               Me.m_strTextDef = i_strTextDef
           End Sub

           Friend ReadOnly Property Energy() As EEnergy
               Get
                   Return (Me.m_eEnergy)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property

           ''' <summary>
           ''' The text is resolved on every read, not cached, so it follows the resource manager's
           ''' current language. The fallback text is returned only when the id is empty; every
           ''' entry in ENERGY carries an id, so for that table the resource text is what comes
           ''' back.
           ''' </summary>
           Friend ReadOnly Property Description() As String
               Get
                   If Me.m_strTextId <> "" Then
                       Return (CFRessourcenmanager.GetInstance().GetText(Me.m_strTextId, CFRessourcenmanager.EResourceTypes.ResText))
                   Else
                       Return (Me.m_strTextDef)
                   End If
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' One entry per EEnergy member. Lookups match by value and return the first hit, so the
       ''' array order only matters if a value were listed twice. The array is a shared, writable
       ''' field that every lookup reads directly, so changing an entry changes all of them.
       ''' </summary>
       Public Shared ENERGY() As TEnergyDescription = { _
               New TEnergyDescription(EEnergy.HeatPump, "EEnergy_HeatPump", "Units with heat pump"), _
               New TEnergyDescription(EEnergy.Central, "EEnergy_Central", "Units with central energy suppply"), _
               New TEnergyDescription(EEnergy.GasFired, "EEnergy_GasFired", "Gas fired units"), _
               New TEnergyDescription(EEnergy.ProcessVent, "EEnergy_ProcessVent", "ProcessVent units"), _
               New TEnergyDescription(EEnergy.AdiabaticCooling, "EEnergy_AdiabaticCooling", "Adiabatic cooling units") _
       }

       ''' <summary>
       ''' Linear scan of ENERGY. It returns "???" for a value with no entry, for example the -1
       ''' that DescriptionToEnergy yields for unknown text.
       ''' </summary>
       Public Shared Function EnergyToDescription(ByVal i_eGroup As EEnergy) As String
           For Each sGroup As TEnergyDescription In ENERGY
               If sGroup.Energy = i_eGroup Then
                   Return (sGroup.Description)
               End If
           Next

           Return ("???")
       End Function

       ''' <summary>
       ''' Compares case-insensitively against the localized Description, not against the text id. A
       ''' string produced by EnergyToDescription therefore converts back only while the same
       ''' language is active.
       ''' </summary>
       Public Shared Function DescriptionToEnergy(ByVal i_strDescription As String) As EEnergy
           For Each sGroup As TEnergyDescription In ENERGY
               If String.Compare(sGroup.Description, i_strDescription, True) = 0 Then
                   Return (sGroup.Energy)
               End If
           Next

           ' -1 converted to EEnergy matches no declared member. Any comparison against a real
           ' member fails, which is how callers such as the path constructor end up with no match.
           Return (-1)
       End Function

       Public Enum EAirHandling
           SupplyAndExtractingAirHandlingUnits
           SupplyAirUnits
           RecirculationUnits
       End Enum

       ''' <summary>
       ''' Same pattern as TEnergyDescription: an air-handling value, its resource text id and a
       ''' fallback text used only when the id is empty.
       ''' </summary>
       Public Structure TAirHandlingDescription
           Private m_eAirHandling As EAirHandling
           Private m_strTextId As String
           Private m_strTextDef As String


           Public Sub New(ByVal i_eAirHandling As EAirHandling, ByVal i_strTextId As String, ByVal i_strTextDef As String)
               Me.m_eAirHandling = i_eAirHandling
               Me.m_strTextId = i_strTextId
               Me.m_strTextDef = i_strTextDef
           End Sub

           Friend ReadOnly Property AirHandling() As EAirHandling
               Get
                   Return (Me.m_eAirHandling)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property

           ''' <summary>
           ''' Resolved through the resource manager on each read, so the result depends on the
           ''' active language. All entries in AIRHANDLING have an id.
           ''' </summary>
           Friend ReadOnly Property Description() As String
               Get
                   If Me.m_strTextId <> "" Then
                       Return (CFRessourcenmanager.GetInstance().GetText(Me.m_strTextId, CFRessourcenmanager.EResourceTypes.ResText))
                   Else
                       Return (Me.m_strTextDef)
                   End If
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' One entry per EAirHandling member (values 0 to 2). Lookups scan by value, so the order
       ''' here does not matter.
       ''' </summary>
       Public Shared AIRHANDLING() As TAirHandlingDescription = { _
               New TAirHandlingDescription(EAirHandling.SupplyAndExtractingAirHandlingUnits, "EAirHandling_SupplyAndExtractingAirHandlingUnits", "Supply and extracting air handling units"), _
               New TAirHandlingDescription(EAirHandling.SupplyAirUnits, "EAirHandling_SupplyAirUnits", "Supply air units"), _
               New TAirHandlingDescription(EAirHandling.RecirculationUnits, "EAirHandling_RecirculationUnits", "Recirculation units") _
       }

       ''' <summary>
       ''' Returns "???" when the value is not in AIRHANDLING, including the -1 sentinel from
       ''' DescriptionToAirHandling.
       ''' </summary>
       Public Shared Function AirHandlingToDescription(ByVal i_eAirHandling As EAirHandling) As String
           For Each sAirHandling As TAirHandlingDescription In AIRHANDLING
               If sAirHandling.AirHandling = i_eAirHandling Then
                   Return (sAirHandling.Description)
               End If
           Next

           Return ("???")
       End Function

       ''' <summary>
       ''' Case-insensitive comparison against the localized text. Unknown text returns -1 converted
       ''' to EAirHandling, which equals no declared member.
       ''' </summary>
       Public Shared Function DescriptionToAirHandling(ByVal i_strDescription As String) As EAirHandling
           For Each sAirHandling As TAirHandlingDescription In AIRHANDLING
               If String.Compare(sAirHandling.Description, i_strDescription, True) = 0 Then
                   Return (sAirHandling.AirHandling)
               End If
           Next

           Return (-1)
       End Function

       ''' <summary>
       ''' RoofVent is 0, TopVentGas 1, TopVent 2 and ProcessVent 3. FAMILIES lists them in a
       ''' different order, which is harmless because lookups go by value.
       ''' </summary>
       Public Enum EFamilies
           RoofVent
           TopVentGas
           TopVent
           ProcessVent
       End Enum

       ''' <summary>
       ''' Unlike the energy and air-handling pairs, the text is fixed and not looked up in the
       ''' resources. Family names are therefore the same in every language, and none contains a
       ''' space, which the path parser relies on when it splits "Family Unit" at the blank.
       ''' </summary>
       Public Structure TFamilyDescription
           Private m_eFamily As EFamilies
           Private m_strDescription As String

           Public Sub New(ByVal i_eFamily As EFamilies, ByVal i_strDescription As String)
               Me.m_eFamily = i_eFamily
               Me.m_strDescription = i_strDescription
           End Sub

           Friend ReadOnly Property Family() As EFamilies
               Get
                   Return (Me.m_eFamily)
               End Get
           End Property

           Friend ReadOnly Property Description() As String
               Get
                   Return (Me.m_strDescription)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Each description equals the enum member's name.
       ''' </summary>
       Public Shared FAMILIES() As TFamilyDescription = { _
               New TFamilyDescription(EFamilies.TopVent, "TopVent"), _
               New TFamilyDescription(EFamilies.TopVentGas, "TopVentGas"), _
               New TFamilyDescription(EFamilies.RoofVent, "RoofVent"), _
               New TFamilyDescription(EFamilies.ProcessVent, "ProcessVent") _
       }

       ''' <summary>
       ''' Returns "???" for a family not in FAMILIES.
       ''' </summary>
       Public Shared Function FamiliyToDescription(ByVal i_eFamily As EFamilies) As String
           For Each sFamiliy As TFamilyDescription In FAMILIES
               If sFamiliy.Family = i_eFamily Then
                   Return (sFamiliy.Description)
               End If
           Next

           Return ("???")
       End Function

       ''' <summary>
       ''' Case-insensitive: "topvent" yields EFamilies.TopVent. Unknown text gives -1 converted to
       ''' EFamilies, which matches no device in DEVICES.
       ''' </summary>
       Public Shared Function DescriptionToFamiliy(ByVal i_strDescription As String) As EFamilies
           For Each sFamiliy As TFamilyDescription In FAMILIES
               If String.Compare(sFamiliy.Description, i_strDescription, True) = 0 Then
                   Return (sFamiliy.Family)
               End If
           Next

           Return (-1)
       End Function

       ''' <summary>
       ''' Each unit-type enum numbers its members from 0. R, MH, MG and PVH all equal 0, and RP and
       ''' GV both equal 3. A UnitType integer identifies a unit only together with its family,
       ''' energy and air handling, which is why every lookup below checks all four.
       ''' </summary>
       Public Enum ERoofVentDeviceTypes
           R
           RH
           RC
           RHC
           RP
       End Enum

       Public Enum ETopVentDeviceTypes
           MH
           MC
           MHC
           TH
           TC
           THC
           TV
           TW
           TP
       End Enum

       Public Enum ETopVentGasDeviceTypes
           MG
           DGV
           NGV
           GV
       End Enum

       Public Enum EProcessVentDeviceTypes
           PVH
           PVC
           PV
       End Enum

       ''' <summary>
       ''' The four-part key of a unit. Unit types from the family-specific enums are stored as
       ''' plain integers, so the structure can hold any family's type without knowing which enum it
       ''' came from.
       ''' </summary>
       <Serializable()> _
       Public Structure TDevice
           Private m_eEnergy As EEnergy
           Private m_eAirHandling As EAirHandling
           Private m_eFamily As EFamilies
           Private m_nUnitType As Integer

           Public Sub New(ByVal i_eEnergy As EEnergy, ByVal i_eAirHandling As EAirHandling, ByVal i_eFamily As EFamilies, ByVal i_nUnitType As Integer)
               Me.m_eEnergy = i_eEnergy
               Me.m_eAirHandling = i_eAirHandling
               Me.m_eFamily = i_eFamily
               Me.m_nUnitType = i_nUnitType
           End Sub

           Friend Property Energy() As EEnergy
               Get
                   Return (Me.m_eEnergy)
               End Get
               Set(ByVal i_eEnergy As EEnergy)
                   Me.m_eEnergy = i_eEnergy
               End Set
           End Property

           Friend Property AirHandling() As EAirHandling
               Get
                   Return (Me.m_eAirHandling)
               End Get
               Set(ByVal i_eAirHandling As EAirHandling)
                   Me.m_eAirHandling = i_eAirHandling
               End Set
           End Property

           Friend Property Family() As EFamilies
               Get
                   Return (Me.m_eFamily)
               End Get
               Set(ByVal i_eFamily As EFamilies)
                   Me.m_eFamily = i_eFamily
               End Set
           End Property

           Friend Property UnitType() As Integer
               Get
                   Return (Me.m_nUnitType)
               End Get
               Set(ByVal i_nUnitType As Integer)
                   Me.m_nUnitType = i_nUnitType
               End Set
           End Property
       End Structure

       ''' <summary>
       ''' A unit key with its short display text plus validity and active flags. The same type
       ''' serves the static DEVICES table, where each entry is valid, and the result of parsing a
       ''' path string, which may be invalid.
       ''' </summary>
       <Serializable()> _
       Public Structure TDeviceDescription
           Private m_bValid As Boolean
           Private m_bActive As Boolean
           Private m_oDevice As TDevice
           Private m_strDescription As String

           ''' <summary>
           ''' Table constructor: always marks the entry valid. The caller supplies the active flag,
           ''' which is True for every entry in DEVICES.
           ''' </summary>
           Public Sub New(ByVal i_eEnergy As EEnergy, ByVal i_eAirHandling As EAirHandling, ByVal i_eFamily As EFamilies, ByVal i_nUnitType As Integer, ByVal i_bActive As Boolean, ByVal i_strDescription As String)
               Me.m_oDevice = New TDevice(i_eEnergy, i_eAirHandling, i_eFamily, i_nUnitType)
               Me.m_strDescription = i_strDescription
               Me.m_bActive = i_bActive
               Me.m_bValid = True
           End Sub

           ''' <summary>
           ''' Parses a path of the form "&lt;energy text&gt;\&lt;air-handling
           ''' text&gt;\&lt;family&gt; &lt;unit&gt;", the format GetFullPath builds. For example,
           ''' "E\A\TopVent MH" (with E and A the current localized texts for Central and
           ''' SupplyAirUnits) splits into three parts, then "TopVent" and "MH". That matches the
           ''' DEVICES entry Central/SupplyAirUnits/TopVent/MH and gives a valid description with
           ''' UnitType 0.
           ''' </summary>
           Public Sub New(ByVal strFullPath As String)
               ' Active starts as True on every path, and Valid becomes True only when a DEVICES
               ' entry matches. An early return therefore leaves an active but invalid value whose
               ' device fields are all 0 and whose description is Nothing.
               Me.m_bActive = True
               Me.m_bValid = False

               If strFullPath.Length = 0 Then Return
               Dim astrParts() As String
               astrParts = Split(strFullPath, "\")
               ' A single segment cannot carry energy and air handling, so the value stays
               ' invalid.
               If astrParts.Length < 2 Then Return

               ' Both conversions use the localized texts, so a path saved under another language
               ' yields -1 here and no DEVICES entry can match.
               Dim eDeviceEnergy As EEnergy = CCommon.DescriptionToEnergy(astrParts(0))
               Dim eDeviceAirHandling As EAirHandling = CCommon.DescriptionToAirHandling(astrParts(1))

               Dim bFound As Boolean = False

               ' With exactly two segments, for example a path that names only energy and air
               ' handling, no unit is selected and the value stays invalid.
               If astrParts.Length > 2 Then
                   ' "TopVent MH" gives {"TopVent", "MH"}. A third segment without a blank has
                   ' fewer than two pieces and the value stays invalid. Any pieces after the
                   ' second are ignored.
                   Dim astrFamilyDeviceName As String() = Split(astrParts(2), " ")
                   If astrFamilyDeviceName.Length < 2 Then Return
                   Dim eFamily As EFamilies = CCommon.DescriptionToFamiliy(astrFamilyDeviceName(0))
                   For Each DeviceDesc As TDeviceDescription In DEVICES
                       ' All four parts must agree. The unit text is compared case-insensitively
                       ' against the table's short description, so "mh" also matches MH.
                       If DeviceDesc.Energy = eDeviceEnergy AndAlso DeviceDesc.AirHandling = eDeviceAirHandling AndAlso DeviceDesc.Family = eFamily AndAlso String.Compare(DeviceDesc.Description, astrFamilyDeviceName(1), True) = 0 Then
                           ' The unit type is taken from the matching table entry, not from the
                           ' text, and the description is normalised to the table's spelling.
                           Me.m_oDevice = New TDevice(eDeviceEnergy, eDeviceAirHandling, eFamily, DeviceDesc.UnitType)
                           Me.m_strDescription = DeviceDesc.Description
                           Me.m_bValid = True
                           bFound = True

                           Exit For
                       End If
                   Next
               End If
           End Sub

           ''' <summary>
           ''' True only for table entries and for paths that matched a DEVICES entry.
           ''' </summary>
           Public ReadOnly Property Valid() As Boolean
               Get
                   Return (Me.m_bValid)
               End Get
           End Property

           Public ReadOnly Property Active() As Boolean
               Get
                   Return (Me.m_bActive)
               End Get
           End Property

           ''' <summary>
           ''' The setters write into the embedded TDevice field of this value. Because
           ''' TDeviceDescription is a structure, a For Each variable over DEVICES is a copy, and
           ''' setting properties on it leaves the shared table unchanged.
           ''' </summary>
           Public Property Energy() As EEnergy
               Get
                   Return (Me.m_oDevice.Energy)
               End Get
               Set(ByVal i_eEnergy As EEnergy)
                   Me.m_oDevice.Energy = i_eEnergy
               End Set
           End Property

           Public Property AirHandling() As EAirHandling
               Get
                   Return (Me.m_oDevice.AirHandling)
               End Get
               Set(ByVal i_eAirHandling As EAirHandling)
                   Me.m_oDevice.AirHandling = i_eAirHandling
               End Set
           End Property

           Public Property Family() As EFamilies
               Get
                   Return (Me.m_oDevice.Family)
               End Get
               Set(ByVal i_eFamily As EFamilies)
                   Me.m_oDevice.Family = i_eFamily
               End Set
           End Property

           Public Property UnitType() As Integer
               Get
                   Return (Me.m_oDevice.UnitType)
               End Get
               Set(ByVal i_nUnitType As Integer)
                   Me.m_oDevice.UnitType = i_nUnitType
               End Set
           End Property

           Public Property Description() As String
               Get
                   Return (Me.m_strDescription)
               End Get
               Set(ByVal i_strDescription As String)
                   Me.m_strDescription = i_strDescription
               End Set
           End Property
       End Structure

       ''' <summary>
       ''' All 21 valid unit combinations. The descriptions are distinct, so GetFullPath(String)
       ''' finds at most one entry. The order matches INPUTMASK_GENERIC entry for entry.
       ''' </summary>
       Public Shared DEVICES() As TDeviceDescription = { _
           New TDeviceDescription(EEnergy.HeatPump, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RP, True, "RP"), _
           New TDeviceDescription(EEnergy.HeatPump, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TP, True, "TP"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RH, True, "RH"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RC, True, "RC"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RHC, True, "RHC"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.R, True, "R"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAirUnits, EFamilies.TopVent, ETopVentDeviceTypes.MH, True, "MH"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAirUnits, EFamilies.TopVent, ETopVentDeviceTypes.MC, True, "MC"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.SupplyAirUnits, EFamilies.TopVent, ETopVentDeviceTypes.MHC, True, "MHC"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TH, True, "TH"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TC, True, "TC"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.THC, True, "THC"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TV, True, "TV"), _
           New TDeviceDescription(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TW, True, "TW"), _
           New TDeviceDescription(EEnergy.GasFired, EAirHandling.SupplyAirUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.MG, True, "MG"), _
           New TDeviceDescription(EEnergy.GasFired, EAirHandling.RecirculationUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.DGV, True, "DGV"), _
           New TDeviceDescription(EEnergy.GasFired, EAirHandling.RecirculationUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.NGV, True, "NGV"), _
           New TDeviceDescription(EEnergy.GasFired, EAirHandling.RecirculationUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.GV, True, "GV"), _
           New TDeviceDescription(EEnergy.ProcessVent, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.ProcessVent, EProcessVentDeviceTypes.PVH, True, "PVH"), _
           New TDeviceDescription(EEnergy.ProcessVent, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.ProcessVent, EProcessVentDeviceTypes.PVC, True, "PVC"), _
           New TDeviceDescription(EEnergy.ProcessVent, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.ProcessVent, EProcessVentDeviceTypes.PV, True, "PV") _
       }

       ''' <summary>
       ''' Returns the path for the first DEVICES entry whose four key parts all match, or an empty
       ''' string when none does.
       ''' </summary>
       Public Shared Function GetFullPath(ByVal i_eEnergy As EEnergy, ByVal i_eAirHandling As EAirHandling, ByVal i_eFamily As EFamilies, ByVal i_nUnitType As Integer) As String
           Dim strFullPath As String = ""

           For Each sDevice As TDeviceDescription In DEVICES
               If sDevice.Energy <> i_eEnergy Then Continue For
               If sDevice.AirHandling <> i_eAirHandling Then Continue For
               If sDevice.Family <> i_eFamily Then Continue For
               If sDevice.UnitType <> i_nUnitType Then Continue For

               ' The format puts a backslash between energy, air handling and family, and a blank
               ' before the unit text. The first two are localized through the resource manager,
               ' while the family and unit texts are fixed. The result is what the
               ' TDeviceDescription(String) constructor parses.
               strFullPath = String.Format("{0}\{1}\{2} {3}", EnergyToDescription(sDevice.Energy), AirHandlingToDescription(sDevice.AirHandling), FamiliyToDescription(sDevice.Family), sDevice.Description)
               Return (strFullPath)
           Next

           Return (strFullPath)
       End Function
       ''' <summary>
       ''' Looks a unit up by its short description alone, such as "RHC". The comparison is
       ''' case-sensitive, so "rhc" returns an empty string, unlike the case-insensitive match in
       ''' the path constructor.
       ''' </summary>
       Public Shared Function GetFullPath(ByVal i_strFamily As String) As String
           Dim strFullPath As String = ""

           For Each sDevice As TDeviceDescription In DEVICES
               If String.Compare(sDevice.Description, i_strFamily) <> 0 Then Continue For

               strFullPath = String.Format("{0}\{1}\{2} {3}", EnergyToDescription(sDevice.Energy), AirHandlingToDescription(sDevice.AirHandling), FamiliyToDescription(sDevice.Family), sDevice.Description)
               Return (strFullPath)
           Next

           Return (strFullPath)
       End Function

       ' check if a mask is enabled
       Public Shared Function HasAnyEnabledFields(ByVal i_strMask As String) As Boolean
           ' Masks are strings of "0" and "1" characters, read left to right from position 1. An
           ' empty mask counts as having no enabled field. For example, "0011000" returns True at
           ' position 3, and "0000000" returns False after checking all seven characters.
           If i_strMask.Length = 0 Then Return (False)

           Dim strBit As String
           For nBit As Integer = 1 To i_strMask.Length
               strBit = Mid(i_strMask, nBit, 1)

               ' CBool converts the one-character string numerically, so "1" gives True and "0"
               ' gives False. A character that is not a number raises an InvalidCastException,
               ' which is not caught here.
               If CBool(strBit) = True Then Return (True)
           Next

           Return (False)
       End Function
       ' check if a bit in a mask is enabled
       Public Shared Function IsBitEnabled(ByVal i_strMask As String, ByVal i_nBit As Integer) As Boolean
           ' i_nBit is 1-based and addresses the same positions as HasAnyEnabledFields. A position
           ' past the end of the mask reads as disabled instead of failing. For example, bit 8 of
           ' a seven-character mask returns False.
           If i_strMask.Length < i_nBit Then Return (False)

           ' Mid raises an ArgumentException for a start position below 1, so callers must pass
           ' i_nBit >= 1. For "1011000", bit 2 reads "0" (False) and bit 3 reads "1" (True).
           Dim strBit As String = Mid(i_strMask, i_nBit, 1)

           Return (CBool(strBit))
       End Function

       ''' <summary>
       ''' Values run from 0 (Water) to 5 (EthyleneGlycol40). The lists below use subsets, so the
       ''' integer keys they produce are not contiguous.
       ''' </summary>
       Public Enum EMedium
           Water
           EthyleneGlycol20
           EthyleneGlycol25
           EthyleneGlycol30
           EthyleneGlycol35
           EthyleneGlycol40
       End Enum

       Public Structure TMediumDescription
           Private m_eMedium As EMedium
           Private m_strTextId As String

           Public Sub New(ByVal i_eMedium As EMedium, ByVal i_strTextId As String)
               Me.m_eMedium = i_eMedium
               Me.m_strTextId = i_strTextId
           End Sub

           Friend ReadOnly Property Medium() As EMedium
               Get
                   Return (Me.m_eMedium)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Dictionary keys from this list are 0, 1, 3 and 5 (Water, 20, 30, 40).
       ''' </summary>
       Public Shared MEDIUM_LIST() As TMediumDescription = { _
           New TMediumDescription(EMedium.Water, "EMedium_Water"), _
           New TMediumDescription(EMedium.EthyleneGlycol20, "EMedium_EthyleneGlycol20"), _
           New TMediumDescription(EMedium.EthyleneGlycol30, "EMedium_EthyleneGlycol30"), _
           New TMediumDescription(EMedium.EthyleneGlycol40, "EMedium_EthyleneGlycol40") _
       }
       ''' <summary>
       ''' Variant list for the TV-specific getter, with keys 0, 2, 3 and 4 (Water, 25, 30, 35).
       ''' </summary>
       Public Shared MEDIUM_LIST_TV() As TMediumDescription = { _
           New TMediumDescription(EMedium.Water, "EMedium_Water"), _
           New TMediumDescription(EMedium.EthyleneGlycol25, "EMedium_EthyleneGlycol25"), _
           New TMediumDescription(EMedium.EthyleneGlycol30, "EMedium_EthyleneGlycol30"), _
           New TMediumDescription(EMedium.EthyleneGlycol35, "EMedium_EthyleneGlycol35") _
       }
       ''' <summary>
       ''' Covers every EMedium member, so GetMediumAsText can name a medium even if it is missing
       ''' from the list that was offered.
       ''' </summary>
       Public Shared MEDIUM_LIST_FULL() As TMediumDescription = { _
           New TMediumDescription(EMedium.Water, "EMedium_Water"), _
           New TMediumDescription(EMedium.EthyleneGlycol20, "EMedium_EthyleneGlycol20"), _
           New TMediumDescription(EMedium.EthyleneGlycol25, "EMedium_EthyleneGlycol25"), _
           New TMediumDescription(EMedium.EthyleneGlycol30, "EMedium_EthyleneGlycol30"), _
           New TMediumDescription(EMedium.EthyleneGlycol35, "EMedium_EthyleneGlycol35"), _
           New TMediumDescription(EMedium.EthyleneGlycol40, "EMedium_EthyleneGlycol40") _
       }

       ''' <summary>
       ''' Builds a dictionary of enum value to localized text in array order. Dictionary.Add throws
       ''' on a duplicate key, so each medium may appear only once in MEDIUM_LIST.
       ''' </summary>
       Public Shared Function GetMediumList() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sFanSpeed As TMediumDescription In MEDIUM_LIST
               oDictionary.Add(sFanSpeed.Medium, CFRessourcenmanager.GetInstance().GetText(sFanSpeed.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function
       ''' <summary>
       ''' Same as GetMediumList but reads MEDIUM_LIST_TV, so the keys are 0, 2, 3 and 4.
       ''' </summary>
       Public Shared Function GetMediumList_TV() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sFanSpeed As TMediumDescription In MEDIUM_LIST_TV
               oDictionary.Add(sFanSpeed.Medium, CFRessourcenmanager.GetInstance().GetText(sFanSpeed.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Searches the full list so that any member resolves. "???" appears only for an integer
       ''' outside the enum.
       ''' </summary>
       Public Shared Function GetMediumAsText(ByVal i_eMedium As EMedium) As String
           For Each sMedium As TMediumDescription In MEDIUM_LIST_FULL
               If sMedium.Medium = i_eMedium Then
                   Return (CFRessourcenmanager.GetInstance().GetText(sMedium.TextId, CFRessourcenmanager.EResourceTypes.ResText))
               End If
           Next

           Return ("???")
       End Function

       ''' <summary>
       ''' Keys 0 to 4 map to the strings "0", "5", "10", "15" and "20". A selected key therefore
       ''' has to be translated back to its number through this dictionary.
       ''' </summary>
       Public Shared Function GetTRaumList_TV() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           Dim nIdx As Integer = 0
           oDictionary.Add(nIdx, String.Format("{0}", 0))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 5))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 10))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 15))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 20))
           nIdx += 1

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Keys 0 to 3 map to "5", "10", "15" and "20". Key 0 here means "5", while in
       ''' GetTRaumList_TV it means "0", so keys from the two lists cannot be swapped.
       ''' </summary>
       Public Shared Function GetTRaumList_TW() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           Dim nIdx As Integer = 0
           oDictionary.Add(nIdx, String.Format("{0}", 5))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 10))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 15))
           nIdx += 1
           oDictionary.Add(nIdx, String.Format("{0}", 20))
           nIdx += 1

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Produces "flow/return" pairs, with flow running from 40 to 90 in steps of 5 and three
       ''' return values per flow. That makes 11 × 3 = 33 entries keyed 0 to 32.
       ''' </summary>
       Public Shared Function GetFlowReturnList_TV() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)
           Dim nMaxFlow As Integer = 40
           Dim nMaxReturn As Integer = 90
           Dim nMaxDelta As Integer = 20
           Dim nMinDelta As Integer = 10
           Dim nStep As Integer = 5

           Dim nIdx As Integer = 0
           ' nMaxReturn (90) serves as the upper bound of the flow loop, so the last flow value is
           ' 90.
           For nFlow As Integer = nMaxFlow To nMaxReturn Step nStep
               Dim nMaxReturn_Flux As Integer = nFlow - nMaxDelta
               Dim nMinReturn_Flux As Integer = nFlow - nMinDelta

               ' Return runs from flow − 20 up to flow − 10 in steps of 5. For flow 40 that gives
               ' "40/20", "40/25" and "40/30" at keys 0 to 2, and for flow 90 it gives "90/70",
               ' "90/75" and "90/80" at keys 30 to 32.
               For nReturn As Integer = nMaxReturn_Flux To nMinReturn_Flux Step nStep
                   oDictionary.Add(nIdx, String.Format("{0}/{1}", nFlow, nReturn))
                   nIdx += 1
               Next
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Same constants and loops as GetFlowReturnList_TV, so it yields the identical 33 entries.
       ''' Changing one list does not change the other.
       ''' </summary>
       Public Shared Function GetFlowReturnList_TW() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           Dim nMaxFlow As Integer = 40
           Dim nMaxReturn As Integer = 90
           Dim nMaxDelta As Integer = 20
           Dim nMinDelta As Integer = 10
           Dim nStep As Integer = 5

           Dim nIdx As Integer = 0
           For nFlow As Integer = nMaxFlow To nMaxReturn Step nStep
               Dim nMaxReturn_Flux As Integer = nFlow - nMaxDelta
               Dim nMinReturn_Flux As Integer = nFlow - nMinDelta

               For nReturn As Integer = nMaxReturn_Flux To nMinReturn_Flux Step nStep
                   oDictionary.Add(nIdx, String.Format("{0}/{1}", nFlow, nReturn))
                   nIdx += 1
               Next
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Speed1 to Speed3 are 0, 1, 2 and 3, and Speed1and2 sits at 2, before Speed3.
       ''' </summary>
       Public Enum EFanSpeed
           Speed1
           Speed2
           Speed1and2
           Speed3
       End Enum

       Public Structure TFanSpeedDescription
           Private m_eFanSpeed As EFanSpeed
           Private m_strTextId As String

           Public Sub New(ByVal i_eFanSpeed As EFanSpeed, ByVal i_strTextId As String)
               Me.m_eFanSpeed = i_eFanSpeed
               Me.m_strTextId = i_strTextId
           End Sub

           Friend ReadOnly Property FanSpeed() As EFanSpeed
               Get
                   Return (Me.m_eFanSpeed)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Offered choices without Speed3, so GetFanSpeedList returns keys 0 to 2.
       ''' </summary>
       Public Shared FANSPEED_LIST() As TFanSpeedDescription = { _
           New TFanSpeedDescription(EFanSpeed.Speed1, "EFanSpeed_Speed1"), _
           New TFanSpeedDescription(EFanSpeed.Speed2, "EFanSpeed_Speed2"), _
           New TFanSpeedDescription(EFanSpeed.Speed1and2, "EFanSpeed_Speed1and2") _
       }
       ''' <summary>
       ''' Includes Speed3 so that a stored Speed3 can still be shown as text.
       ''' </summary>
       Public Shared FANSPEED_LIST_FULL() As TFanSpeedDescription = { _
           New TFanSpeedDescription(EFanSpeed.Speed1, "EFanSpeed_Speed1"), _
           New TFanSpeedDescription(EFanSpeed.Speed2, "EFanSpeed_Speed2"), _
           New TFanSpeedDescription(EFanSpeed.Speed1and2, "EFanSpeed_Speed1and2"), _
           New TFanSpeedDescription(EFanSpeed.Speed3, "EFanSpeed_Speed3") _
       }

       ''' <summary>
       ''' Enum value to localized text, in FANSPEED_LIST order. Speed3 is never offered here.
       ''' </summary>
       Public Shared Function GetFanSpeedList() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sFanSpeed As TFanSpeedDescription In FANSPEED_LIST
               oDictionary.Add(sFanSpeed.FanSpeed, CFRessourcenmanager.GetInstance().GetText(sFanSpeed.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Reads the full list, so every EFanSpeed member resolves. Only integers outside the enum
       ''' give "???".
       ''' </summary>
       Public Shared Function GetFanSpeedAsText(ByVal i_eFanSpeed As EFanSpeed) As String
           For Each sFanSpeed As TFanSpeedDescription In FANSPEED_LIST_FULL
               If sFanSpeed.FanSpeed = i_eFanSpeed Then
                   Return (CFRessourcenmanager.GetInstance().GetText(sFanSpeed.TextId, CFRessourcenmanager.EResourceTypes.ResText))
               End If
           Next

           Return ("???")
       End Function

       Public Enum EMounting
           Wall
           Ceiling
       End Enum

       Public Structure TMountingDescription
           Private m_eMounting As EMounting
           Private m_strTextId As String

           Public Sub New(ByVal i_eMounting As EMounting, ByVal i_strTextId As String)
               Me.m_eMounting = i_eMounting
               Me.m_strTextId = i_strTextId
           End Sub

           Friend ReadOnly Property Mounting() As EMounting
               Get
                   Return (Me.m_eMounting)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Both mounting functions read this one list, so keys are 0 (Wall) and 1 (Ceiling).
       ''' </summary>
       Public Shared MOUNTING_LIST() As TMountingDescription = { _
           New TMountingDescription(EMounting.Wall, "EMounting_Wall"), _
           New TMountingDescription(EMounting.Ceiling, "EMounting_Ceiling") _
       }

       Public Shared Function GetMountingList() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sMounting As TMountingDescription In MOUNTING_LIST
               oDictionary.Add(sMounting.Mounting, CFRessourcenmanager.GetInstance().GetText(sMounting.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Returns "???" only for a value outside EMounting.
       ''' </summary>
       Public Shared Function GetMountingAsText(ByVal i_eMounting As EMounting) As String
           For Each sMounting As TMountingDescription In MOUNTING_LIST
               If sMounting.Mounting = i_eMounting Then
                   Return (CFRessourcenmanager.GetInstance().GetText(sMounting.TextId, CFRessourcenmanager.EResourceTypes.ResText))
               End If
           Next

           Return ("???")
       End Function

       ''' <summary>
       ''' None is 0, Filter 1 and FlatFilter 2.
       ''' </summary>
       Public Enum EFilter
           None
           Filter
           FlatFilter
       End Enum

       Public Structure TFilterDescription
           Private m_eFilter As EFilter
           Private m_strTextId As String

           Public Sub New(ByVal i_eFilter As EFilter, ByVal i_strTextId As String)
               Me.m_eFilter = i_eFilter
               Me.m_strTextId = i_strTextId
           End Sub

           Friend ReadOnly Property Filter() As EFilter
               Get
                   Return (Me.m_eFilter)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property
       End Structure

       Public Shared FILTER_LIST() As TFilterDescription = { _
           New TFilterDescription(EFilter.None, "EFilter_None"), _
           New TFilterDescription(EFilter.Filter, "EFilter_Filter"), _
           New TFilterDescription(EFilter.FlatFilter, "EFilter_FlatFilter") _
       }
       ''' <summary>
       ''' Reduced choice without the plain filter, so its dictionary keys are 0 and 2, not 0 and 1.
       ''' </summary>
       Public Shared FILTER_LISTFFK() As TFilterDescription = { _
           New TFilterDescription(EFilter.None, "EFilter_None"), _
           New TFilterDescription(EFilter.FlatFilter, "EFilter_FlatFilter") _
       }

       ''' <summary>
       ''' Offers all three filters, keyed 0 to 2.
       ''' </summary>
       Public Shared Function GetFilterList() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sFilter As TFilterDescription In FILTER_LIST
               oDictionary.Add(sFilter.Filter, CFRessourcenmanager.GetInstance().GetText(sFilter.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function
       ''' <summary>
       ''' Same build as GetFilterList but from FILTER_LISTFFK, so callers get keys 0 and 2.
       ''' </summary>
       Public Shared Function GetFilterListFFK() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sFilter As TFilterDescription In FILTER_LISTFFK
               oDictionary.Add(sFilter.Filter, CFRessourcenmanager.GetInstance().GetText(sFilter.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Uses the full FILTER_LIST, so it also names FlatFilter and None chosen from the reduced
       ''' list.
       ''' </summary>
       Public Shared Function GetFilterAsText(ByVal i_eFilter As EFilter) As String
           For Each sFilter As TFilterDescription In FILTER_LIST
               If sFilter.Filter = i_eFilter Then
                   Return (CFRessourcenmanager.GetInstance().GetText(sFilter.TextId, CFRessourcenmanager.EResourceTypes.ResText))
               End If
           Next

           Return ("???")
       End Function

       Public Enum EOrientation
           Vertical
           Horizontal
       End Enum

       Public Structure TOrientationDescription
           Private m_eOrientation As EOrientation
           Private m_strTextId As String

           Public Sub New(ByVal i_eOrientation As EOrientation, ByVal i_strTextId As String)
               Me.m_eOrientation = i_eOrientation
               Me.m_strTextId = i_strTextId
           End Sub

           Friend ReadOnly Property Orientation() As EOrientation
               Get
                   Return (Me.m_eOrientation)
               End Get
           End Property

           Friend ReadOnly Property TextId() As String
               Get
                   Return (Me.m_strTextId)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Keys are 0 (Vertical) and 1 (Horizontal). Both orientation functions use this list.
       ''' </summary>
       Public Shared ORIENTATION_LIST() As TOrientationDescription = { _
           New TOrientationDescription(EOrientation.Vertical, "EOrientation_Vertical"), _
           New TOrientationDescription(EOrientation.Horizontal, "EOrientation_Horizontal") _
       }

       Public Shared Function GetOrientationList() As Dictionary(Of Integer, String)
           Dim oDictionary As New Dictionary(Of Integer, String)

           For Each sOrientation As TOrientationDescription In ORIENTATION_LIST
               oDictionary.Add(sOrientation.Orientation, CFRessourcenmanager.GetInstance().GetText(sOrientation.TextId, CFRessourcenmanager.EResourceTypes.ResText))
           Next

           Return (oDictionary)
       End Function

       ''' <summary>
       ''' Returns "???" only for a value outside EOrientation.
       ''' </summary>
       Public Shared Function GetOrientationAsText(ByVal i_eOrientation As EOrientation) As String
           For Each sOrientation As TOrientationDescription In ORIENTATION_LIST
               If sOrientation.Orientation = i_eOrientation Then
                   Return (CFRessourcenmanager.GetInstance().GetText(sOrientation.TextId, CFRessourcenmanager.EResourceTypes.ResText))
               End If
           Next

           Return ("???")
       End Function

       ''' <summary>
       ''' A unit key plus four masks: which heating and cooling input fields are enabled and which
       ''' are mandatory. Positions are read with IsBitEnabled, starting at 1. Every mask in
       ''' INPUTMASK_GENERIC is seven characters long.
       ''' </summary>
       Public Structure TInputMask
           Private m_oDevice As TDevice
           Private m_strMaskHeatEnable As String
           Private m_strMaskHeatMust As String
           Private m_strMaskCoolEnable As String
           Private m_strMaskCoolMust As String

           Public Sub New(ByVal i_eEnergy As EEnergy, ByVal i_eAirHandling As EAirHandling, ByVal i_eFamily As EFamilies, ByVal i_nUnitType As Integer, ByVal i_strMaskHeatEnable As String, ByVal i_strMaskHeatMust As String, ByVal i_strMaskCoolEnable As String, ByVal i_strMaskCoolMust As String)
               Me.m_oDevice = New TDevice(i_eEnergy, i_eAirHandling, i_eFamily, i_nUnitType)
               Me.m_strMaskHeatEnable = i_strMaskHeatEnable
               Me.m_strMaskCoolEnable = i_strMaskCoolEnable
               Me.m_strMaskHeatMust = i_strMaskHeatMust
               Me.m_strMaskCoolMust = i_strMaskCoolMust
           End Sub

           Friend ReadOnly Property Device() As TDevice
               Get
                   Return (Me.m_oDevice)
               End Get
           End Property

           Friend ReadOnly Property Energy() As EEnergy
               Get
                   Return (Me.m_oDevice.Energy)
               End Get
           End Property

           Friend ReadOnly Property AirHandling() As EAirHandling
               Get
                   Return (Me.m_oDevice.AirHandling)
               End Get
           End Property

           Friend ReadOnly Property Family() As EFamilies
               Get
                   Return (Me.m_oDevice.Family)
               End Get
           End Property

           Friend ReadOnly Property UnitType() As Integer
               Get
                   Return (Me.m_oDevice.UnitType)
               End Get
           End Property

           Friend ReadOnly Property MaskHeatEnable() As String
               Get
                   Return (Me.m_strMaskHeatEnable)
               End Get
           End Property

           Friend ReadOnly Property MaskHeatMust() As String
               Get
                   Return (Me.m_strMaskHeatMust)
               End Get
           End Property

           Friend ReadOnly Property MaskCoolEnable() As String
               Get
                   Return (Me.m_strMaskCoolEnable)
               End Get
           End Property

           Friend ReadOnly Property MaskCoolMust() As String
               Get
                   Return (Me.m_strMaskCoolMust)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Extends TInputMask with flags for the heating and cooling medium inputs and a flag for
       ''' hiding the medium when it is disabled. The table below holds one entry per unit
       ''' combination.
       ''' </summary>
       Public Structure TInputMaskGeneric
           Private m_oInputMask As TInputMask
           Private m_bEnableMediumHeat As Boolean
           Private m_bEnableMediumCool As Boolean
           Private m_bHideMediumWhenDisabled As Boolean

           Public Sub New(ByVal i_eEnergy As EEnergy, ByVal i_eAirHandling As EAirHandling, ByVal i_eFamily As EFamilies, ByVal i_nUnitType As Integer, ByVal i_strMaskHeatEnable As String, ByVal i_strMaskHeatMust As String, ByVal i_bEnableMediumHeat As Boolean)
               ' The heating-only constructor builds cooling masks of "0"s with the same length as
               ' the heating enable mask. For "1111111", both cooling masks become "0000000", so
               ' HasAnyEnabledFields reports no cooling field. The cooling medium and the hide
               ' flag are set to False.
               Dim strMask As String = New String("0"c, i_strMaskHeatEnable.Length)

               Me.m_oInputMask = New TInputMask(i_eEnergy, i_eAirHandling, i_eFamily, i_nUnitType, i_strMaskHeatEnable, i_strMaskHeatMust, strMask, strMask)
               Me.m_bEnableMediumHeat = i_bEnableMediumHeat
               Me.m_bEnableMediumCool = False
               Me.m_bHideMediumWhenDisabled = False
           End Sub

           ''' <summary>
           ''' Full constructor for units that also have cooling inputs. All four masks and all
           ''' three flags are taken as given.
           ''' </summary>
           Public Sub New(ByVal i_eEnergy As EEnergy, ByVal i_eAirHandling As EAirHandling, ByVal i_eFamily As EFamilies, ByVal i_nUnitType As Integer, ByVal i_strMaskHeatEnable As String, ByVal i_strMaskHeatMust As String, ByVal i_bEnableMediumHeat As Boolean, ByVal i_strMaskCoolEnable As String, ByVal i_strMaskCoolMust As String, ByVal i_bEnableMediumCool As Boolean, ByVal i_bHideMediumWhenDisabled As Boolean)
               Me.m_oInputMask = New TInputMask(i_eEnergy, i_eAirHandling, i_eFamily, i_nUnitType, i_strMaskHeatEnable, i_strMaskHeatMust, i_strMaskCoolEnable, i_strMaskCoolMust)
               Me.m_bEnableMediumHeat = i_bEnableMediumHeat
               Me.m_bEnableMediumCool = i_bEnableMediumCool
               Me.m_bHideMediumWhenDisabled = i_bHideMediumWhenDisabled
           End Sub

           Friend ReadOnly Property InputMask() As TInputMask
               Get
                   Return (Me.m_oInputMask)
               End Get
           End Property

           Friend ReadOnly Property MediumHeatEnable() As Boolean
               Get
                   Return (Me.m_bEnableMediumHeat)
               End Get
           End Property

           Friend ReadOnly Property MediumCoolEnable() As Boolean
               Get
                   Return (Me.m_bEnableMediumCool)
               End Get
           End Property

           Friend ReadOnly Property MediumHideWhenDisabled() As Boolean
               Get
                   Return (Me.m_bHideMediumWhenDisabled)
               End Get
           End Property
       End Structure

       ''' <summary>
       ''' Entries follow DEVICES in order, and in every entry the enable mask equals the matching
       ''' must mask. TV and TW have all-zero heating masks and no cooling masks, so no field is
       ''' enabled for them. RP and TP are the only entries with the hide flag set.
       ''' </summary>
       Public Shared INPUTMASK_GENERIC() As TInputMaskGeneric = { _
           New TInputMaskGeneric(EEnergy.HeatPump, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RP, "1111100", "1111100", False, "1111000", "1111000", False, True), _
           New TInputMaskGeneric(EEnergy.HeatPump, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TP, "1011000", "1011000", False, "1011100", "1011100", False, True), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RH, "1111111", "1111111", True), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RC, "1111111", "1111111", True, "1111011", "1111011", False, False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.RHC, "1111111", "1111111", True, "1111011", "1111011", True, False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.RoofVent, ERoofVentDeviceTypes.R, "1111100", "1111100", False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAirUnits, EFamilies.TopVent, ETopVentDeviceTypes.MH, "1011011", "1011011", True), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAirUnits, EFamilies.TopVent, ETopVentDeviceTypes.MC, "1011011", "1011011", True, "1111111", "1111111", False, False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.SupplyAirUnits, EFamilies.TopVent, ETopVentDeviceTypes.MHC, "1011011", "1011011", True, "1111111", "1111111", False, False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TH, "0011011", "0011011", True), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TC, "0011011", "0011011", True, "0011111", "0011111", False, False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.THC, "0011011", "0011011", True, "0011111", "0011111", False, False), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TV, "0000000", "0000000", True), _
           New TInputMaskGeneric(EEnergy.Central, EAirHandling.RecirculationUnits, EFamilies.TopVent, ETopVentDeviceTypes.TW, "0000000", "0000000", True), _
           New TInputMaskGeneric(EEnergy.GasFired, EAirHandling.SupplyAirUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.MG, "1011000", "1011000", False), _
           New TInputMaskGeneric(EEnergy.GasFired, EAirHandling.RecirculationUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.DGV, "0011000", "0011000", False), _
           New TInputMaskGeneric(EEnergy.GasFired, EAirHandling.RecirculationUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.NGV, "0011000", "0011000", False), _
           New TInputMaskGeneric(EEnergy.GasFired, EAirHandling.RecirculationUnits, EFamilies.TopVentGas, ETopVentGasDeviceTypes.GV, "0011000", "0011000", False), _
           New TInputMaskGeneric(EEnergy.ProcessVent, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.ProcessVent, EProcessVentDeviceTypes.PVH, "1111111", "1111111", True), _
           New TInputMaskGeneric(EEnergy.ProcessVent, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.ProcessVent, EProcessVentDeviceTypes.PVC, "1111111", "1111111", True, "1111011", "1111011", False, False), _
           New TInputMaskGeneric(EEnergy.ProcessVent, EAirHandling.SupplyAndExtractingAirHandlingUnits, EFamilies.ProcessVent, EProcessVentDeviceTypes.PV, "1111100", "1111100", False) _
       }
       ''' <summary>
       ''' Reads a string from the Visual Basic application settings store. GetSetting already
       ''' returns the default for a missing key, and any exception during the read also falls back
       ''' to i_strDefault, so this function never throws.
       ''' </summary>
       Public Shared Function GetString(ByVal i_strApplName As String, ByVal i_strSection As String, ByVal i_strName As String, ByVal i_strDefault As String) As String
           Dim strValue As String
           Dim bRead As Boolean = False

           Try
               strValue = GetSetting(i_strApplName, i_strSection, i_strName, i_strDefault)
               bRead = True
           Catch ex As Exception        'oops
               strValue = i_strDefault
           End Try

           Return (strValue)
       End Function

       ''' <summary>
       ''' Writes a string with SaveSetting. Unlike the readers, failures are passed on to the
       ''' caller.
       ''' </summary>
       Public Shared Sub SetString(ByVal i_strApplName As String, ByVal i_strSection As String, ByVal i_strName As String, ByVal i_strValue As String)
           'write all values away
           Try
               SaveSetting(i_strApplName, i_strSection, i_strName, i_strValue)

           Catch ex As Exception
               ' A bare Throw re-raises the same exception with its original stack trace.
               Throw       ' the first call which throws
           End Try
       End Sub

       ''' <summary>
       ''' Stores the integer as text through CStr, which GetInteger reads back with CInt. Failures
       ''' propagate to the caller as in SetString.
       ''' </summary>
       Public Shared Sub SetInteger(ByVal i_strApplName As String, ByVal i_strSection As String, ByVal i_strName As String, ByVal i_nValue As Integer)
           'write all values away
           Try
               SaveSetting(i_strApplName, i_strSection, i_strName, CStr(i_nValue))

           Catch ex As Exception
               Throw       ' the first call which throws
           End Try
       End Sub

       ''' <summary>
       ''' Reads an integer setting with optional bounds. A non-numeric value, an exception or a
       ''' value outside the bounds all yield i_nDefault; out-of-range values are replaced, not
       ''' clamped. For example, a stored "150" with i_nMaximum 100 returns the default.
       ''' </summary>
       Public Shared Function GetInteger(ByVal i_strApplName As String, ByVal i_strSection As String, ByVal i_strName As String, ByVal i_nDefault As Integer, Optional ByVal i_nMinimum As Integer = Integer.MinValue, Optional ByVal i_nMaximum As Integer = Integer.MaxValue) As Integer
           Dim nValue As Integer
           Dim bRead As Boolean = False

           Try
               ' The default is passed through CStr so that a missing key converts straight back
               ' to i_nDefault. CInt rounds fractional text, so "3.5" becomes 4, and text it
               ' cannot convert lands in the Catch block.
               nValue = CInt(GetSetting(i_strApplName, i_strSection, i_strName, CStr(i_nDefault)))

               ' A bound left at its Integer extreme is skipped. Since no integer lies outside
               ' those extremes, the skip changes nothing about the result. A minimum above the
               ' maximum makes every value invalid and always returns the default.
               If i_nMinimum > Integer.MinValue AndAlso nValue < i_nMinimum Then
                   nValue = i_nDefault
               ElseIf i_nMaximum < Integer.MaxValue AndAlso nValue > i_nMaximum Then
                   nValue = i_nDefault
               Else
                   bRead = True
               End If
           Catch ex As Exception        'oops
               nValue = i_nDefault
           End Try

           Return (nValue)
       End Function

   End Class
