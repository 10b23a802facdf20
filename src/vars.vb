' Keeps the application's shared state in one module of public fields, constants, enumerations and
' record structures that other code reads and writes directly, with no accessors, validation or
' locking in between. Channel tables, personality records, serial link settings and flash transfer
' state all live here. They sit in fixed-size arrays whose VB upper bounds are inclusive, so a
' declared bound n gives n + 1 slots. Several form instances are created along with the module's
' shared fields, so they exist before any code refers to them. The file also holds a resource
' manager built on first use and a settings singleton that attaches a save-on-exit handler the
' first time it is read.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.ComponentModel
Imports System.IO
Imports System.Security.AccessControl
''' <summary>
''' Every member of a Module is shared and reachable without qualification from code in the project,
''' so a local or structure member with the same name (Count, Port, Bandwidth, DCS_OPEN) hides or
''' parallels the module field rather than replacing it.
''' </summary>
Module vars
    Public MSTGridLicenceKey As String = "YOUR-MSTGRID-LICENCE-KEY"

    ''' <summary>
    ''' Delegate types describe method signatures so a method can be passed as a value: any Sub
    ''' taking one String matches SerialCallback, and any parameterless Sub matches UpdateProgInfo.
    ''' </summary>
    Public Delegate Sub SerialCallback(ByVal text As String)
    Public Delegate Sub UpdateProgInfo()
    ''' <summary>
    ''' All four fields are text, so any frequency arithmetic must parse them first. A default
    ''' instance has each field set to Nothing.
    ''' </summary>
    Public Structure IFFREQ
        Public Band As String
        Public Freq As String
        Public StartFreq As String
        Public RefFreq As String
    End Structure
    ''' <summary>
    ''' Dim inside a Structure declares Public fields, so every member here is visible to callers.
    ''' Latitude and longitude are each split into whole degrees, whole minutes and a separate Long
    ''' fractional part, with the hemisphere carried as text in nsflag and ewflag rather than as a
    ''' sign.
    ''' </summary>
    Public Structure GPS
        Dim latdeg As Integer
        Dim latmin As Integer
        Dim latfrac As Long
        Dim longdeg As Integer
        Dim longmin As Integer
        Dim longfrac As Long
        Dim statusflag As String
        Dim timehours As Integer
        Dim timemins As Integer
        Dim timesecs As Integer
        Dim speed As Integer
        Dim track As Integer
        Dim nsflag As String
        Dim ewflag As String
        Dim status As Integer
        Dim emer As String
        Dim OutStr As String
        Dim showstr As String
        Dim speeddata As Boolean
        Dim distance As String
        Dim trig As String
        Dim ana2 As String
        Dim ana1 As String
        Dim ana0 As String
        Dim din As String
        Dim dout As String
    End Structure
    ''' <summary>
    ''' GPS is a Structure, so reading GPSLocation into a local yields a copy whose changes never
    ''' reach this shared field; update members through GPSLocation itself.
    ''' </summary>
    Public GPSLocation As GPS
    Public Product As Integer
    ''' <summary>
    ''' ESM and SSM are variables, not constants, so any code can change them at run time; their
    ''' starting values are written in hexadecimal.
    ''' </summary>
    Public ESM As Integer = &H83
    Public SSM As Integer = &H82
    Public Mode As Integer
    ''' <summary>
    ''' ASCII start-of-text (2) and end-of-text (3) control codes, held as Integer, so they need
    ''' Chr() to become characters in a String.
    ''' </summary>
    Public Const STX As Integer = 2
    Public Const ETX As Integer = 3
    Public Const comEvReceive As Integer = 2
    ''' <summary>
    ''' Upper bound 255 gives 256 entries, indexes 0 to 255, one for each possible Byte value.
    ''' </summary>
    Public ToneInfo(255) As String
    ''' <summary>
    ''' These constants have no As clause, so their type is taken from the Integer literal.
    ''' </summary>
    Public Const ACTION_READ = 0
    Public Const ACTION_WRITE = 1
    Public PMRMuteValue As Integer = 128
    Public PMRMuteLevel As Integer
    Public CurrentModSet As Integer
    Public Current828ModSet As Integer
    Public CurrentMod As Integer
    Public KM3000Volume As Integer
    Public DespVolume As Integer
    Public ExtPowerMode As Integer

    Public EE3 As String

    Public EE4 As String
    Public EE4P As String
    ''' <summary>
    ''' MAXIF is used as the upper bound of the IFFREQ tables below, so each of them has MAXIF + 1 =
    ''' 21 entries, indexes 0 to 20.
    ''' </summary>
    Public Const MAXIF As Integer = 20
    Public Maxtones As Integer
    Public IFOffset2 As Double
    ''' <summary>
    ''' The Byte fields limit rf_channel, control_order, IP3 and IP4 to 0 to 255. With the default
    ''' overflow checking, assigning 256 raises an OverflowException, while channel takes any 32-bit
    ''' value.
    ''' </summary>
    Public Structure CHANNEL_INFO
        Dim rf_channel As Byte
        Dim channel As Integer
        Dim control_order As Byte
        Dim IP3 As Byte
        Dim IP4 As Byte
    End Structure
    ''' <summary>
    ''' The single As clause applies to all four names, so a, b, c and d are each Byte and every
    ''' part of a four-part address must fit 0 to 255.
    ''' </summary>
    Public Structure IP_ADDRESS
        Dim a, b, c, d As Byte
    End Structure
    ''' <summary>
    ''' CHANNEL_INFO_B and CHANNEL_INFO_N have identical fields but are distinct types, so a value
    ''' of one cannot be assigned to the other; moving data between them needs a field-by-field
    ''' copy.
    ''' </summary>
    Public Structure CHANNEL_INFO_B
        Dim rf_channel As Byte
        Dim phone_info As Byte
        Dim channel As Integer
        Dim control_order As Byte
    End Structure
    Public Structure CHANNEL_INFO_N
        Dim rf_channel As Byte
        Dim phone_info As Byte
        Dim channel As Integer
        Dim control_order As Byte
    End Structure
    ''' <summary>
    ''' Each direction pairs a Byte with an Integer, so RX_A and TX_A hold 0 to 255 while RX_N and
    ''' TX_N hold any 32-bit value. Tones and both feature fields are Byte as well.
    ''' </summary>
    Public Structure FIXED_CHANNEL_DATA
        Dim RX_A As Byte
        Dim RX_N As Integer
        Dim TX_A As Byte
        Dim TX_N As Integer
        Dim TX_TONE As Byte
        Dim RX_TONE As Byte
        Dim Feature1 As Byte
        Dim Feature2 As Byte
    End Structure
    ''' <summary>
    ''' Fixed is 0 and Calc is 1; the personality records store CHAN_TYPE as a Byte, so these values
    ''' match only numerically and need a conversion to move between the two.
    ''' </summary>
    Public Enum ChanType
        Fixed = 0
        Calc = 1
    End Enum
    ''' <summary>
    ''' Frequency parts are kept as strings next to TXFreq and RXFreq as Double, and nothing in the
    ''' structure keeps the two forms in step, so code that changes one must update the other
    ''' itself.
    ''' </summary>
    Public Structure OPEN_CHANNEL_DATA
        Dim RX_A As String
        Dim RX_N As String
        Dim RX_A2 As String
        Dim RX_N2 As String
        Dim TX_A As String
        Dim TX_N As String
        Dim TX_A2 As String
        Dim TX_N2 As String
        Dim TXFreq As Double
        Dim RXFreq As Double
        Dim ChannelNumber As Integer
        Dim DISPLAY As String
        Dim HP As Integer
        Dim OpenCh As Integer
    End Structure
    ''' <summary>
    ''' Array members such as Port, DISPLAY, CODEC, Channels, VOTE and PASSWORD are declared without
    ''' bounds. In a new instance they are Nothing and must be sized with ReDim before any element
    ''' is touched. Copying the structure copies scalar fields but only the references of these
    ''' arrays, so both copies then share the same array contents.
    ''' </summary>
    Public Structure PERSONALITY
        Dim SERIAL_NUMBER As Integer
        Dim SWITCH_NUMBER As Byte
        Dim MY_PORT As Byte
        Dim MY_SITE As Byte
        Dim DEBUG_IT As Byte
        Dim spare As Byte
        Dim SITE_SWITCH_PORT As Byte
        Dim SITE_BULK_PORT As Byte
        ''' <summary>
        ''' Element type CHANNEL_INFO_B is the only place where this record's field list differs
        ''' from PERSONALITY_N.
        ''' </summary>
        Dim Port() As CHANNEL_INFO_B
        Dim DISPLAY() As String ' ABCDEF
        Dim CONTROL_DEFAULT() As Byte
        Dim POWER_SETTINGS() As Byte
        Dim MY_IP As IP_ADDRESS
        Dim MY_SUBNET As IP_ADDRESS
        Dim CODEC() As Byte ' ABC
        Dim PA_ALARM_MODE As Byte
        Dim POLL_PFIX As Byte
        Dim ENABLE_VOIP As Boolean
        Dim GMSK_MODEM As Boolean
        Dim ENABLE_GATING As Boolean
        Dim MUTE_MODE As Byte
        Dim MUTE_OPEN As Byte
        Dim MUTE_CLOSE As Byte
        Dim WILLY_CHANNEL As Byte
        Dim INV_AF_LOCK As Byte
        Dim DTMF_TIME As Byte
        Dim BROKEN_TIME As Integer
        Dim REP_CHANNEL As Byte
        Dim TX_DELAY_TIME As Integer
        Dim TX_FALLBACK_POWER As Byte
        Dim DROP_CTCSS_TIME As Integer
        Dim TX_BAR As Boolean
        Dim LOCAL_MODEM As Boolean
        Dim FALLBACK_CONTROL As Boolean
        Dim WATCH_CHANNEL As Integer
        Dim WATCH_TIME As Integer
        Dim Syscode As Integer
        Dim FRAME_LENGTH As Byte
        Dim TIMEOUT As Byte
        Dim Refresh As Byte
        Dim tx_ctcss As Byte
        Dim rx_ctcss As Byte
        Dim DAT_ON As Integer
        Dim DAT_OFF As Integer
        Dim DAT_DELAY As Integer
        Dim DPOWER_OFF As Byte
        Dim DPOWER_ON As Byte
        Dim ARCNET_TIME As Integer
        Dim MPT_WT As Byte
        Dim MPT_N As Byte
        Dim MPT_M As Byte
        Dim REVERT As Byte
        Dim N_GTC As Byte
        Dim N_CLR As Byte
        Dim DFFSK_MOD1 As Integer
        Dim DFFSK_MOD2 As Integer
        Dim DTONE_MOD1 As Integer
        Dim DTONE_MOD2 As Integer
        Dim CHANNEL_MODE As Byte
        Dim TM As Byte
        Dim INACT_TIME As Byte
        Dim REFERENCE As Integer
        Dim DIVIDER As Byte
        Dim Band As Byte
        Dim GROUP_THRESHOLD As Integer
        Dim GATEWAY_IDENT As Integer
        Dim GPS_IDENT As Integer
        Dim GPS_ENCR As Boolean
        Dim GPS_CODE() As Byte
        Dim COM1_SPEED As Byte
        Dim COM2_SPEED As Byte
        Dim COM1_USE As Byte
        Dim COM2_USE As Byte
        Dim VALIDATION_TYPE As Byte
        Dim GATEWAY_PORT As Byte
        Dim MAX_PFIX As Byte
        Dim CHANNEL_OFFSET As Integer
        Dim TIME_SYNC As Byte
        Dim BILLING_DESTINATION As Byte
        Dim DIAL_DIGITS As Byte
        Dim IB_IDENT As Integer
        Dim HPI_IDENT As Integer
        Dim GB_IDENT As Integer
        Dim Auto As Boolean
        Dim OPERATOR_TT As Boolean
        Dim TX_FORWARD() As Byte
        Dim HPG_IDENT As Integer
        Dim Channels() As FIXED_CHANNEL_DATA
        ''' <summary>
        ''' Calc_Freq is a single inline FIXED_CHANNEL_DATA, unlike Channels, so it can be used
        ''' without ReDim.
        ''' </summary>
        Dim Calc_Freq As FIXED_CHANNEL_DATA
        Dim FX_SPEED As Byte
        Dim Bandwidth As Boolean
        Dim OPERATION_MODE As Byte
        Dim POLL_LENGTH As Byte
        Dim POLL_SPEED As Byte
        Dim EXTN_NO As Integer
        Dim CHAN_TYPE As Byte
        Dim CHANNEL_SPACING As Byte
        Dim K2AALARMINVERT As Boolean
        Dim MIN_CHAN_NUM As Integer
        Dim MAX_CHAN_NUM As Integer
        ''' <summary>
        ''' DCS_OPEN and DCS_MAX are Byte here but Integer in the module fields of the same names,
        ''' so copying module values above 255 into them overflows; DCS_ON_TIME is Integer in both
        ''' places.
        ''' </summary>
        Dim DCS_OPEN As Byte
        Dim DCS_MAX As Byte
        Dim DCS_ON_TIME As Integer
        Dim REMOTE_CHANNEL_SOURCE As Byte
        Dim DCS_RXINVERT As Byte
        Dim MIX_TT_MOD As Boolean
        Dim VOTE() As Byte
        Dim DPA_FAULT As Byte
        Dim FFSK_REPEATER As Byte
        Dim REPEATER_TONES() As Byte
        Dim PASSWORD() As Byte
        Dim VALIDATION_WHITELIST As Boolean
        Dim VALIDATION_USE_ESN As Boolean
        Dim DEFAULT_PACKET_LENGTH_IN As Byte
        Dim DEFAULT_PACKET_LENGTH_OUT As Byte
        Dim WILLY_KEYUP As Byte
        Dim WILLY_XON As Byte
        Dim PakNet As Boolean
        Dim KEYPAD_TX As Boolean
        Dim MANUAL_MUTE As Boolean
        Dim TONE_LINK As Boolean
        Dim TX_KEY_TONE As Boolean
        Dim RX_MUTE_TONE As Boolean
    End Structure
    ''' <summary>
    ''' Same fields in the same order as PERSONALITY except Port, which holds CHANNEL_INFO_N.
    ''' Because the two are separate types, a field added to one is not added to the other, and
    ''' converting between them means copying each field by name.
    ''' </summary>
    Public Structure PERSONALITY_N
        Dim SERIAL_NUMBER As Integer
        Dim SWITCH_NUMBER As Byte
        Dim MY_PORT As Byte
        Dim MY_SITE As Byte
        Dim DEBUG_IT As Byte
        Dim spare As Byte
        Dim SITE_SWITCH_PORT As Byte
        Dim SITE_BULK_PORT As Byte
        Dim Port() As CHANNEL_INFO_N
        Dim DISPLAY() As String ' ABCDEF
        Dim CONTROL_DEFAULT() As Byte
        Dim POWER_SETTINGS() As Byte
        Dim MY_IP As IP_ADDRESS
        Dim MY_SUBNET As IP_ADDRESS
        Dim CODEC() As Byte ' ABC
        Dim PA_ALARM_MODE As Byte
        Dim POLL_PFIX As Byte
        Dim ENABLE_VOIP As Boolean
        Dim GMSK_MODEM As Boolean
        Dim ENABLE_GATING As Boolean
        Dim MUTE_MODE As Byte
        Dim MUTE_OPEN As Byte
        Dim MUTE_CLOSE As Byte
        Dim WILLY_CHANNEL As Byte
        Dim INV_AF_LOCK As Byte
        Dim DTMF_TIME As Byte
        Dim BROKEN_TIME As Integer
        Dim REP_CHANNEL As Byte
        Dim TX_DELAY_TIME As Integer
        Dim TX_FALLBACK_POWER As Byte
        Dim DROP_CTCSS_TIME As Integer
        Dim TX_BAR As Boolean
        Dim LOCAL_MODEM As Boolean
        Dim FALLBACK_CONTROL As Boolean
        Dim WATCH_CHANNEL As Integer
        Dim WATCH_TIME As Integer
        Dim Syscode As Integer
        Dim FRAME_LENGTH As Byte
        Dim TIMEOUT As Byte
        Dim Refresh As Byte
        Dim tx_ctcss As Byte
        Dim rx_ctcss As Byte
        Dim DAT_ON As Integer
        Dim DAT_OFF As Integer
        Dim DAT_DELAY As Integer
        Dim DPOWER_OFF As Byte
        Dim DPOWER_ON As Byte
        Dim ARCNET_TIME As Integer
        Dim MPT_WT As Byte
        Dim MPT_N As Byte
        Dim MPT_M As Byte
        Dim REVERT As Byte
        Dim N_GTC As Byte
        Dim N_CLR As Byte
        Dim DFFSK_MOD1 As Integer
        Dim DFFSK_MOD2 As Integer
        Dim DTONE_MOD1 As Integer
        Dim DTONE_MOD2 As Integer
        Dim CHANNEL_MODE As Byte
        Dim TM As Byte
        Dim INACT_TIME As Byte
        Dim REFERENCE As Integer
        Dim DIVIDER As Byte
        Dim Band As Byte
        Dim GROUP_THRESHOLD As Integer
        Dim GATEWAY_IDENT As Integer
        Dim GPS_IDENT As Integer
        Dim GPS_ENCR As Boolean
        Dim GPS_CODE() As Byte
        Dim COM1_SPEED As Byte
        Dim COM2_SPEED As Byte
        Dim COM1_USE As Byte
        Dim COM2_USE As Byte
        Dim VALIDATION_TYPE As Byte
        Dim GATEWAY_PORT As Byte
        Dim MAX_PFIX As Byte
        Dim CHANNEL_OFFSET As Integer
        Dim TIME_SYNC As Byte
        Dim BILLING_DESTINATION As Byte
        Dim DIAL_DIGITS As Byte
        Dim IB_IDENT As Integer
        Dim HPI_IDENT As Integer
        Dim GB_IDENT As Integer
        Dim Auto As Boolean
        Dim OPERATOR_TT As Boolean
        Dim TX_FORWARD() As Byte
        Dim HPG_IDENT As Integer
        Dim Channels() As FIXED_CHANNEL_DATA
        Dim Calc_Freq As FIXED_CHANNEL_DATA
        Dim FX_SPEED As Byte
        Dim Bandwidth As Boolean
        Dim OPERATION_MODE As Byte
        Dim POLL_LENGTH As Byte
        Dim POLL_SPEED As Byte
        Dim EXTN_NO As Integer
        Dim CHAN_TYPE As Byte
        Dim CHANNEL_SPACING As Byte
        Dim K2AALARMINVERT As Boolean
        Dim MIN_CHAN_NUM As Integer
        Dim MAX_CHAN_NUM As Integer
        Dim DCS_OPEN As Byte
        Dim DCS_MAX As Byte
        Dim DCS_ON_TIME As Integer
        Dim REMOTE_CHANNEL_SOURCE As Byte
        Dim DCS_RXINVERT As Byte
        Dim MIX_TT_MOD As Boolean
        Dim VOTE() As Byte
        Dim DPA_FAULT As Byte
        Dim FFSK_REPEATER As Byte
        Dim REPEATER_TONES() As Byte
        Dim PASSWORD() As Byte
        Dim VALIDATION_WHITELIST As Boolean
        Dim VALIDATION_USE_ESN As Boolean
        Dim DEFAULT_PACKET_LENGTH_IN As Byte
        Dim DEFAULT_PACKET_LENGTH_OUT As Byte
        Dim WILLY_KEYUP As Byte
        Dim WILLY_XON As Byte
        Dim PakNet As Boolean
        Dim KEYPAD_TX As Boolean
        Dim MANUAL_MUTE As Boolean
        Dim TONE_LINK As Boolean
        Dim TX_KEY_TONE As Boolean
        Dim RX_MUTE_TONE As Boolean
    End Structure
    ''' <summary>
    ''' Upper bound 256 gives 257 slots, indexes 0 to 256. VB lets this field name PMR_CHANNEL_DATA
    ''' before the structure is declared further down.
    ''' </summary>
    Public PMRChannels(256) As PMR_CHANNEL_DATA
    ''' <summary>
    ''' Numbering starts at 1, so 0 is not a named column; InUse through ChanName run consecutively
    ''' to 11.
    ''' </summary>
    Public Enum PMR_COL
        InUse = 1
        TXFreq = 2
        RXFreq = 3
        TXTone = 4
        RXTone = 5
        TXInv = 6
        RXInv = 7
        Scan = 8
        ScanType = 9
        TXPwr = 10
        ChanName = 11
    End Enum
    ''' <summary>
    ''' Tones and features are Integer here while FIXED_CHANNEL_DATA keeps them as Byte, so copying
    ''' from this record into that one overflows for values above 255.
    ''' </summary>
    Public Structure PMR_CHANNEL_DATA
        Dim RX_A As String
        Dim RX_N As String
        Dim RX_A2 As String
        Dim RX_N2 As String
        Dim TX_A As String
        Dim TX_N As String
        Dim TX_A2 As String
        Dim TX_N2 As String
        Dim TXTone As Integer
        Dim RXTone As Integer
        Dim Feature1 As Integer
        Dim Feature2 As Integer
        Dim TXFreq As Double
        Dim RXFreq As Double
    End Structure
    ''' <summary>
    ''' Tones are kept both as Integer (TXTone, RXTone) and as text (TXToneStr, RXToneStr).
    ''' REFERENCE is text here although the personality records hold it as Integer.
    ''' </summary>
    Public Structure KGX_CHANNEL_DATA
        Dim RX_A As String
        Dim RX_N As String
        Dim TX_A As String
        Dim TX_N As String
        Dim ChannelSpace As Integer
        Dim BW As Integer
        Dim TXFreq As Double
        Dim RXFreq As Double
        Dim Feature1 As Integer
        Dim Feature2 As Integer
        Dim TXTone As Integer
        Dim RXTone As Integer
        Dim REFERENCE As String
        Dim TXToneStr As String
        Dim RXToneStr As String
    End Structure
    ''' <summary>
    ''' Fields follow the parts of an Intel HEX record: count, address, record type, data and
    ''' checksum. Each part is kept as hexadecimal text rather than as a number.
    ''' </summary>
    Public Structure Intel
        Dim Count As String
        Dim Address As String
        Dim Type As String
        Dim Buffer As String
        Dim Checksum As String
    End Structure
    ''' <summary>
    ''' PMRChannels3 and PMRDisplay3 both have 257 entries, so one index addresses a channel and its
    ''' display text together.
    ''' </summary>
    Public PMRChannels3(256) As PMR_CHANNEL_DATA
    Public PMRDisplay3(256) As String
    ''' <summary>
    ''' Module-level values that share names with personality fields: an unqualified DCS_OPEN,
    ''' DCS_MAX or DCS_ON_TIME means these, while the record fields need an instance such as
    ''' XPer_b.DCS_OPEN. The starting values 50, 20 and 10 all fit in a Byte.
    ''' </summary>
    Public DCS_ON_TIME As Integer = 50
    Public DCS_MAX As Integer = 20
    Public DCS_OPEN As Integer = 10
    Public flPMRLoading As Boolean = False
    Public flPMR4000Loading As Boolean = False
    ''' <summary>
    ''' 257 SHORTDIAL entries, indexes 0 to 256.
    ''' </summary>
    Public Dial4000(256) As SHORTDIAL
    ''' <summary>
    ''' ToneLookup has 257 entries (0 to 256) while ToneInfo has 256 (0 to 255), so index 256 is
    ''' valid here but out of range there.
    ''' </summary>
    Public ToneLookup(256) As Integer
    Public DespChannel As Integer = 0
    Public DespConnected As Boolean = False
    Public DespCount As Integer = 0
    Public DespScanning As Boolean = False
    ''' <summary>
    ''' Kept as single-character text rather than enumeration values, so code compares and assigns
    ''' them as strings.
    ''' </summary>
    Public DespTXPower As String = "D"
    Public DespTXMic As String = "F"
    Public Enum OpMode
        OperatorMode = 0
        RemoteMode = 1
        RepeaterMode = 2
    End Enum

    Public Const SIM As Integer = 0
    Public Const SPABX As Integer = 1
    Public Const PABX As Integer = 2
    Public Const PSTN As Integer = 3
    Public Const E_PSTN As Integer = 4

    ''' <summary>
    ''' Powers of two, so they combine with Or and test with And: BROADCAST_FLAG Or NPD_FLAG is 5,
    ''' and 5 And PRIORITY_FLAG is 0.
    ''' </summary>
    Public Const BROADCAST_FLAG As Integer = 1
    Public Const PRIORITY_FLAG As Integer = 2
    Public Const NPD_FLAG As Integer = 4

    ''' <summary>
    ''' EMPTY_ONE is 0 and the request codes run from 1 to 14 with no gaps, so a range test of 1 to
    ''' 14 covers every named code.
    ''' </summary>
    Public Const EMPTY_ONE As Integer = 0
    Public Const D_RQS As Integer = 1     ' radio request select
    Public Const D_RQE As Integer = 2     ' radio request enter
    Public Const D_RQQ As Integer = 3     ' radio request quit
    Public Const D_RQT As Integer = 4     ' radio request test
    Public Const D_RQT_OFF As Integer = 5     ' radio request test switch off
    Public Const OPEN_CH As Integer = 6     ' if not allowed to touch personalities
    Public Const ELECTIVE_GROUP As Integer = 7     ' elective group
    Public Const ELECTIVE_DIAL As Integer = 8     ' elective dial
    Public Const CHANGE_PER As Integer = 9     ' change personality
    Public Const DISPLAY_TAG As Integer = 10    ' TagText
    Public Const D_SDM As Integer = 11    ' selector DTMF shortcode
    Public Const BA_EL As Integer = 12    ' Battery alarm can't display
    Public Const D_FIX As Integer = 13    ' fix comms 
    Public Const UN_LOCK As Integer = 14

    ''' <summary>
    ''' Connect is 0, so a new Prog or Integer variable starts out equal to Connect, not None.
    ''' </summary>
    Public Enum Prog
        Connect = 0
        Idle = 1
        None = 2
        ReqSent = 3
        AddrSent = 4
        DataSent = 5
    End Enum
    ''' <summary>
    ''' Codes are Integer while Telnum and DISPLAY are text; a default entry has every code 0 and
    ''' both strings Nothing.
    ''' </summary>
    Public Structure SHORTDIAL
        Dim RQType As Integer
        Dim DestType As Integer
        Dim Prefix As Integer
        Dim ident As Integer
        Dim status As Integer
        Dim Telnum As String
        Dim DISPLAY As String
    End Structure

    Public DespStatus As String
    Public DespDataMessage As String
    Public DespEvent As String
    Public Desp As String
    Public DespPos As Integer
    Public DecDesp As Boolean
    ''' <summary>
    ''' Flash is a plain constant 9, which happens to equal one OperationMode member; nothing links
    ''' the two, so changing one leaves the other as it is.
    ''' </summary>
    Public Const Flash As Integer = 9
    Public TXTimeLeft As Integer
    Public ExtExpIn As Integer
    Public ExtExpOut As Integer
    Public L2 As String
    ''' <summary>
    ''' None is 0, so the Integer field Product declared above reads as None until something assigns
    ''' it.
    ''' </summary>
    Public Enum ProductType
        None = 0
        KG510 = 1
        KG510B = 2
        KM4000 = 3
        KM3000 = 4
    End Enum
    ''' <summary>
    ''' QUIET and FINISH are both Byte 0, so a stored 0 cannot tell which was meant.
    ''' </summary>
    Public Const QUIET As Byte = 0
    Public Const FINISH As Byte = 0
    Public Mute As String
    ''' <summary>
    ''' 11 flags, indexes 0 to 10, which is room for every ProductType value (0 to 4).
    ''' </summary>
    Public ProductLoaded(10) As Boolean
    ''' <summary>
    ''' Values 3 to 5 are not members and Desp jumps to 6, so a loop over a contiguous numeric range
    ''' also visits values that are not named modes.
    ''' </summary>
    Public Enum OperationMode
        None = 0
        Program = 1
        Align = 2
        Desp = 6
        FlashKM4000 = 7
        FlashKF510B = 8
        FlashKM3000 = 9
        Info = 10
    End Enum
    Public RFType As Integer
    Public ActionType As Integer
    Public CurrentComSpeedIndex As Integer
    Public ServEvent As String
    Public RSSIValue As Integer
    Public BatteryValue As Integer
    Public SerialRate As Boolean
    Public MaxKM3000IFInfo As Integer
    Public MaxKM4000IFInfo As Integer
    Public CustomerIdent As String
    Public ProgFile As String
    Public ESNStr As String
    Public FWStr As String
    Public ConfigStr As String
    Public AmProgramming As Boolean
    Public BootVer As Integer
    Public FlashFileStr As String

    'PMR5000
    Public EE5X As String
    Public EE5XBin As String
    Public EE5N As String
    Public EE5NBin As String

    Public ShortRow As Integer
    Public ShortCurrentDest As Integer
    Public ShortCurrentCalling As Integer
    Public CurrentflSite As Integer
    Public PMRActiveRow As Integer
    Public TrafCTCSSRow As Integer
    Public SendVal As String
    Public CompleteFileName As String
    ''' <summary>
    ''' StartChan, StopChan and ChannelSpace are text, so a channel range must be parsed before any
    ''' arithmetic.
    ''' </summary>
    Structure CHANNEL_DATA
        Dim RX_A As String
        Dim RX_N As String
        Dim RX_A2 As String
        Dim RX_N2 As String
        Dim TX_A As String
        Dim TX_N As String
        Dim TX_A2 As String
        Dim TX_N2 As String
        Dim StartChan As String
        Dim StopChan As String
        Dim ChannelSpace As String
        Dim TXFreq As Double
        Dim RXFreq As Double
        Dim Power As Boolean
    End Structure
    ''' <summary>
    ''' CalcChannels is 18 by 9 (162 entries) and FixedChannels is 33 by 9 (297 entries), since both
    ''' bounds of each dimension are inclusive.
    ''' </summary>
    Public CalcChannels(17, 8) As CHANNEL_DATA
    Public FixedChannels(32, 8) As OPEN_CHANNEL_DATA
    ''' <summary>
    ''' A PERSONALITY value whose array members start as Nothing until ReDim sizes them.
    ''' </summary>
    Public XPer_b As PERSONALITY
    Public OperationMode_b As Integer
    Public IFOffset_b As Double
    Public K3ChanIndex As Integer
    Public FLClicked_4 As Integer
    Public FLDisplayRow_4 As Integer


    ''' <summary>
    ''' Same rule for PERSONALITY_N: its arrays are Nothing until sized.
    ''' </summary>
    Public XPer_n As PERSONALITY_N
    Public OperationMode_n As Integer
    Public IFOffset_n As Double
    Public K3ChanIndex_n As Integer
    Public KM4000IP As String
    Public KM4000GW As String
    Public KM4000SubNet As String
    Public KM4000FSW As String
    Public KM4000FSWUsed As Boolean
    Public KM4000Extn As String
    Public RotateOut As Integer
    Public RotateIn As Integer
    Public appData As String = ""
    ''' <summary>
    ''' 33 entries, indexes 0 to 32.
    ''' </summary>
    Public ComArray(32) As Integer
    ''' <summary>
    ''' MAX_19200, MAX_38400 and MAX_57600 are 0, 1 and 2 in rising speed, so this default of 2
    ''' selects the highest of the three, and a test such as MAX_SER &gt;= MAX_38400 checks for at
    ''' least that speed.
    ''' </summary>
    Public MAX_SER As Integer = MAX_57600
    Public ComDelay As Integer = 2
    ''' <summary>
    ''' -1 lies below any zero-based index, so the first comparison with a real port, type or mode
    ''' always counts as a change.
    ''' </summary>
    Public LastPort As Integer = -1
    Public LastType As Integer = -1
    Public LastMode As Integer = -1
    Public FlashLogon As Boolean = False
    Public FlashReplayStart As Boolean = True
    Public FlashLastCmd As String = ""
    Public FlashEraseCommand As Boolean = False
    Public FlashEraseCommandPages As Boolean = False
    Public FLDisplayRow As Integer = 0
    ''' <summary>
    ''' 257 channel records, indexes 0 to 256.
    ''' </summary>
    Public KF510XChan(256) As KGX_CHANNEL_DATA
    Public KF510 As Boolean = False
    Public KF510_B As Boolean = False
    Public BaseCurrentBaseChanType As Integer = 0
    ''' <summary>
    ''' Each IF table has MAXIF + 1 = 21 slots. The matching Max counters are separate Integers that
    ''' start at 0 and are not tied to the array size.
    ''' </summary>
    Public KF510IFInfo(MAXIF) As IFFREQ
    Public MaxKF510IFInfo As Integer
    Public KM3000IFInfo(MAXIF) As IFFREQ
    Public KM4000IFInfo(MAXIF) As IFFREQ
    Public ErrorCount As Integer = 0
    Public Loggit As Boolean = False
    'Flash variables
    Public FlashFileName As String = ""
    ''' <summary>
    ''' FlashFileLen and FlashFileLength are separate fields, and nothing here keeps them equal.
    ''' </summary>
    Public FlashFileLen As Long = 0
    Public FlashFileLength As Long = 0
    ''' <summary>
    ''' A public module field named Count: unqualified Count in project code binds here unless a
    ''' local or member of that name is closer in scope.
    ''' </summary>
    Public Count As Long = 0
    Public CountHex As String = ""
    Public b(130) As Byte
    Public DataBuffer As String
    Public EEDataBuffer As String
    Public EE5 As String
    Public FlashProgramCommand As Integer = 0
    Public InhibitPot As Boolean = True
    Public DoingESN As Boolean = False
    Public DoingVersion As Integer = 0
    Public AmLoaded As Boolean = False
    Public SavingLast As Boolean = False
    ''' <summary>
    ''' Port has 25 entries (0 to 24) while MAX_CHAN is 24, so a loop from 0 to MAX_CHAN covers
    ''' every slot and one from 1 to MAX_CHAN skips slot 0.
    ''' </summary>
    Public Port(24) As CHANNEL_INFO
    Public TXPower(4) As String
    ''' <summary>
    ''' 25 colours, the same index range as Port.
    ''' </summary>
    Public MyTextForeColor(24) As Color
    Public FLClicked As Integer
    Public Const FL_DISPLAY As Integer = 1
    Public Const FL_STATUS As Integer = 2
    Public Const FL_SDM As Integer = 3
    Public DecodeStatus As Byte

    ''' <summary>
    ''' Consecutive parser states 0 to 5 in record order: idle, count, address, type, data,
    ''' checksum.
    ''' </summary>
    Public Const IntelIdle As Integer = 0
    Public Const IntelCount As Integer = 1
    Public Const IntelAddress As Integer = 2
    Public Const IntelType As Integer = 3
    Public Const IntelString As Integer = 4
    Public Const IntelCRC As Integer = 5
    ''' <summary>
    ''' Widths in hexadecimal characters: one byte takes 2, so count, address and type take 2 + 4 +
    ''' 2 = 8 characters before the data, and the checksum takes 2 more after it.
    ''' </summary>
    Public Const NumCountBytes As Integer = 2
    Public Const NumAddressBytes As Integer = 4
    Public Const NumTypeBytes As Integer = 2
    Public Const NumCRCBytes As Integer = 2
    ''' <summary>
    ''' Command codes are two-character hexadecimal text, and each value is distinct, so a code maps
    ''' to at most one name.
    ''' </summary>
    Public Const IntelReset As String = "FF"
    Public Const EraseFlash As String = "FE"
    Public Const EraseFlash2 As String = "FD"
    Public Const EraseSector As String = "0F"
    Public Const WriteFlash As String = "0E"
    Public Const ReadSector As String = "0D"
    Public Const CopyFlash As String = "0C"
    Public Const ReadVersion As String = "0B"
    Public Const EraseEEprom As String = "0A"
    Public Const ReadEEprom As String = "01"
    Public Const WriteEEprom As String = "00"
    ''' <summary>
    ''' Speed codes do not rise with speed: 19200 is "11" while 9600 is "12", so select a speed by
    ''' its constant rather than by arithmetic on the code.
    ''' </summary>
    Public Const Set4800 As String = "10"
    Public Const Set9600 As String = "12"
    Public Const Set19200 As String = "11"
    Public Const Set38400 As String = "13"
    Public Const Set57600 As String = "14"
    Public Const WriteFile As String = "80"
    Public Const RadioRFType As String = "81"
    Public Const DummyTask As String = "99"
    ''' <summary>
    ''' One shared record; because Intel is a Structure, copying Message into a local gives an
    ''' independent copy whose changes do not come back here.
    ''' </summary>
    Public Message As Intel
    Public SerialTask As String
    Public SerialRetry As Integer
    Public IntelIncoming As String
    ''' <summary>
    ''' Declared without bounds, so FileIn is Nothing until assigned or sized; FileInLen is a
    ''' separate count that has to be kept in step by hand.
    ''' </summary>
    Public FileIn() As String
    Public FileIndex As Integer
    Public LastFileIndex As Integer
    Public FileInLen As Integer
    Public StartTime As Double
    Public EndTime As Double
    Public ComSpeed As String
    ''' <summary>
    ''' Each string lists baud rate, parity (N for none), data bits and stop bits in that order,
    ''' from 1200 up to 115200 baud.
    ''' </summary>
    Public Const VerySlow As String = "1200,N,8,1"
    Public Const NotVerySlow As String = "2400,N,8,1"
    Public Const Slow As String = "4800,N,8,1"
    Public Const Middle As String = "9600,N,8,1"
    Public Const Fast As String = "19200,N,8,1"
    Public Const ReallyFast As String = "38400,N,8,1"
    Public Const ExtremelyFast As String = "57600,N,8,1"
    Public Const BloodyFast As String = "115200,N,8,1"
    Public CurrentComPort As Integer
    Public FirstTry As Boolean
    Public FirstFirstTry As Boolean
    Public Retry As Integer
    Public IntelOutgoing As String
    Public IntelLen As Integer
    Public IntelAmount As Integer
    Public IntelAddr As Long
    Public IntelEndAddr As Long
    Public IntelData As String
    Public IntelCommand As String
    ''' <summary>
    ''' ProgMode starts at 0, which equals ProgNone; ProgRead and ProgWrite are 1 and 2.
    ''' </summary>
    Public ProgMode As Integer
    Public Const ProgNone As Integer = 0
    Public Const ProgRead As Integer = 1
    Public Const ProgWrite As Integer = 2
    Public Bytes As Integer
    Public ProgStart As Long
    Public ProgEnd As Long
    Public CPDoEEPROM As Boolean
    Public CPEE As String
    Public Const MAX_19200 As Integer = 0
    Public Const MAX_38400 As Integer = 1
    Public Const MAX_57600 As Integer = 2
    ''' <summary>
    ''' 128 is not the bound of any array declared here, so the channel tables above can hold more
    ''' entries than this limit.
    ''' </summary>
    Public Const MAX_FIXED_CHANS As Integer = 128
    Public Const MAX_CHAN As Integer = 24
    Public ServCommand As String
    ''' <summary>
    ''' A module Boolean that shares its name with the Bandwidth field of the personality records;
    ''' they hold separate values.
    ''' </summary>
    Public Bandwidth As Boolean
    Public Serv As String
    Public TXPwr As Integer
    Public TX0 As Integer
    Public TX1 As Integer
    Public TX2 As Integer
    Public TX3 As Integer
    Public RX0 As Integer
    Public RX1 As Integer
    Public RX2 As Integer
    Public RX3 As Integer
    Public Change As Boolean
    Public MaxServArray As Integer
    Public SizeOfSettings As Integer
    Public InhUDLev As Boolean

    ''' <summary>
    ''' 9 entries, indexes 0 to 8.
    ''' </summary>
    Public ExtADC(8) As Integer
    Public Timing As Double

    Public FlashReply As String

    Public FreqIndex As Integer
    Public FreqBand As Integer
    ''' <summary>
    ''' Each of these two tables has 3 entries, indexes 0 to 2.
    ''' </summary>
    Public KF510XChan_b(2) As KGX_CHANNEL_DATA
    Public KF510Chan_n(2) As KGX_CHANNEL_DATA
    ''' <summary>
    ''' Inclusive bounds give 7 speed slots, 5 handshake slots and 4 parity slots.
    ''' </summary>
    Public ComSetSpeed(6) As String
    Public ComHand(4) As String
    Public ComParity(3) As String
    Public LedTX As Boolean = False
    Public LedBusy As Boolean = False
    Public LedRep As Boolean = False
    Public LedAlm As Boolean = False
    Public LedDigi As Boolean = False
    Public LedPwr As Boolean = False
    Public LedEth As Boolean = False
    Public DecServ As Boolean
    Public ServPos As Integer
    ''' <summary>
    ''' One shared FileStream, Nothing until opened. Any code that opens a new stream here should
    ''' close the previous one first, or its handle stays open.
    ''' </summary>
    Public fs As FileStream
    Public SendErase As Boolean
    Public ConnectedToRadio As Boolean
    Public RadioType As Integer

    Public Structure Morse
        Dim L As String
        Dim C As String
    End Structure

    Public M_MessageLookup(38) As Morse
    ''' <summary>
    ''' system_code is text while both tone fields are Integer; TrafTones has 21 of these, indexes 0
    ''' to 20.
    ''' </summary>
    Structure CTCSS
        Dim system_code As String
        Dim tx_ctcss As Integer
        Dim rx_ctcss As Integer
    End Structure
    Public TrafTones(20) As CTCSS


    ''' <summary>
    ''' Each form is created when the module's shared fields are initialised, so all eight exist
    ''' before first use. Because they are typed As Object, calls on them are late-bound and a
    ''' misspelt member fails only at run time.
    ''' </summary>
    Public frmAlignKF510_b As Object = New frmAlignKF510_b
    Public frmAlignKF510_n As Object = New frmAlignKF510_n
    Public frmAlignKM4000 As Object = New frmAlignKM4000
    Public frmDesp As Object = New frmDesp
    Public frmFlashOld As Object = New frmFlashOld
    Public frmProgKF510_b As Object = New frmProgKF510_b
    Public frmProgKF510_n As Object = New frmProgKF510_n
    Public frmProgKM4000 As Object = New frmProgKM4000

    ''' <summary>
    ''' SDMDecode has 31 entries, KF510Tune is 14 by 32 (448 strings), and ServArray has 1025
    ''' entries.
    ''' </summary>
    Public SDMDecode(30) As Integer
    Public KF510Tune(13, 31) As String
    Public ServArray(1024) As Integer

    ''' <summary>
    ''' 301 Byte entries, indexes 0 to 300, each limited to 0 to 255.
    ''' </summary>
    Public Tones(300) As Byte
    Public CTCSSChange As Boolean = False
    Public CTCSSDefeat As Boolean = False

