''' <summary>
''' Contains variables used throughout and across modules.
''' </summary>
Module VariablesPanel
    ''' <summary>
    ''' Title text shared across modules; as a Const it is fixed when the program is built.
    ''' </summary>
    Public Const appTitle As String = "Vigilon Compact Battery Standby & Loop Load Calculator"

    ' Functional variables.
    Public Const siteString As String = "Mandatory, please set this field"
    ''' <summary>
    ''' Module-level flags start as False and stay so until other code sets them, so nothing here
    ''' marks a loaded configuration as ready or saved.
    ''' </summary>
    Public readyToCalculate As Boolean
    Public configSaved As Boolean

    ' Miscellaneous variables
    Public EN54Part14 As Boolean
    Public BS5839Part1 As Boolean
    ''' <summary>
    ''' Each name in a comma list gets the trailing As Double, so all three are Double and start at
    ''' 0.
    ''' </summary>
    Public quiescentCurrent, alarmCurrent, quiescentLoadUnits As Double
    Public quiescentSystemCurrent, alarmSystemCurrent As Double
    Public maxPSULoopLoading As Double
    Public totalCurrent, alarmTime As Double
    Public accFitted As Boolean
    Public zalbefenFolder As String
    Public shortReportsFolder As String
    Public fullReportsFolder As String
    Public configFolder As String
    Public panelOverloaded As Boolean
    ''' <summary>
    ''' Stays Nothing until setupStrings runs; reading it earlier fails, and it is indexed by the
    ''' deviceClassification values.
    ''' </summary>
    Public deviceClassificationStrings() As String

    ' Allocations for the Treeview
    Public compactNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Declared two-dimensional and unsized, so it must be dimensioned with ReDim before any node
    ''' is stored in it.
    ''' </summary>
    Public deviceNodes(,) As System.Windows.Forms.TreeNode
    Public loopNodes() As System.Windows.Forms.TreeNode
    Public infoNodes() As System.Windows.Forms.TreeNode
    Public auxNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so vaNodes holds three nodes, indices 0 to 2.
    ''' </summary>
    Public vaNodes(2) As System.Windows.Forms.TreeNode
    Public accNode As System.Windows.Forms.TreeNode

    ' Node text strings.
    Public Const squadInterfaces As String = "SQuad Interfaces"
    Public Const squadDevices As String = "SQuad Devices"
    ''' <summary>
    ''' The node arrays from here on are unsized and remain Nothing until other code dimensions
    ''' them.
    ''' </summary>
    Public squadDeviceNode() As TreeNode
    Public squadInterfaceNode() As TreeNode
    Public scubedNode() As TreeNode
    Public Const scubedDevices As String = "SCubed Devices"
    Public Const threeX000Devices As String = "3X000 Devices"
    Public Const threeX000Interfaces As String = "3X000 Interfaces"
    Public node3x000Devices() As TreeNode
    Public node3x000Interfaces() As TreeNode
    Public Const threeX00Devices As String = "3X00 Devices"
    Public Const threeX00Interfaces As String = "3X00 Interfaces"
    Public node3x00Devices() As TreeNode
    Public node3x00Interfaces() As TreeNode
    Public Const part23_S3 As String = "SCubed Devices EN54pt23"
    Public Const part23_S4 As String = "SQuad Devices EN54pt23"
    Public nodept23_S3() As TreeNode
    Public nodept23_S4() As TreeNode
    Public Const VANodeName As String = "VA Devices"

    ' Common attributes to add to the tag so as to uniquely identify each device.
    Public deviceTypeCount As Integer

    ''' <summary>
    ''' The unit is not given here; the derived current below treats 400 of it as 400 millionths of
    ''' an amp.
    ''' </summary>
    Public Const loadUnit As Double = 400.0 ' Compensates for quiescent loads.
    ''' <summary>
    ''' Worked out when built: 400.0 * 0.000001 = 0.0004 A, which is 0.4 mA.
    ''' </summary>
    Public Const loadUnitCurrent As Double = loadUnit * 0.000001 ' Current that the RCC presents.

    ''' <summary>
    ''' Unsized until dimensioned elsewhere; each element is a deviceStructure value, so a field
    ''' must be changed through deviceArray(i) and not through a copy.
    ''' </summary>
    Public deviceArray() As deviceStructure

    'Enumerations to aid visual tree control operations
    Public Enum deviceClassification
        UNKNOWN = 0
        MCP
        DETECTION
        INTERFACES
        REPEAT
        MIMIC
        VOICE
        SPECIAL
        STANDARD_MULTI_STROBE
        STANDARD_MULTI_SOUNDER
        STANDARD_MULTI_SOUNDER_STROBE
        STANDARD_STROBE
        STANDARD_SOUNDER
        STANDARD_SOUNDER_STROBE
        EN54PT23_MULTI_STROBE
        EN54PT23_MULTI_SOUNDER
        EN54PT23_MULTI_SOUNDER_STROBE
        EN54PT23_STROBE
        EN54PT23_SOUNDER
        EN54PT23_SOUNDER_STROBE
        ''' <summary>
        ''' Acts as the count and upper bound: setupStrings sizes its array with it but gives this
        ''' index no text.
        ''' </summary>
        MAX_CLASSIFICATIONS
    End Enum

    ''' <summary>
    ''' Values are explicit from 0, so UNITS_UP is 0 and each later member is one higher,
    ''' HUNDREDS_DOWN being 5.
    ''' </summary>
    Public Enum countChange
        UNITS_UP = 0
        UNITS_DOWN
        TENS_UP
        TENS_DOWN
        HUNDREDS_UP
        HUNDREDS_DOWN
    End Enum
    ''' <summary>
    ''' ENTRY_DOWN is 0, so a direction variable that was never assigned reads as ENTRY_DOWN.
    ''' </summary>
    Public Enum direction
        ENTRY_DOWN = 0
        ENTRY_UP
    End Enum

    ''' <summary>
    ''' Must run before udau_current_profile is read, since the table starts at all zeros. Each of
    ''' the five local tables holds 32 currents, indices 0 to 31, and within each table a value
    ''' never rises as the index grows.
    ''' </summary>
    Public Sub setupCurrents()

        ' Current profiles for VCS devices.

        Dim profileCurrents1(31) As Double
        Dim profileCurrents2(31) As Double
        Dim profileCurrents3(31) As Double
        Dim profileCurrents4(31) As Double
        Dim profileCurrents5(31) As Double
        Dim i As Integer

        profileCurrents1(0) = 0.041 ' Quad strobe
        profileCurrents1(1) = 0.036
        profileCurrents1(2) = 0.032
        profileCurrents1(3) = 0.028
        profileCurrents1(4) = 0.025
        profileCurrents1(5) = 0.022
        profileCurrents1(6) = 0.02
        profileCurrents1(7) = 0.018
        profileCurrents1(8) = 0.016
        profileCurrents1(9) = 0.014
        profileCurrents1(10) = 0.014
        profileCurrents1(11) = 0.013
        profileCurrents1(12) = 0.012
        profileCurrents1(13) = 0.0115 ' S3 CO
        profileCurrents1(14) = 0.011
        profileCurrents1(15) = 0.0105
        profileCurrents1(16) = 0.0105
        profileCurrents1(17) = 0.01
        profileCurrents1(18) = 0.01
        profileCurrents1(19) = 0.01
        profileCurrents1(20) = 0.01
        profileCurrents1(21) = 0.01
        profileCurrents1(22) = 0.01
        profileCurrents1(23) = 0.01
        profileCurrents1(24) = 0.01
        profileCurrents1(25) = 0.009
        profileCurrents1(26) = 0.009
        profileCurrents1(27) = 0.009
        profileCurrents1(28) = 0.009
        profileCurrents1(29) = 0.009
        profileCurrents1(30) = 0.009
        profileCurrents1(31) = 0.009

        profileCurrents2(0) = 0.075
        profileCurrents2(1) = 0.065
        profileCurrents2(2) = 0.056
        profileCurrents2(3) = 0.049
        profileCurrents2(4) = 0.042
        profileCurrents2(5) = 0.036
        profileCurrents2(6) = 0.031
        profileCurrents2(7) = 0.027
        profileCurrents2(8) = 0.024
        profileCurrents2(9) = 0.0205
        profileCurrents2(10) = 0.018
        profileCurrents2(11) = 0.0165
        profileCurrents2(12) = 0.015
        profileCurrents2(13) = 0.014
        profileCurrents2(14) = 0.013
        profileCurrents2(15) = 0.012
        profileCurrents2(16) = 0.0115
        profileCurrents2(17) = 0.011
        profileCurrents2(18) = 0.011
        profileCurrents2(19) = 0.0105
        profileCurrents2(20) = 0.0105
        profileCurrents2(21) = 0.01
        profileCurrents2(22) = 0.01
        profileCurrents2(23) = 0.01
        profileCurrents2(24) = 0.01
        profileCurrents2(25) = 0.01
        profileCurrents2(26) = 0.01
        profileCurrents2(27) = 0.01
        profileCurrents2(28) = 0.0095
        profileCurrents2(29) = 0.0095
        profileCurrents2(30) = 0.0095
        profileCurrents2(31) = 0.0095

        profileCurrents3(0) = 0.094
        profileCurrents3(1) = 0.09
        profileCurrents3(2) = 0.078
        profileCurrents3(3) = 0.067
        profileCurrents3(4) = 0.057
        profileCurrents3(5) = 0.048
        profileCurrents3(6) = 0.042
        profileCurrents3(7) = 0.035
        profileCurrents3(8) = 0.03
        profileCurrents3(9) = 0.026
        profileCurrents3(10) = 0.023
        profileCurrents3(11) = 0.02
        profileCurrents3(12) = 0.018
        profileCurrents3(13) = 0.016
        profileCurrents3(14) = 0.015
        profileCurrents3(15) = 0.014
        profileCurrents3(16) = 0.013
        profileCurrents3(17) = 0.012
        profileCurrents3(18) = 0.012
        profileCurrents3(19) = 0.0115
        profileCurrents3(20) = 0.011
        profileCurrents3(21) = 0.0105
        profileCurrents3(22) = 0.0105
        profileCurrents3(23) = 0.0105
        profileCurrents3(24) = 0.01
        profileCurrents3(25) = 0.01
        profileCurrents3(26) = 0.01
        profileCurrents3(27) = 0.01
        profileCurrents3(28) = 0.01
        profileCurrents3(29) = 0.01
        profileCurrents3(30) = 0.01
        profileCurrents3(31) = 0.01

        profileCurrents4(0) = 0.094
        profileCurrents4(1) = 0.094
        profileCurrents4(2) = 0.093
        profileCurrents4(3) = 0.087
        profileCurrents4(4) = 0.074
        profileCurrents4(5) = 0.062
        profileCurrents4(6) = 0.052
        profileCurrents4(7) = 0.044
        profileCurrents4(8) = 0.038
        profileCurrents4(9) = 0.032
        profileCurrents4(10) = 0.027
        profileCurrents4(11) = 0.023
        profileCurrents4(12) = 0.021
        profileCurrents4(13) = 0.019
        profileCurrents4(14) = 0.017
        profileCurrents4(15) = 0.015
        profileCurrents4(16) = 0.014
        profileCurrents4(17) = 0.013
        profileCurrents4(18) = 0.0125
        profileCurrents4(19) = 0.012
        profileCurrents4(20) = 0.0115
        profileCurrents4(21) = 0.011
        profileCurrents4(22) = 0.011
        profileCurrents4(23) = 0.0105
        profileCurrents4(24) = 0.0105
        profileCurrents4(25) = 0.0105
        profileCurrents4(26) = 0.0105
        profileCurrents4(27) = 0.01
        profileCurrents4(28) = 0.01
        profileCurrents4(29) = 0.01
        profileCurrents4(30) = 0.01
        profileCurrents4(31) = 0.01

        profileCurrents5(0) = 0.095
        profileCurrents5(1) = 0.094
        profileCurrents5(2) = 0.094
        profileCurrents5(3) = 0.093
        profileCurrents5(4) = 0.084
        profileCurrents5(5) = 0.07
        profileCurrents5(6) = 0.059
        profileCurrents5(7) = 0.049
        profileCurrents5(8) = 0.042
        profileCurrents5(9) = 0.035
        profileCurrents5(10) = 0.03
        profileCurrents5(11) = 0.026
        profileCurrents5(12) = 0.023
        profileCurrents5(13) = 0.02
        profileCurrents5(14) = 0.018
        profileCurrents5(15) = 0.016
        profileCurrents5(16) = 0.015
        profileCurrents5(17) = 0.014
        profileCurrents5(18) = 0.013
        profileCurrents5(19) = 0.012
        profileCurrents5(20) = 0.012
        profileCurrents5(21) = 0.0115
        profileCurrents5(22) = 0.011
        profileCurrents5(23) = 0.011
        profileCurrents5(24) = 0.0105
        profileCurrents5(25) = 0.0105
        profileCurrents5(26) = 0.0105
        profileCurrents5(27) = 0.0105
        profileCurrents5(28) = 0.01
        profileCurrents5(29) = 0.01
        profileCurrents5(30) = 0.01
        profileCurrents5(31) = 0.01

        ' maxVolumes is 31, matching the 32-entry tables; a larger maxVolumes would index past
        ' their ends.
        For i = 0 To maxVolumes
            ' Each table fills two adjacent rows (0 and 1, 2 and 3, up to 8 and 9), so row r reads
            ' table r \ 2 + 1. For example udau_current_profile(5, 3) = profileCurrents3(3) =
            ' 0.067.
            udau_current_profile(0, i) = profileCurrents1(i)
            udau_current_profile(1, i) = profileCurrents1(i)
            udau_current_profile(2, i) = profileCurrents2(i)
            udau_current_profile(3, i) = profileCurrents2(i)
            udau_current_profile(4, i) = profileCurrents3(i)
            udau_current_profile(5, i) = profileCurrents3(i)
            udau_current_profile(6, i) = profileCurrents4(i)
            udau_current_profile(7, i) = profileCurrents4(i)
            udau_current_profile(8, i) = profileCurrents5(i)
            udau_current_profile(9, i) = profileCurrents5(i)
        Next i

    End Sub
    ''' <summary>
    ''' ReDim throws away any earlier array, so calling this again rebuilds the strings instead of
    ''' adding to them.
    ''' </summary>
    Public Sub setupStrings()

        ' An upper bound of MAX_CLASSIFICATIONS (20) gives 21 slots, 0 to 20; slots 0 to 19
        ' receive text below and slot 20 stays Nothing.
        ReDim deviceClassificationStrings(deviceClassification.MAX_CLASSIFICATIONS)

        ' Indexing by enum name keeps each string with its member even when the enum is
        ' renumbered.
        deviceClassificationStrings(deviceClassification.UNKNOWN) = "Unknown"
        deviceClassificationStrings(deviceClassification.MCP) = "MCP"
        deviceClassificationStrings(deviceClassification.DETECTION) = "Detection"
        deviceClassificationStrings(deviceClassification.INTERFACES) = "Interface"
        deviceClassificationStrings(deviceClassification.REPEAT) = "Repeat panel"
        deviceClassificationStrings(deviceClassification.MIMIC) = "Mimic"
        deviceClassificationStrings(deviceClassification.VOICE) = "Voice"
        deviceClassificationStrings(deviceClassification.SPECIAL) = "Special function"
        deviceClassificationStrings(deviceClassification.STANDARD_MULTI_STROBE) = "Standard multisensor strobe"
        deviceClassificationStrings(deviceClassification.STANDARD_MULTI_SOUNDER) = "Standard multisensor sounder"
        deviceClassificationStrings(deviceClassification.STANDARD_MULTI_SOUNDER_STROBE) = "Standard multisensor sounder strobe"
        deviceClassificationStrings(deviceClassification.STANDARD_STROBE) = "Standard strobe"
        deviceClassificationStrings(deviceClassification.STANDARD_SOUNDER) = "Standard sounder"
        deviceClassificationStrings(deviceClassification.STANDARD_SOUNDER_STROBE) = "Standard sounder strobe"
        deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_STROBE) = "EN54pt23 multisensor strobe"
        deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_SOUNDER) = "EN54pt23 multisensor sounder"
        deviceClassificationStrings(deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE) = "EN54pt23 multisensor sounder strobe"
        deviceClassificationStrings(deviceClassification.EN54PT23_STROBE) = "EN54pt23 strobe"
        deviceClassificationStrings(deviceClassification.EN54PT23_SOUNDER) = "EN54pt23 sounder"
        deviceClassificationStrings(deviceClassification.EN54PT23_SOUNDER_STROBE) = "EN54pt23 sounder strobe"

    End Sub

