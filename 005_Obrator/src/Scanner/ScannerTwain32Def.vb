' Declares the TWAIN data groups, data types, return codes, capability IDs, containers and
' structures used by the TWAIN calls in ScannerTwain32. Every structure uses Pack=2 so its layout
' matches the 2-byte packing TWAIN expects. Fixed-size strings are marshalled inline as ByValTStr,
' and the capability container layout mirrors the 6 bytes pGetHandle writes and pGetValueMem
' reads. The return-code enum relies on implicit numbering, so its order must not change.
Imports System.Drawing
Imports System.Runtime.InteropServices

Namespace Scanner
Partial Class ScannerTwain32

#Region " TW_DG (Data Group) "
    ''' <summary>The Data Group.</summary>
    ''' <remarks>This defines what specific area of functionality this datum concerns</remarks>
    Private Enum TW_DG As Short
        ''' <summary>
        ''' These values are combined with Or in SupportedGroups and passed as DG in every call.
        ''' </summary>
        CONTROL = 1
        IMAGE = 2
    End Enum
#End Region

#Region " TW_DAT (Data Argument Type) "
    ''' <summary>Structure TW_DAT</summary>
    ''' <remarks>
    ''' This defines the type of data being passed to or returned from a particular 
    ''' entry point specified in conjunction with the operation triplet.
    ''' </remarks>
    Private Enum TW_DAT As Short
#Region " Structures Data "
        ''' <summary>
        ''' This value is passed as DAT and selects which structure type the entry point expects in
        ''' pData.
        ''' </summary>
        CAPABILITY = 1
        [EVENT] = 2
        IDENTITY = 3
        PARENT = 4
        PENDINGXFERS = 5
        USERINTERFACE = 9
#End Region
        IMAGELAYOUT = &H102
        IMAGENATIVEXFER = &H104
    End Enum
#End Region