End Module

Namespace My.Resources
    
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Stays Nothing until ResourceManager is first read.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Nothing until Culture is set.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Builds the ResourceManager only when none is cached, so the embedded resources
                ' are located once and later reads return the same instance.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded resource's namespace and file name,
                    ' and the lookup is tied to this assembly; a mismatch makes later lookups
                    ' throw MissingManifestResourceException.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Key_Programmer_MDI.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing by default, in which case a ResourceManager lookup falls back to the
                ' current thread's UI culture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace

Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Synchronized wraps the single instance so that its property reads and writes from
        ''' several threads are serialised; the instance is created once, when the class is first
        ''' used.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    ''' <summary>
    ''' Records whether the shutdown handler is attached; because it is shared, the handler is
    ''' attached once per process.
    ''' </summary>
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        ' Saves only when the application is set to save settings on exit; otherwise changes made
        ' during the run are not written at shutdown unless saved elsewhere.
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               ' The outer test skips the lock on every call after the first, and the inner test
               ' stops a thread that waited on the lock from attaching the handler a second time,
               ' which would run Save twice at shutdown.
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                ' Returns the same synchronised instance on every call.
                Return defaultInstance
            End Get
        End Property
    End Class
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        ''' <summary>
        ''' My.Settings resolves here, so every read goes through MySettings.Default, and in a
        ''' Windows Forms build the first read attaches the save-on-shutdown handler.
        ''' </summary>
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Key_Programmer_MDI.My.MySettings
            Get
                Return Global.Key_Programmer_MDI.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