#Region "Loop Variables"

    ' SCubed Specific variables
    Public Const SCUBED_TYPE_COUNT As Integer = 14

    ' Common 
    Public loopFitted(MAX_LOOP_CARD_COUNT) As Boolean  ' Boolean flags to state if the loop is fitted.
    ''' <summary>
    ''' Mk2 and Mk3 loop counts are held apart because the limits below differ by card type, e.g.
    ''' 0.4 A against 0.8 A loop current.
    ''' </summary>
    Public loopCountMk2 As Integer ' Standard loop 
    Public loopCountMk3 As Integer ' Mk3 style loop 
    Public loopCountTotal As Integer
    ''' <summary>
    ''' Arrays declared with this as their bound, such as loopFitted, loopArray and
    ''' masterAlarm-style per-loop arrays, get three elements, indices 0 to 2.
    ''' </summary>
    Public Const MAX_LOOP_CARD_COUNT As Integer = 2

    ''' <summary>
    ''' These two strings pair with the Mk2 and Mk3 card types: Mk2 is "Standard", Mk3 is
    ''' "EN54pt23".
    ''' </summary>
    Public Const loopCardMk2Description As String = "Standard" ' Loop card type descriptions.
    Public Const loopCardMk3Description As String = "EN54pt23"

#End Region