#Region " TW_RET (return codes) "
    ''' <summary>Returns codes when we invoke TWAIN.</summary>
    Private Enum TW_RET As Short
        ''' <summary>
        ''' The values are implicit, running from 0 (SUCCESS) to 6 (XFERDONE). The calling code
        ''' compares raw return values against them, so inserting or reordering members would change
        ''' their meaning.
        ''' </summary>
        SUCCESS
        Failure
        CheckStatus
        Cancel
        DSEvent
        NotDSEVENT
        ''' <summary> Transfer Done. </summary>
        XFERDONE
    End Enum
#End Region

#Region " Capability constants "
    ''' <summary>
    ''' This enum is stored directly in TW_CAPABILITY.Cap, so it must stay Short-sized. Every value
    ''' here is at most &amp;H1202, which fits a Short.
    ''' </summary>
    Public Enum eCapability As Short
#Region " Captabilities "
        CAP_XFERCOUNT = &H1S

        ICAP_PIXELTYPE = &H101S
        ICAP_UNITS = &H102S
        ICAP_XFERMECH = &H103S

        CAP_AUTHOR = &H1000S
        CAP_CAPTION = &H1001S
        CAP_FEEDERENABLED = &H1002S
        CAP_FEEDERLOADED = &H1003S
        CAP_TIMEDATE = &H1004S
        CAP_SUPPORTEDCAPS = &H1005S
        CAP_EXTENDEDCAPS = &H1006S
        CAP_AUTOFEED = &H1007S
        CAP_CLEARPAGE = &H1008S
        CAP_FEEDPAGE = &H1009S
        CAP_REWINDPAGE = &H100AS
        CAP_INDICATORS = &H100BS
        CAP_SUPPORTEDCAPSEXT = &H100CS
        CAP_PAPERDETECTABLE = &H100DS
        CAP_UICONTROLLABLE = &H100ES
        CAP_DEVICEONLINE = &H100FS
        CAP_AUTOSCAN = &H1010S
        CAP_THUMBNAILSENABLED = &H1011S
        CAP_DUPLEX = &H1012S
        CAP_DUPLEXENABLED = &H1013S
        CAP_ENABLEDSUIONLY = &H1014S
        CAP_CUSTOMDSDATA = &H1015S
        CAP_ENDORSER = &H1016S
        CAP_JOBCONTROL = &H1017S
        CAP_ALARMS = &H1018S
        CAP_ALARMVOLUME = &H1019S
        CAP_AUTOMATICCAPTURE = &H101AS
        CAP_TIMEBEFOREFIRSTCAPTURE = &H101BS
        CAP_TIMEBETWEENCAPTURES = &H101CS
        CAP_CLEARBUFFERS = &H101DS
        CAP_MAXBATCHBUFFERS = &H101ES
        CAP_DEVICETIMEDATE = &H101FS

        CAP_POWERSUPPLY = &H1020S
        CAP_CAMERAPREVIEWUI = &H1021S
        CAP_DEVICEEVENT = &H1022S
        CAP_PAGEMULTIPLEACQUIRE = &H1023S
        CAP_SERIALNUMBER = &H1024S

        CAP_FILESYSTEM = &H1025S
        CAP_PRINTER = &H1026S
        CAP_PRINTERENABLED = &H1027S
        CAP_PRINTERINDEX = &H1028S
        CAP_PRINTERMODE = &H1029S
        CAP_PRINTERSTRING = &H102AS
        CAP_PRINTERSUFFIX = &H102BS
        CAP_LANGUAGE = &H102CS
        CAP_FEEDERALIGNMENT = &H102DS
        CAP_FEEDERORDER = &H102ES
        CAP_PAPERBINDING = &H102FS

        CAP_REACQUIREALLOWED = &H1030S
        CAP_PASSTHRU = &H1031S
        CAP_BATTERYMINUTES = &H1032S
        CAP_BATTERYPERCENTAGE = &H1033S
        CAP_POWERDOWNTIME = &H1034S

        ACAP_AUDIOFILEFORMAT = &H1201S
        ACAP_XFERMECH = &H1202S

        ICAP_AUTOBRIGHT = &H1100S
        ICAP_BRIGHTNESS = &H1101S
        ICAP_CONTRAST = &H1103S
        ICAP_PHYSICALWIDTH = &H1111S
        ICAP_PHYSICALHEIGHT = &H1112S
        ICAP_XNATIVERESOLUTION = &H1116S
        ICAP_YNATIVERESOLUTION = &H1117S
        ICAP_XRESOLUTION = &H1118S
        ICAP_YRESOLUTION = &H1119S
        ICAP_MAXFRAMES = &H111AS
        ICAP_AUTODISCARDBLANKPAGES = &H1134S
        ICAP_AUTOMATICBORDERDETECTION = &H1150S
        ICAP_AUTOMATICDESKEW = &H1151S
        ICAP_AUTOMATICROTATE = &H1152S
        ICAP_BARCODEDETECTIONENABLED = &H1137S
        ICAP_BARCODEMAXRETRIES = &H113CS
        ICAP_BARCODEMAXSEARCHPRIORITIES = &H1139S
        ICAP_BARCODESEARCHMODE = &H113BS
        ICAP_BARCODESEARCHPRIORITIES = &H113AS
        ICAP_BARCODETIMEOUT = &H113DS
        ICAP_BITDEPTH = &H112BS
        ICAP_BITDEPTHREDUCTION = &H112CS
        ICAP_BITORDER = &H111CS
        ICAP_BITORDERCODES = &H1126S
        ICAP_CCITTKFACTOR = &H111DS
        ICAP_COMPRESSION = &H100S
        ICAP_CUSTHALFTONE = &H1104S
        ICAP_EXPOSURETIME = &H1105S
        ICAP_EXTIMAGEINFO = &H112FS
        ICAP_FILTER = &H1106S
        ICAP_FLASHUSED = &H1107S
        ICAP_FLASHUSED2 = &H1146S
        ICAP_FLIPROTATION = &H1136S
        ICAP_FRAMES = &H1114S
        ICAP_GAMMA = &H1108S
        ICAP_HALFTONES = &H1109S
        ICAP_HIGHLIGHT = &H110AS
        ICAP_IMAGEDATASET = &H112ES
        ICAP_IMAGEFILEFORMAT = &H110CS
        ICAP_IMAGEFILTER = &H1147S
        ICAP_JPEGPIXELTYPE = &H1128S
        ICAP_JPEGQUALITY = &H1153S
        ICAP_LAMPSTATE = &H110DS
        ICAP_LIGHTPATH = &H111ES
        ICAP_LIGHTSOURCE = &H110ES
        ICAP_MINIMUMHEIGHT = &H1130S
        ICAP_MINIMUMWIDTH = &H1131S
        ICAP_NOISEFILTER = &H1148S
        ICAP_ORIENTATION = &H1110S
        ICAP_OVERSCAN = &H1149S
        ICAP_PATCHCODEDETECTIONENABLED = &H113FS
        ICAP_PATCHCODEMAXRETRIES = &H1144S
        ICAP_PATCHCODEMAXSEARCHPRIORITIES = &H1141S
        ICAP_PATCHCODESEARCHMODE = &H1143S
        ICAP_PATCHCODESEARCHPRIORITIES = &H1142S
        ICAP_PATCHCODETIMEOUT = &H1145S
        ICAP_PIXELFLAVOR = &H111FS
        ICAP_PIXELFLAVORCODES = &H1127S
        ICAP_PLANARCHUNKY = &H1120S
        ICAP_ROTATION = &H1121S
        ICAP_SHADOW = &H1113S
        ICAP_SUPPORTEDBARCODETYPES = &H1138S
        ICAP_SUPPORTEDPATCHCODETYPES = &H1140S
        ICAP_SUPPORTEDSIZES = &H1122S
        ICAP_THRESHOLD = &H1123S
        ICAP_TILES = &H111BS
        ICAP_TIMEFILL = &H112AS
        ICAP_UNDEFINEDIMAGESIZE = &H112DS
        ICAP_XSCALING = &H1124S
        ICAP_YSCALING = &H1125S
        ICAP_ZOOMFACTOR = &H113ES

#End Region
    End Enum
#End Region

#Region " Structures "

    ''' <summary>Structure TW_FIX32</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_FIX32
        ''' <summary>
        ''' This is a fixed-point value: Whole holds the integer part and Frac the fraction, and
        ''' pExecute_SetCap always sends a Frac of 0.
        ''' </summary>
        Dim Whole As Short
        Dim Frac As Short
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_FRAME
        ''' <summary>
        ''' Holds the four frame edges as FIX32 values, 4 bytes each, for 16 bytes in total.
        ''' </summary>
        Dim Left As TW_FIX32
        Dim Top As TW_FIX32
        Dim Right As TW_FIX32
        Dim Bottom As TW_FIX32
    End Structure

    ''' <summary>Structure TW_IDENTITY</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_IDENTITY
        'TW_UINT32      Id; // Unique number.  In Windows, app hWnd
        Dim Id As IntPtr, Version As TW_VERSION

        Dim ProtocolMajor As Short, ProtocolMinor As Short

        Dim SupportedGroups As Integer

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=34)> Dim Manufacturer As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=34)> Dim ProductFamily As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=34)> Dim ProductName As String
    End Structure

    ''' <summary>Structure TW_IMAGELAYOUT</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_IMAGELAYOUT
        Dim Frame As TW_FRAME
        Dim DocumentNumber As Integer
        Dim PageNumber As Integer
        Dim FrameNumber As Integer
    End Structure

    ''' <summary> this used to be TW_MEMREF.... </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_EVENT
        ''' <summary>
        ''' pEvent points to the unmanaged copy of the current Windows message, and Message is
        ''' filled by the source when it claims that message.
        ''' </summary>
        Dim pEvent As IntPtr
        Dim Message As Short
    End Structure

    ''' <summary>Structure TW_CAPABILITY</summary>
    ''' <remarks>
    ''' Used in MSG_GET, MSG_GETCURRENT,
    ''' MSG_GETDEFAULT, MSG_RESET, MSG_SET, MSG_QUERYSUPPORT
    ''' </remarks>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_CAPABILITY
        ''' <summary>eCapability. Which ICAP, CAP, or ACAP is being referred to. </summary>
        Dim Cap As eCapability

        ''' <summary>
        ''' ConType tells the source how to read Handle. Every call in ScannerTwain32 uses ONEVALUE.
        ''' </summary>
        Dim ConType As Short   '//TW_ON (Param. Maybe)
        ''' <summary>If ContType is equal to TWON_ENUMERATION, [TW_ENUMERATION(TW_FRAME); value1,...]. </summary>
        Dim Handle As IntPtr

    End Structure

