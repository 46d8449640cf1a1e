Option Explicit On
Option Strict On

''' <summary>
''' Physical constants of the calculations. Outputs come out in kW: airflow [m³/h] / 3600 * density
''' [kg/m³] * heat capacity [kJ/(kg K)] * temperature difference [K].
''' </summary>
Public Class CConstants

    ''' <summary>Density of air [kg/m³] (as in CFZulufttemperaturBase).</summary>
    Public Const DICHTE_LUFT As Double = 1.2

    ''' <summary>Specific heat capacity of air [kJ/(kg K)] (as in CFZulufttemperaturBase).</summary>
    Public Const WAERMEKAPAZITAET_LUFT As Double = 1.01

    ''' <summary>Specific heat capacity of water [kJ/(kg K)].</summary>
    Public Const WAERMEKAPAZITAET_WASSER As Double = 4.19

    ' Ethylene glycol / water mixtures, yF = glycol share (0.2 / 0.3 / 0.4). The terms are taken
    ' from the physical property data of such mixtures:
    ' - heat capacity near 20 °C (heating) and near 10 °C (cooling) falls about linearly with the share,
    '   4.19 -> about 3.9 / 3.75 / 3.6 kJ/(kg K) at 20 / 30 / 40 %: cp = 4.19 * (1 - 0.36 * yF).
    ' - the higher viscosity and lower conductivity cut the heat transfer on the water side; for
    '   finned-tube coils this costs about 6 to 8 % output at 30 %: about -1.8 K of supply air rise of
    '   a heating coil (-6 K per unit share), +0.9 K on the supply air of a cooling coil (+3 K per unit
    '   share), and in the same proportion less condensate (-5 kg/h per unit share).

    ''' <summary>Heating coil: shift of the nominal supply temperature [K per unit glycol share].</summary>
    Public Const KMH_ETHYLENGLYKOL As Double = -6.0

    ''' <summary>Heating coil: relative loss of heat capacity of the medium per unit glycol share.</summary>
    Public Const KFH_ETHYLENGLYKOL As Double = 0.36

    ''' <summary>Cooling coil: shift of the nominal supply temperature [K per unit glycol share].</summary>
    Public Const KMK_ETHYLENGLYKOL As Double = 3.0

    ''' <summary>Cooling coil: shift of the nominal condensate [kg/h per unit glycol share].</summary>
    Public Const KMKK_ETHYLENGLYKOL As Double = -5.0

    ''' <summary>Cooling coil: relative loss of heat capacity of the medium per unit glycol share.</summary>
    Public Const KFK_ETHYLENGLYKOL As Double = 0.36

End Class