#Region "PSU Variables"

    ' PSU type
    Public Enum psuType
        ''' <summary>
        ''' TRICKLE_CHARGED is 0, so it is the value of any psuType that was never set.
        ''' </summary>
        TRICKLE_CHARGED = 0
        HIGH_INTEGRITY
    End Enum
#End Region


#Region "Data Loader Variables"
    ' Structure to record DAU (micro) information
    Public Structure DAUStructure
        ''' <summary>
        ''' MICRO_DAU is the 0 member, so a DAUStructure that was never filled reports MICRO_DAU.
        ''' </summary>
        Public DAUType As dauTypeEnum
        Public loopNum As Integer
        Public deviceId As Integer
        ''' <summary>
        ''' Held as Double, so fractional speaker quantities can be stored.
        ''' </summary>
        Public speakerCount As Double
        Public volume As Integer
        Public current As Double
    End Structure

    Public Enum dauTypeEnum
        MICRO_DAU = 0
        MAINS_DAU
    End Enum

    ''' <summary>
    ''' Bounds (2, 5) give 3 x 6 = 18 entries: first index per loop slot 0 to 2, second 0 to 5.
    ''' </summary>
    Public dauInfo(MAX_LOOP_CARD_COUNT, 5) As DAUStructure
    ''' <summary>
    ''' One counter per loop slot, indexed like the first dimension of dauInfo.
    ''' </summary>
    Public microDAUCount(MAX_LOOP_CARD_COUNT) As Integer
    Public mainsDAUCount(MAX_LOOP_CARD_COUNT) As Integer

#End Region

    ''' <summary>
    ''' Device limits: 512 per system and 200 per loop card, so three full cards would pass the
    ''' system figure.
    ''' </summary>
    Public Const EN_BS_DEVICE_LIMIT As Integer = 512
    Public Const LOOP_CARD_DEVICE_LIMIT As Integer = 200
    Public Const MAX_LOOP_CABLE_LENGTH_MK2 As Integer = 1000 ' Metres.
    ''' <summary>
    ''' Both loop-card currents are in amps; the Mk3 limit of 0.8 A is twice the Mk2 limit.
    ''' </summary>
    Public Const MAX_LOOP_CARD_CURRENT_MK2 As Double = 0.4
    Public Const MAX_LOOP_CARD_CURRENT_MK3 As Double = 0.8