#Region " TW_UserInterface "
    ''' <summary>Structure TW_USERINTERFACE</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_USERINTERFACE
        ''' <summary>
        ''' ShowUI 0 suppresses the source's dialog. ParentHandle must be the owner window when
        ''' enabling and is zero when disabling.
        ''' </summary>
        Dim ShowUI As Short
        Dim ModalUI As Short
        Dim ParentHandle As IntPtr 'TW_HANDLE hWnd; // HWND in Windows
    End Structure
#End Region

    ''' <summary>Structure TW_VERSION.</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_VERSION
        Dim MajorNum As Short
        Dim MinorNum As Short
        Dim Language As Short
        Dim Country As Short
        ''' <summary>
        ''' Info is stored as an inline 34-character buffer like the identity strings.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=34)> Dim Info As String
    End Structure

    ''' <summary>TW_PENDINGXFERS "Paquete con Transferencias pendientes".</summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_PENDINGXFERS
        ''' <summary>
        ''' MSG_ENDXFER fills this structure, but pCaptureImage checks only the return code and
        ''' never reads Count.
        ''' </summary>
        Dim Count As Short
        Dim Reserved1 As Short
        Dim Reserved2 As Short
    End Structure

    ''' <summary> Si el contenedor de la Capability es del tipo ONEVALUE, TW_ON_ITEM1 (TW_ONEVALUE).  </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure TW_ONEVALUE
        ''' <summary>
        ''' Three consecutive Int16 fields, 6 bytes in all, which pGetHandle writes at offsets 0, 2
        ''' and 4.
        ''' </summary>
        Dim ItemType As Short
        Dim Item1 As Short
        Dim Item2 As Short
    End Structure

    ''' <summary>TW_ON (Numero Mágico.).</summary>
    Private Enum TW_ON As Short
        Array = 3
        Enumm = 4
        ''' <summary>
        ''' ONEVALUE is the container type set in ConType for every capability request.
        ''' </summary>
        ONEVALUE = 5
        Range = 6
        DontCare = -1
    End Enum

    Private Enum TW_TY As Short
        ''' <summary>
        ''' These item types are written into TW_ONEVALUE.ItemType so the source knows how to read
        ''' Item1 and Item2.
        ''' </summary>
        INT16 = 1
        UINT16 = 4
        BOOL = 6
        FIX32 = 7
    End Enum

#End Region

End Class
End Namespace