#Region "Speaker Variables"

    ''' <summary>
    ''' udau_current_profile rows 0 to 9 make ten rows, the same count as this constant.
    ''' </summary>
    Public Const maxSpeakers As Integer = 10 ' including the 300m PA
    Public Const maxVolumes As Integer = 31
    ''' <summary>
    ''' Bounds (9, maxVolumes) give 10 rows by 32 columns; setupCurrents fills every cell.
    ''' </summary>
    Public udau_current_profile(9, maxVolumes) As Double
    ''' <summary>
    ''' Same shape as dauInfo, one current per DAU slot per loop slot.
    ''' </summary>
    Public udau_currents(MAX_LOOP_CARD_COUNT, 5) As Double
    Public Const uDAUQuiescentCurrent = 0.0015 ' 1.5 mA on the 36Vline. 40V/36v*1.5=1.8 mA on the actual 40 V line

    Public Const uDAUPseudoDeviceCount As Integer = 15

#End Region


#Region "Calculation Constants"

    ' Additional parameters required to calculate the Battery standby & Loop Load
    '
    ' UDAU Specific parameters

    Public Const MAX_MICRO_DAUS As Integer = 5 ' max number of microDAUS possible per loop
    ''' <summary>
    ''' Per-loop ceilings: five micro DAUs and ten mains DAUs.
    ''' </summary>
    Public Const MAX_MAINS_DAUS As Integer = 10 ' max number of mains DAUs possible per loop

    Public Const udau_derate As Double = 0.674
    ''' <summary>
    ''' The 40 V rail is given as 43 V quiescent and 46 V in alarm, against a 36 V loop in
    ''' quiescent.
    ''' </summary>
    Public Const forty_vrail_voltage_quiescent As Double = 43.0 ' Volts
    Public Const forty_vrail_voltage_alarm As Double = 46.0 ' Volts
    Public Const loop_voltage_quiescent As Double = 36.0 ' Volts
    Public udau_psuedo_backoff
    ''' <summary>
    ''' 24 V nominal from two 12 V batteries, with 22 V as the final figure, a 2 V span.
    ''' </summary>
    Public Const battery_nominal_voltage As Double = 24.0 ' Volts (2 * 12 V batteries in series)
    Public Const battery_final_voltage As Double = 22.0 ' Volts
    ''' <summary>
    ''' Ratios, not percentages: 0.927 means 92.7% and 0.8 keeps 80% of a rating.
    ''' </summary>
    Public Const forty_vrail_efficiency As Double = 0.927 ' Ratio, not percentage, 92.7% efficiency.
    Public Const derate_percentage As Double = 0.8 ' 20% derating.
    ''' <summary>
    ''' The alarm factor 0.747 is below the quiescent factor 0.835; the offset is a separate
    ''' constant paired with them.
    ''' </summary>
    Public Const loop_efficiency_factor_alarm As Double = 0.747 ' Loop view 20%derated.
    Public Const loop_efficiency_factor_quiescent As Double = 0.835
    Public Const loop_efficiency_offset As Double = 0.1032
    ''' <summary>
    ''' In Ah; at 1 A a 12 Ah capacity corresponds to 12 hours before any derating is applied.
    ''' </summary>
    Public Const batteryCapacityAh As Double = 12.0 ' Ah
    ''' <summary>
    ''' Both values are in load units, and the breakpoint is six intervals: 0.6 / 0.1 = 6.
    ''' </summary>
    Public Const battery_current_breakpoint As Double = 0.6 ' Loadunits.
    Public Const battery_current_interval As Double = 0.1 ' Loadunits.

#End Region

    ' Vigilon specific.

    ' Device allocations
    Public Const MAX_NONEN54PT16_DEVICE_COUNT As Integer = 0

    ' Speaker power quantities within a given loop.
    Private speaker_55R
    ''' <summary>
    ''' Private, so only code inside this module can read or write these.
    ''' </summary>
    Private speaker_27R
    Private speaker_18R
    Private speaker_13R
    Private speaker_11R

#Region "PSU Variables"
    ' Common calculation variables for all PSUs

    Public batteryStandby As Double

#End Region

#Region "Mk3 Loop Configuration"
    'Enumerations to aid accessing of the arays below
    Public Enum mk3LoopCableCSA
        ''' <summary>
        ''' Zero is NOT_SET, so a new loopStructure reports no cable size until one is assigned.
        ''' </summary>
        MK3_LOOP_CSA_NOT_SET = 0
        MK3_LOOP_CSA_1_5MM
        MK3_LOOP_CSA_2_5MM
    End Enum

    Public Enum mk3LoopLoadTopology
        ''' <summary>
        ''' Zero is NOT_SET, so the load topology likewise reads unset until assigned.
        ''' </summary>
        MK3_LOOP_LOAD_NOT_SET = 0
        MK3_LOOP_LOAD_DISTRIBUTED
        MK3_LOOP_LOAD_LUMPED
    End Enum

    Public Enum mk3LoopModeOfOperation
        ''' <summary>
        ''' Zero is LOOP_MODE_STANDARD, so a loop with no assigned mode counts as standard.
        ''' </summary>
        LOOP_MODE_STANDARD = 0
        LOOP_MODE_ENHANCED
    End Enum

    ''' <summary>
    ''' A value type: copying an element of loopArray into a variable copies its fields, so changes
    ''' must go through loopArray(i). deviceQuantities is an array reference, so such a copy still
    ''' shares that array.
    ''' </summary>
    Public Structure loopStructure
        ''' <summary>
        ''' UInt16 holds 0 to 65535, which caps device counts, IDs, the breaker constraint and loop
        ''' length in metres.
        ''' </summary>
        Public totalDeviceCount As UInt16
        Public quiescentCurrent As Double
        Public quiescentCurrentFromLoop As Double
        Public alarmCurrent As Double
        Public alarmCurrentFromLoop As Double
        Public loopId As UInt16
        Public loopMaxDeviceCount As UInt16
        Public loopMaxAlarmCurrent As Double
        Public loopDescription As String
        Public loopDetailedDescription As String
        Public mk3LoopFlag As Boolean
        Public mk3LoopConfigured As Boolean
        Public mk3LoopCSA As mk3LoopCableCSA
        Public mk3LoopLoadTopology As mk3LoopLoadTopology
        Public mk3LoopLength As UInt16 ' metres
        Public mk3LoopProfile As loopProfile
        Public deviceQuantities() As Double
        Public modeOfOperation As mk3LoopModeOfOperation
        Public breakerConstraint As UInt16
        Public force1km As Boolean
    End Structure

    ''' <summary>
    ''' Indexed by loop slot, 0 to MAX_LOOP_CARD_COUNT (three entries).
    ''' </summary>
    Public loopArray(MAX_LOOP_CARD_COUNT) As loopStructure

#End Region

    ''' <summary>
    ''' Dim fields in a Structure are Public, so all of these can be read and set from other
    ''' modules.
    ''' </summary>
    Structure deviceStructure
        ''' <summary>
        ''' False by default, so a deviceArray slot that was never filled reads as not in use.
        ''' </summary>
        Dim inuse As Boolean
        Dim description As String
        Dim sounderMode As String
        Dim strobePower As String
        Dim loopStandardFlag As Boolean
        Dim loopAdvancedFlag As Boolean
        Dim treeViewRootHub As String
        Dim treeViewCatagory As String
        Dim constraint As Integer
        Dim channelCount As Integer
        Dim maxInFire As Integer
        Dim tooltip As String

        Dim quiescentCurrent As Double
        Dim alarmCurrent As Double
        Dim turboMode As Boolean
        Dim zoneQuiescentCurrent As Double
        Dim zoneAlarmCurrent As Double
        Dim inputQuiescentCurrent As Double
        Dim inputAlarmCurrent As Double
        Dim outputQuiescentCurrent As Double
        Dim outputAlarmCurrent As Double
        Dim ledQuiescentCurrent As Double
        Dim ledAlarmCurrent As Double

        Dim treeViewImage As String
        Dim hubNode As Boolean
        Dim deviceNode As Boolean
        ''' <summary>
        ''' A device whose class is never set reads as UNKNOWN, the 0 member.
        ''' </summary>
        Dim deviceClass As deviceClassification
        Dim feature As String

    End Structure

#Region "Focused in use Device Variables"

    ' Address range for search of focused in use device
    Structure nodeTagStructure
        ''' <summary>
        ''' Dim fields here are Public; loopId and deviceId default to 0 and both flags to False.
        ''' </summary>
        Dim loopId As Integer
        Dim deviceId As Integer
        Dim hubNode As Boolean
        Dim loopNode As Boolean
        Dim nodeDescription As String ' User Given Description
        Dim deviceCount As Integer ' Preserved just in case
    End Structure

#End Region

#Region "Backlight Variables"
    ''' <summary>
    ''' The upper bound 2 gives masterAlarmCurrents three entries, 0 to 2.
    ''' </summary>
    Public Const maxMasterAlarms As Integer = 2
    ''' <summary>
    ''' The _MA suffix marks milliamps; most currents here are in amps, so 250.0 mA equals 0.25 A.
    ''' </summary>
    Public Const MASTER_ALARMS_MAX_CURRENT_MA As Double = 250.0
    Public masterAlarmCurrents(maxMasterAlarms) As Double
#End Region

#Region "Main Control Card variables"
    ''' <summary>
    ''' Amps: the whole panel is held to 3.15 A and the loops fed through the PSU to 1.2 A.
    ''' </summary>
    Public Const maxCompactPanelCurrent As Double = 3.15 ' Maximum amp draw of the compact panel.
    Public Const maxCompactPSULoopCurrent As Double = 1.2 ' Maximum current draw of the loops via the Compact PSU.
    ''' <summary>
    ''' Fixed per-card draws in amps, e.g. 45 mA for the main board and 37 mA or 12 mA per Mk2 or
    ''' Mk3 loop card.
    ''' </summary>
    Public Const mainControlBoardCurrent As Double = 0.045
    Public Const loopCardCurrentMk2 As Double = 0.037
    Public Const loopCardCurrentMk3 As Double = 0.012
    Public Const backlightCurrent As Double = 0.011 ' Current of the back light.
    Public Const audioControllerCardCurrent As Double = 0.03
#End Region

#Region "Optional Equipment Variables"

    ' BACnet card
    Public BACnetFitted As Boolean
    Public Const BACNET_CARD_CURRENT As Double = 0.235 ' BACnet Current consumption is 46 Ma, but factor of 5 when compared to real life.

    'Network cards
    Public networkCount As Integer
    ''' <summary>
    ''' Fibre and copper counts are kept apart because each type draws a different current.
    ''' </summary>
    Public fibreNetworkCount As Integer
    Public copperNetworkCount As Integer
    ''' <summary>
    ''' Taken together, the limits allow two fibre cards, or one copper plus one fibre, within the
    ''' total of two.
    ''' </summary>
    Public Const maxNetworkCardCount As Integer = 2
    Public Const maxCopperNetworkCardCount As Integer = 1
    Public Const maxFibreNetworkCardCount As Integer = 2
    Public Const copperNetworkCardCurrent As Double = 0.043

    ' Fibre network currents have also been measured, ~22mA each.
    Public Const fibreNetworkCardCurrent As Double = 0.022

#End Region

#Region "PSU Variables"
    ' Aux supplies
    Public AuxSupplyFitted As Boolean
    ''' <summary>
    ''' In milliamps, 200.0 mA = 0.2 A, unlike the aux current fields below, whose units are not
    ''' stated.
    ''' </summary>
    Public Const AUX_SUPPLY_MAX_CURRENT_MA As Double = 200.0
    Public AuxSupplyQuiescentCurrent As Double
    Public AuxSupplyAlarmCurrent As Double
#End Region

#Region "Repeater Variables"
    ' RS485 repeaters.
    Public repeatCount As Integer
    ''' <summary>
    ''' One repeater at most, each drawing 0.04 A plus 0.011 A per backlight, the same value as
    ''' backlightCurrent.
    ''' </summary>
    Public Const maxRS485repeats As Integer = 1
    Public Const rs485Current As Double = 0.04
    Public Const rs485BacklightCurrent As Double = 0.011 ' Additional current per backlight.

#End Region

End Module
