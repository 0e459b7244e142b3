' Drives a TWAIN scanner through twain_32.dll to capture an image and pass it to the base class.
' DoAcquireImages checks the device type, then pAcquireImages runs a fixed sequence: open the Data
' Source Manager against the parent window, find the source whose identity string matches the
' device ID, open it, set capabilities, enable it without its own UI, pump Windows messages until
' the source reports a transfer is ready, take a native DIB, write it to a temporary bitmap file,
' load it and hand it on. m_AppIDE and m_SourceIDE are shared by all these calls, so their order
' matters. Once the manager is open, it is closed again on every path. GetAllDevices uses the same
' shared helpers with local identities to list the installed sources, and Option Compare Text
' makes the string comparisons case-insensitive.
Option Compare Text

Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices

Namespace Scanner
''' <summary>
''' Keeps one application identity and one source identity for its whole lifetime, and every device
''' search overwrites the source identity, so two acquisitions running at once on one instance would
''' share it.
''' </summary>
Public Class ScannerTwain32
    Inherits ScannerBase

#Region " DECLARACIONS "
    Private Const TypeScanner As eTypeScanner = eTypeScanner.Twain32

    ''' <summary>
    ''' Every TWAIN import binds ordinal 1 of twain_32.dll, the manager's single entry point, but
    ''' with a different pData type for each operation triplet (DG, DAT, MSG). The Short result is a
    ''' TWAIN return code, and 0 means success.
    ''' </summary>
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DSMparent(ByRef pOrigin As TW_IDENTITY, ByVal pDesti As IntPtr, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As IntPtr) As Short
    End Function
    ''' <summary>
    ''' The destination is IntPtr.Zero, so the manager itself handles the call: it fills pData
    ''' during source enumeration and opens the source that pData describes.
    ''' </summary>
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DSMIdent(ByRef pOrigin As TW_IDENTITY, ByVal pDesti As IntPtr, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As TW_IDENTITY) As Short
    End Function
    ''' <summary>
    ''' The destination is the opened source. pData.Handle carries a global-memory container holding
    ''' the capability value.
    ''' </summary>
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DScap(ByRef pOrigin As TW_IDENTITY, ByRef Desti As TW_IDENTITY, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As TW_CAPABILITY) As Short
    End Function
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DSUserif(ByRef pOrigin As TW_IDENTITY, ByRef pDesti As TW_IDENTITY, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As TW_USERINTERFACE) As Short
    End Function
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DSevent(ByRef pOrigin As TW_IDENTITY, ByRef pDesti As TW_IDENTITY, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As TW_EVENT) As Short
    End Function
    ''' <summary>
    ''' For a native image transfer, pData receives the global handle of the DIB, and the caller
    ''' then owns it.
    ''' </summary>
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DSixfer(ByRef pOrigin As TW_IDENTITY, ByRef pDesti As TW_IDENTITY, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As IntPtr) As Short
    End Function
    <DllImport("twain_32.dll", EntryPoint:="#1")> _
    Private Shared Function DSpxfer(ByRef pOrigin As TW_IDENTITY, ByRef pDesti As TW_IDENTITY, ByVal DG As Short, ByVal DAT As Short, ByVal MSG As Short, ByRef pData As TW_PENDINGXFERS) As Short
    End Function

    ''' <summary>
    ''' The GlobalLock, GlobalUnlock, GlobalFree and GlobalAlloc calls read, write and release the
    ''' memory handles exchanged with TWAIN.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GlobalLock", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GlobalLock(ByVal handleRef As IntPtr) As IntPtr
    End Function
    <DllImport("kernel32.dll", EntryPoint:="GlobalUnlock", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GlobalUnlock(ByVal handleRef As IntPtr) As Boolean
    End Function
    <DllImport("kernel32.dll", EntryPoint:="GlobalFree", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GlobalFree(ByVal handleRef As IntPtr) As IntPtr
    End Function
    <DllImport("kernel32.dll", EntryPoint:="GlobalAlloc", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GlobalAlloc(ByVal uFlags As Integer, ByVal dwBytes As UIntPtr) As IntPtr
    End Function
    <DllImport("kernel32.dll", EntryPoint:="RtlMoveMemory")> _
    Private Shared Sub RtlMoveMemory(ByVal pDest As Integer, ByVal pSource As Integer, ByVal Length As Integer)
    End Sub

    ''' <summary>
    ''' These language and country codes are written into the application identity by pD_InitApp.
    ''' </summary>
    Private Const TWLG_ENG As Short = 2
    Private Const TWLG_FRN As Short = 5
    Private Const TWLG_GER As Short = 6
    Private Const TWLG_SPA As Short = 11
    Private Const TWLG_USA As Short = 13

    Private Const TWCY_USA As Short = 1
    Private Const TWCY_FRANCE As Short = 33
    Private Const TWCY_SPAIN As Short = 34

    Private Const TWON_PROTOCOLMAJOR As Short = 1
    Private Const TWON_PROTOCOLMINOR As Short = 9

    ' Msg
    Private Const MSG_GET As Short = 1
    Private Const MSG_GETDEFAULT As Short = 3
    Private Const MSG_GETFIRST As Short = 4
    Private Const MSG_GETNEXT As Short = 5
    Private Const MSG_SET As Short = 6
    ''' <summary>
    ''' These are the messages a source returns in TW_EVENT.Message while pAcquireGetEvent is
    ''' pumping; each one listed there ends the pump.
    ''' </summary>
    Private Const MSG_XFERREADY As Short = 257
    Private Const MSG_CLOSEDSREQ As Short = 258
    Private Const MSG_CloseDSOK As Short = 259
    Private Const MSG_DeviceEvent As Short = 260

    Private Const MSG_OPENDSM As Short = 769
    Private Const MSG_CLOSEDSM As Short = 770
    Private Const MSG_OPENDS As Short = 1025
    Private Const MSG_CLOSEDS As Short = 1026
    Private Const MSG_USERSELECT As Short = 1027
    Private Const MSG_DISABLEDS As Short = 1281
    Private Const MSG_ENABLEDS As Short = 1282
    Private Const MSG_PROCESSEVENT As Short = 1537
    Private Const MSG_ENDXFER As Short = 1793
    Private Const MSG_RESET As Short = &H7S

    ' Others
    Private Const GHND As Integer = &H42
    Private Const CAP_CUSTOMBASE As Integer = &H8000

    ''' <summary>
    ''' This parent window handle is used to open and close the manager, where IntPtr.Zero makes
    ''' opening fail without calling TWAIN, and as the owner window when the source is enabled.
    ''' </summary>
    Private m_HndMsgWin As IntPtr

    ''' <summary>
    ''' pD_InitApp fills this identity, and the manager assigns its Id on open; pD_CloseInternalDS
    ''' then resets Id to zero.
    ''' </summary>
    Private m_AppIDE As TW_IDENTITY
    ''' <summary>
    ''' pSelectSource sets this to the matched source, and it is passed as the destination of every
    ''' source-level call.
    ''' </summary>
    Private m_SourceIDE As TW_IDENTITY
#End Region

#Region " ScannerTwain32 "

    Public Sub New(ByVal _ParentHandle As IntPtr)
        MyBase.New()

        m_HndMsgWin = _ParentHandle

        ' The application identity must be filled before any manager call, because every import
        ' sends it as pOrigin.
        pD_InitApp(m_AppIDE)

        pD_ClearIdentity(m_SourceIDE)
    End Sub

    ''' <summary>
    ''' The base implementation runs first, then a wrong device type throws before TWAIN is touched.
    ''' The return value is f_ImagesAcquired as it stands after the acquisition.
    ''' </summary>
    Public Overrides Function DoAcquireImages(ByVal _Device As Device, ByVal _AcquireVariousPages As Boolean) As Integer
        MyBase.DoAcquireImages(_Device, _AcquireVariousPages)

        If _Device.Type <> eTypeScanner.Twain32 Then
            Throw New Exception("TypeDevice incorrect.")
        End If

        pAcquireImages(_Device, _AcquireVariousPages)

        Return f_ImagesAcquired
    End Function

    ''' <summary>
    ''' Adquirir imágenes del dispositivo.
    ''' </summary>
    ''' <param name="_Device">Dispositivo a utilizar.</param>
    ''' <param name="_AcquireVariousPages">El Scanner debe acquirir varios pages?.</param>
    Private Sub pAcquireImages(ByVal _Device As Device, ByVal _AcquireVariousPages As Boolean)
        Dim bOk As Boolean

        Dim UserIF As New TW_USERINTERFACE

        ' If the device's ranges fail validation, the method returns before the manager is opened,
        ' so nothing needs closing.
        If Not CheckRangeProperties(_Device) Then Exit Sub

        ' Abrimos el Data Source.
        bOk = pD_OpenInternalDS(m_AppIDE, m_HndMsgWin)
        ' The manager failed to open, for example because the parent handle is zero, so there is
        ' nothing to close.
        If Not bOk Then
            SetError(eErrorCode.NotOpened, "Can't open device '" & _Device.Name & "'")
            Exit Sub
        End If

        ' Seleccionamos el DS.
        bOk = pSelectSource(_Device)
        If bOk Then
            ' MSG_OPENDS opens whichever source m_SourceIDE now holds, so this call only runs
            ' after a match was found.
            bOk = pD_Execute_IdentDSM(m_AppIDE, m_SourceIDE, MSG_OPENDS)
            If bOk Then
                ' Establecemos las propiedades.
                bOk = pSetProperties(_Device)
                If bOk Then
                    ' Adquirir imágenes.
                    pAcquireImagesLoop(_Device, _AcquireVariousPages)
                Else
                    SetError(eErrorCode.NotSetAnyProperty, "Not set properties")
                End If

                ' The source is asked to disable with all-zero UI fields even after a property
                ' failure, so it is disabled before MSG_CLOSEDS in both cases.
                UserIF.ShowUI = 0
                UserIF.ModalUI = 0
                UserIF.ParentHandle = IntPtr.Zero
                bOk = pExecute_UserInterfaceDSM(MSG_DISABLEDS, UserIF)

                ' Cerramos el DS.
                bOk = pD_Execute_IdentDSM(m_AppIDE, m_SourceIDE, MSG_CLOSEDS)
            End If
        End If

        ' Cerramos el Data Source Manager interno.
        pD_CloseInternalDS(m_AppIDE, m_HndMsgWin)
    End Sub

    ''' <summary>
    ''' Seleccionar el Data Source.
    ''' </summary>
    ''' <param name="_Device">Dispositivo a seleccionar.</param>
    Private Function pSelectSource(ByVal _Device As Device) As Boolean
        Dim bOk As Boolean
        Dim bFound As Boolean

        ' Searches the sources by comparing pD_GetDeviceID strings, case-insensitively under
        ' Option Compare Text, and stops at the first match; m_SourceIDE keeps the matched
        ' identity.
        pD_ClearIdentity(m_SourceIDE)
        bOk = pD_Execute_IdentDSM(m_AppIDE, m_SourceIDE, MSG_GETFIRST)
        If bOk Then
            ' Buscamos el Data Source en la lista.
            Do
                If pD_GetDeviceID(m_SourceIDE) = _Device.DeviceID Then
                    bFound = True
                    Exit Do
                End If

                ' The identity is cleared before each MSG_GETNEXT so the manager writes into an
                ' empty structure. The loop ends when the manager returns non-zero at the end of
                ' its list.
                pD_ClearIdentity(m_SourceIDE)
                bOk = pD_Execute_IdentDSM(m_AppIDE, m_SourceIDE, MSG_GETNEXT)
                If Not bOk Then Exit Do
            Loop
        End If
        ' This is False when the list is empty or holds no matching ID; in that case m_SourceIDE
        ' holds the last identity the manager returned.
        Return bFound
    End Function

    ''' <summary>
    ''' Establecer las propiedades.
    ''' </summary>
    ''' <param name="_Device">Dispositivo de donde se obtendrá la información.</param>
    Private Function pSetProperties(ByVal _Device As Device) As Boolean
        ' Capabilities are set in a fixed order, and the first one that fails stops the rest and
        ' makes the whole step fail.
        If Not pIsUIControlable() Then Return False
        If Not pSetColourType() Then Return False

        ' A resolution is only sent when the device defines a range for that axis. Resolution goes
        ' into the FIX32 whole part with a fraction of 0, so 300 becomes Whole 300, Frac 0.
        If Not _Device.Ranges.HorizontalResolution Is Nothing Then
            If Not pExecute_SetCap(eCapability.ICAP_XRESOLUTION, TW_TY.FIX32, Resolution) Then Return False
        End If
        If Not _Device.Ranges.VerticalResolution Is Nothing Then
            If Not pExecute_SetCap(eCapability.ICAP_YRESOLUTION, TW_TY.FIX32, Resolution) Then Return False
        End If
        If Not pSetFrameImage() Then Return False
        If Not pSetNumberOfImages() Then Return False

        Return True
    End Function

    Private Function pIsUIControlable() As Boolean
        Dim i As Integer

        ' Returns True only when the source reports 1. Acquisition depends on this because the
        ' loop enables the source with ShowUI = 0.
        If Not pExecute_GetCap(eCapability.CAP_UICONTROLLABLE, i) Then Return False
        Return (i = 1)
    End Function

    ''' <summary>
    ''' Establecer el color de la imagen.
    ''' </summary>
    Private Function pSetColourType() As Boolean
        Dim bOk As Boolean
        Dim vColour As Short

        ' ICAP_PIXELTYPE: TWPT_BW = 0 / Gray = 1 / RGB = 2.
        Select Case ColorType
            Case eColorType.BW : vColour = 0
            Case eColorType.Gray : vColour = 1
            Case eColorType.ColorRGB : vColour = 2
        End Select
        bOk = pExecute_SetCap(eCapability.ICAP_PIXELTYPE, TW_TY.INT16, vColour)
        If Not bOk Then Return False

        ' Only RGB also requests a 24-bit depth; black and white and gray keep the source's own
        ' bit depth.
        If ColorType = eColorType.ColorRGB Then
            bOk = pExecute_SetCap(eCapability.ICAP_BITDEPTH, TW_TY.UINT16, 24)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Establecer el número de imágenes a adquirir.
    ''' </summary>
    Private Function pSetNumberOfImages() As Boolean
        ' CAP_XFERCOUNT set to 1 asks for a single transfer, and pCaptureImage takes exactly one
        ' image.
        Dim iMax As Integer = 1
        Return pExecute_SetCap(eCapability.CAP_XFERCOUNT, TW_TY.INT16, iMax)
    End Function

    Private Function pSetFrameImage() As Boolean
        Dim r As Drawing.Rectangle = Me.FramePaperMM
        Return True
    End Function

    Private Function pDoNotShowIndicators() As Boolean
        Return pExecute_SetCap(eCapability.CAP_INDICATORS, TW_TY.BOOL, 0)
    End Function

    ''' <summary>
    ''' Adquirir imagenes.
    ''' </summary>
    ''' <param name="_AcquireVariousPages">El Scanner debe adquirir varios pages?.</param>
    Private Sub pAcquireImagesLoop(ByVal _Device As Device, ByVal _AcquireVariousPages As Boolean)
        Dim bOk As Boolean

        Dim UserIF As New TW_USERINTERFACE

        ' ShowUI 0 with ModalUI 1 enables the source without its dialog, owned by the parent
        ' window. The source then reports through the message pump instead of returning an image
        ' right away.
        UserIF.ShowUI = 0
        UserIF.ModalUI = 1
        UserIF.ParentHandle = m_HndMsgWin

        bOk = pExecute_UserInterfaceDSM(MSG_ENABLEDS, UserIF)
        If Not bOk Then Exit Sub

        ' Cogemos los mensajes.
        bOk = pAcquireGetEvent()
        ' An image is requested only when the pump ended on MSG_XFERREADY; a close request or
        ' device event skips the capture.
        If bOk Then
            ' Pedir una imágen.
            bOk = pCaptureImage(_Device)
        End If

        ' The source is disabled again whatever the capture result was.
        bOk = pExecute_UserInterfaceDSM(MSG_DISABLEDS, UserIF)
    End Sub

    ''' <summary>
    ''' Obtiene el mensaje generic del Windows Message.
    ''' </summary>
    Private Function pAcquireGetEvent() As Boolean
        Dim oEvent As New TW_EVENT
        Dim oWindowsMsg As New tWinMsg

        Dim bFound As Boolean = False

        ' A single unmanaged buffer sized for tWinMsg is reused for every message, because the
        ' source reads the message through TW_EVENT.pEvent; it is freed after the loop.
        oEvent.pEvent = Marshal.AllocHGlobal(Marshal.SizeOf(oWindowsMsg))

        ' GetMessageA returns 1 for an ordinary message, 0 for WM_QUIT and -1 on error, so
        ' anything but 1 ends the pump with bFound False.
        Do While GetMessageA(oWindowsMsg, 0, 0, 0) = 1
            Marshal.StructureToPtr(oWindowsMsg, oEvent.pEvent, False)

            'reset message value
            oEvent.Message = 0

            'get the event 
            Dim R As Short = DSevent(m_AppIDE, m_SourceIDE, TW_DG.CONTROL, TW_DAT.EVENT, MSG_PROCESSEVENT, oEvent)
            ' Any return other than NotDSEVENT means the source claimed the message, and only then
            ' is Message inspected. Messages it did not claim are translated and dispatched
            ' normally if they have a window.
            If R <> TW_RET.NotDSEVENT Then
                Select Case oEvent.Message
                    Case MSG_XFERREADY
                        bFound = True
                        Exit Do
                    Case MSG_CLOSEDSREQ
                        Exit Do
                    Case MSG_CloseDSOK
                        Exit Do
                    Case MSG_DeviceEvent
                        Exit Do
                End Select
            ElseIf oWindowsMsg.hwnd <> 0 Then
                TranslateMessage(oWindowsMsg)
                DispatchMessage(oWindowsMsg)
            End If
            Application.DoEvents()
        Loop

        Marshal.FreeHGlobal(oEvent.pEvent)

        Return bFound
    End Function

    Private Function pCaptureImage(ByVal _Device As Device) As Boolean
        Dim bOk As Boolean
        Dim hDIB As IntPtr
        Dim R As Integer

        ' A native transfer must return XFERDONE (6). Otherwise no handle is taken and no
        ' MSG_ENDXFER is sent.
        R = DSixfer(m_AppIDE, m_SourceIDE, TW_DG.IMAGE, TW_DAT.IMAGENATIVEXFER, MSG_GET, hDIB)
        If R <> TW_RET.XFERDONE Then
            Return False
        End If

        Dim oPending As TW_PENDINGXFERS

        ' MSG_ENDXFER acknowledges the transfer. The DIB is kept only when that acknowledgement
        ' succeeds, and otherwise its global handle is freed here.
        R = DSpxfer(m_AppIDE, m_SourceIDE, TW_DG.CONTROL, TW_DAT.PENDINGXFERS, MSG_ENDXFER, oPending)
        If R = TW_RET.SUCCESS Then
            bOk = pAddImage(_Device, hDIB)
        Else
            bOk = False
            GlobalFree(hDIB)
        End If

        Return bOk
    End Function

    Private Function pAddImage(ByVal _Device As Device, ByVal hDIB As IntPtr) As Boolean
        Dim pImage As Image

        ' The DIB handle is freed inside pBitmap_SaveDibToFileX once its bytes are copied. The
        ' temporary file is deleted only after Dispose, because Image.FromFile keeps the file open
        ' until the image is disposed.
        If pBitmap_SaveDibToFile(hDIB, FileBitmapTemporal, ColorType) Then
            pImage = System.Drawing.Image.FromFile(FileBitmapTemporal)

            SetImageFound(Me, _Device, pImage)

            pImage.Dispose()
            pImage = Nothing
            IO.File.Delete(FileBitmapTemporal)

            Return True
        End If

        Return False
    End Function

    Private Function pExecute_UserInterfaceDSM(ByVal nMsg As Short, ByRef oGuif As TW_USERINTERFACE) As Boolean
        Dim R As Integer

        ' Returns True only for return code 0, for both MSG_ENABLEDS and MSG_DISABLEDS.
        R = DSUserif(m_AppIDE, m_SourceIDE, TW_DG.CONTROL, TW_DAT.USERINTERFACE, nMsg, oGuif)
        Return (R = 0)
    End Function

    ''' <summary>
    ''' Establece las propiedades al Data Managment System.
    ''' </summary>
    Private Function pExecute_SetCap(ByVal _Cap As eCapability, ByVal _ItemType As TW_TY, ByVal _Value1 As Short) As Boolean
        Dim rc As Short
        Dim capa As New TW_CAPABILITY
        Dim cval As New TW_ONEVALUE

        ' Builds a one-value container. For FIX32, Item1 and Item2 line up with Whole and Frac, so
        ' the value is always sent with a zero fraction.
        cval.ItemType = _ItemType
        cval.Item1 = _Value1
        cval.Item2 = 0

        capa.Cap = _Cap
        capa.ConType = TW_ON.ONEVALUE
        capa.Handle = pGetHandle(cval)

        ' The container memory belongs to the caller, so it is freed right after the call whether
        ' or not the call succeeded.
        rc = DScap(m_AppIDE, m_SourceIDE, TW_DG.CONTROL, TW_DAT.CAPABILITY, MSG_SET, capa)
        GlobalFree(capa.Handle)

        Return (rc = TW_RET.SUCCESS)
    End Function

    Private Function pGetHandle(ByRef oONEV As TW_ONEVALUE) As IntPtr
        Dim pValue As IntPtr, hMem As IntPtr

        ' Allocates the 6 bytes a TW_ONEVALUE occupies and writes its three Int16 fields at
        ' offsets 0, 2 and 4, matching the Pack=2 layout. The handle is returned unlocked, ready
        ' to be passed to TWAIN.
        hMem = GlobalAlloc(GHND, New UIntPtr(6UL))
        pValue = GlobalLock(hMem)

        Marshal.WriteInt16(pValue, 0, oONEV.ItemType)
        Marshal.WriteInt16(pValue, 2, oONEV.Item1)
        Marshal.WriteInt16(pValue, 4, oONEV.Item2)

        GlobalUnlock(hMem)

        Return hMem
    End Function

    ''' <summary>
    ''' Obtiene las propiedades al Data Managment System.
    ''' </summary>
    Private Function pExecute_GetCap(ByVal _Cap As eCapability, ByRef _ValueRet As Integer) As Boolean
        Dim rc As Short
        Dim capa As New TW_CAPABILITY

        capa.Cap = _Cap
        capa.ConType = TW_ON.ONEVALUE
        ' The handle starts at zero because, for MSG_GET, the source allocates the container and
        ' returns it in capa.Handle.
        capa.Handle = IntPtr.Zero

        rc = DScap(m_AppIDE, m_SourceIDE, TW_DG.CONTROL, TW_DAT.CAPABILITY, MSG_GET, capa)
        If rc = TW_RET.SUCCESS Then
            ' On failure the value is reported as 0, which pIsUIControlable treats as not
            ' controllable.
            _ValueRet = pGetValueMem(capa.Handle)
        Else
            _ValueRet = 0
        End If
        GlobalFree(capa.Handle)

        Return (rc = TW_RET.SUCCESS)
    End Function

    Private Shared Function pGetValueMem(ByVal _Handle As IntPtr) As Integer
        Dim pObjMem As IntPtr
        Dim o As Object

        pObjMem = GlobalLock(_Handle)

        ' Copies the locked container into a TW_ONEVALUE and returns Item1 widened to Integer.
        ' Item2 and ItemType are ignored.
        o = Marshal.PtrToStructure(pObjMem, GetType(TW_ONEVALUE))
        Dim _ONE As TW_ONEVALUE = CType(o, TW_ONEVALUE)

        GlobalUnlock(_Handle)

        Return _ONE.Item1
    End Function

#Region " DiB (Temporal Image) "

#Region " Declarations DiB "

    ''' <summary>
    ''' Pack=2 keeps this header at 14 bytes (2+4+2+2+4) with no padding after bfType, which is the
    ''' size the bitmap file format requires.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Structure BITMAPFILEHEADER
        Public bfType As Short
        Public bfSize As Integer
        Public bfReserved1 As Short
        Public bfReserved2 As Short
        Public bfOffBits As Integer
    End Structure

    ''' <summary>
    ''' This is declared as a class so that Marshal.PtrToStructure can fill an existing instance in
    ''' place, which that overload requires.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=2)> _
    Private Class BITMAPINFOHEADER
        Public biSize As Integer
        Public biWidth As Integer
        Public biHeight As Integer
        Public biPlanes As Short
        Public biBitCount As Short
        Public biCompression As Integer
        Public biSizeImage As Integer
        Public biXPelsPerMeter As Integer
        Public biYPelsPerMeter As Integer
        Public biClrUsed As Integer
        Public biClrImportant As Integer
    End Class

    ''' <summary>
    ''' Each palette entry is 4 bytes, and that size is used to work out how long the colour table
    ''' is.
    ''' </summary>
    Private Structure RGBQUAD
        Dim rgbBlue As Byte
        Dim rgbGreen As Byte
        Dim rgbRed As Byte
        Dim rgbReserved As Byte
    End Structure

#End Region ' Declarations DiB

#Region " List GetAllImages "

    Private Shared Function pBitmap_SaveDibToFile(ByVal _hDIB As IntPtr, ByVal _FileNameTMP As String, ByVal _ColourType As eColorType) As Boolean
        Try
            ' The file is deleted first because pBitmap_SaveDibToFileX opens it with
            ' FileMode.CreateNew, which throws if the file exists. Any exception becomes False.
            If IO.File.Exists(_FileNameTMP) Then IO.File.Delete(_FileNameTMP)
            Return pBitmap_SaveDibToFileX(_hDIB, _FileNameTMP, _ColourType)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Guarda un DiB.</summary>
    Private Shared Function pBitmap_SaveDibToFileX(ByVal _hDIB As IntPtr, ByVal _FileNameTMP As String, ByVal _ColourType As eColorType) As Boolean
        Dim pDIB As IntPtr
        Dim pBMFH As IntPtr
        Dim iLenFICH As Integer
        Dim iLenINFO As Integer
        Dim iSize As Integer
        Dim oBIH As New BITMAPINFOHEADER
        Dim oBMFH As New BITMAPFILEHEADER
        Dim oQuad As New RGBQUAD

        ' Size of bitmap + info.
        pDIB = GlobalLock(_hDIB)
        ' If the handle cannot be locked, the method returns False and the DIB is neither read nor
        ' freed.
        If pDIB = IntPtr.Zero Then Return False

        Marshal.PtrToStructure(pDIB, oBIH)
        ' biClrUsed is replaced from the requested colour type only to size the palette; the bytes
        ' written come straight from the locked memory.
        Select Case _ColourType
            Case eColorType.BW : oBIH.biClrUsed = 2
            Case eColorType.Gray : oBIH.biClrUsed = 256
            Case eColorType.ColorRGB : oBIH.biClrUsed = 0
        End Select
        ' The header plus palette gives iLenINFO: 40+2*4=48 for black and white, 40+256*4=1064 for
        ' gray, 40 for RGB.
        iLenINFO = Marshal.SizeOf(oBIH) + oBIH.biClrUsed * Marshal.SizeOf(oQuad)
        ' Each pixel row is rounded up to a 4-byte boundary and multiplied by the height. For
        ' example, width 100 at 24 bits gives (2400+31)\32*4 = 300 bytes per row, and 50 rows give
        ' 15000 bytes.
        iLenFICH = iLenINFO + ((((oBIH.biWidth * oBIH.biBitCount) + 31) \ 32) * 4 * oBIH.biHeight)
        Dim bImage(iLenFICH - 1) As Byte
        Marshal.Copy(pDIB, bImage, 0, iLenFICH)

        GlobalUnlock(_hDIB)
        ' The caller's DIB handle is released here once its bytes are copied, so the caller must
        ' not free it again.
        GlobalFree(_hDIB)

        'Filling the structure
        oBMFH.bfType = &H4D42
        ' bfSize covers the file header plus the packed DIB, and bfOffBits points past the file
        ' header, info header and palette to the pixels. For gray that is 14+1064 = 1078.
        oBMFH.bfSize = Marshal.SizeOf(oBMFH) + iLenFICH
        oBMFH.bfOffBits = Marshal.SizeOf(oBMFH) + iLenINFO

        'Get the Marshal.Size of Structure
        iSize = Marshal.SizeOf(oBMFH)
        Dim bHeader(iSize - 1) As Byte

        'Alloc the required space
        pBMFH = Marshal.AllocHGlobal(iSize)

        'Move the Structure to the memory
        Marshal.StructureToPtr(oBMFH, pBMFH, False)

        'Copy
        Marshal.Copy(pBMFH, bHeader, 0, iSize)

        'Deallocating
        Marshal.FreeHGlobal(pBMFH)

        ' The file header bytes are written first, followed by the packed DIB copied from TWAIN,
        ' which produces a complete bitmap file.
        Using fs As New IO.FileStream(_FileNameTMP, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.None)

            'writing
            Dim i As Integer
            For i = 0 To iSize - 1
                fs.WriteByte(bHeader(i))
            Next

            fs.Write(bImage, 0, iLenFICH)

            'Writing the buffer
            fs.Flush()

            'close
            fs.Close()
        End Using

        Return True
    End Function

#End Region

#End Region

#End Region

#Region " Utilities "

    ''' <summary>
    ''' Devuelve todos los DataSources (Scanners) instalados.
    ''' </summary>
    Friend Shared Function GetAllDevices(ByVal _ParentHandle As IntPtr) As DeviceCollection
        ' Returns an empty collection when the parent handle is zero or the manager cannot be
        ' opened. It uses its own identities, so it does not disturb an instance's m_AppIDE or
        ' m_SourceIDE.
        Dim bOk As Boolean
        Dim oAppIDE As New TW_IDENTITY
        Dim oSourceIDE As New TW_IDENTITY
        Dim oDevices As New DeviceCollection()

        pD_InitApp(oAppIDE)

        pD_ClearIdentity(oSourceIDE)
        ' Abrimos el Data Source.
        bOk = pD_OpenInternalDS(oAppIDE, _ParentHandle)
        If bOk Then
            bOk = pD_Execute_IdentDSM(oAppIDE, oSourceIDE, MSG_GETFIRST)
            If bOk Then
                Do
                    ' One Device is added per identity the manager returns, in the manager's
                    ' order.
                    oDevices.Add(pParseDevice(oSourceIDE))

                    pD_ClearIdentity(oSourceIDE)
                    bOk = pD_Execute_IdentDSM(oAppIDE, oSourceIDE, MSG_GETNEXT)
                    If Not bOk Then Exit Do
                Loop
            End If

            pD_ClearIdentity(oSourceIDE)

            ' Cerramos el Data Source Manager interno.
            pD_CloseInternalDS(oAppIDE, _ParentHandle)
        End If
        Return oDevices
    End Function

#Region " pD_ ... "

    ' FUNCIONES DE FACILIDAD. Las uso para no tener que repetir código.
    Private Shared Sub pD_InitApp(ByRef _AppIDE As TW_IDENTITY)
        ' Inicializamos la estructura con la identidad
        ' de la aplicación.
        pD_ClearIdentity(_AppIDE)

        ' Fills the identity that every call sends as its origin. SupportedGroups combines CONTROL
        ' and IMAGE, which is 1 Or 2 = 3.
        _AppIDE.Version.MajorNum = 1
        _AppIDE.Version.MinorNum = 1
        _AppIDE.Version.Language = TWLG_SPA
        _AppIDE.Version.Country = TWCY_SPAIN
        _AppIDE.Version.Info = "Freeware1"
        _AppIDE.ProtocolMajor = TWON_PROTOCOLMAJOR
        _AppIDE.ProtocolMinor = TWON_PROTOCOLMINOR
        _AppIDE.SupportedGroups = TW_DG.IMAGE Or TW_DG.CONTROL
        _AppIDE.Manufacturer = "VBNET"
        _AppIDE.ProductFamily = "Freeware"
        _AppIDE.ProductName = "Freeware1"
    End Sub

    ''' <summary>
    ''' Inicializamos la estructura sin identidad.
    ''' </summary>
    Private Shared Sub pD_ClearIdentity(ByRef _IDE As TW_IDENTITY)
        ' Zeroes every field, including Id. The manager uses a zero Id to tell a new identity from
        ' one it has already assigned.
        _IDE.Id = IntPtr.Zero

        _IDE.Version.MajorNum = 0
        _IDE.Version.MinorNum = 0
        _IDE.Version.Language = 0
        _IDE.Version.Country = 0
        _IDE.Version.Info = String.Empty

        _IDE.ProtocolMajor = 0
        _IDE.ProtocolMinor = 0
        _IDE.SupportedGroups = 0

        _IDE.Manufacturer = String.Empty
        _IDE.ProductFamily = String.Empty
        _IDE.ProductName = String.Empty
    End Sub

    ''' <summary>
    ''' Abre el Data Source Manager (DSM) interno.
    ''' </summary>
    Private Shared Function pD_OpenInternalDS(ByRef _AppIDE As TW_IDENTITY, ByVal _Handle As IntPtr) As Boolean
        ' A zero handle returns False without calling TWAIN, because the manager needs a window to
        ' open.
        If _Handle = IntPtr.Zero Then Return False
        Return pD_Execute_ParentDSM(_AppIDE, _Handle, MSG_OPENDSM)
    End Function

    ''' <summary>
    ''' Cierra el DSM interno.
    ''' </summary>
    Private Shared Sub pD_CloseInternalDS(ByRef _AppIDE As TW_IDENTITY, ByVal _Handle As IntPtr)
        Dim bOk As Boolean

        ' Both checks make this a no-op when the manager was never opened. Resetting Id afterwards
        ' makes a repeated close do nothing.
        If _AppIDE.Id = IntPtr.Zero Then Exit Sub
        If _Handle = IntPtr.Zero Then Exit Sub

        bOk = pD_Execute_ParentDSM(_AppIDE, _Handle, MSG_CLOSEDSM)
        _AppIDE.Id = IntPtr.Zero
    End Sub

    ''' <summary>
    ''' Ejecutar el Parent DSM.
    ''' </summary>
    Private Shared Function pD_Execute_ParentDSM(ByRef _AppIDE As TW_IDENTITY, ByVal _Handle As IntPtr, ByVal _Msg As Short) As Boolean
        Dim R As Integer

        ' The destination is IntPtr.Zero, so the manager handles the call itself, and the window
        ' handle travels in pData.
        R = DSMparent(_AppIDE, IntPtr.Zero, TW_DG.CONTROL, TW_DAT.PARENT, _Msg, _Handle)
        Return (R = 0)
    End Function

    ''' <summary>
    ''' Ejecuta el Identity DSM.
    ''' </summary>
    ''' <param name="_SourceIDE">Deber ir vacío.</param>
    Private Shared Function pD_Execute_IdentDSM(ByRef _AppIDE As TW_IDENTITY, ByRef _SourceIDE As TW_IDENTITY, ByVal nMsg As Short) As Boolean
        Dim TWRC As Integer

        ' Returns True only for return code 0. For MSG_GETNEXT, any non-zero code, including the
        ' end of the list, reads as False.
        TWRC = DSMIdent(_AppIDE, IntPtr.Zero, TW_DG.CONTROL, TW_DAT.IDENTITY, nMsg, _SourceIDE)
        Return (TWRC = 0)
    End Function

#End Region

    Private Shared Function pParseDevice(ByRef oSourceIDE As TW_IDENTITY) As Device
        Dim _DeviceID As String
        Dim _FullName As String

        _DeviceID = pD_GetDeviceID(oSourceIDE)
        ' The display name takes the form "ProductName (ProductFamily)", and the version is
        ' MajorNum.MinorNum, so 2 and 1 become "2.1".
        _FullName = oSourceIDE.ProductName & " (" & oSourceIDE.ProductFamily & ")"

        Return New Device(_DeviceID, eTypeScanner.Twain32, oSourceIDE.ProductName, _
               oSourceIDE.Version.MajorNum & "." & oSourceIDE.Version.MinorNum, _
               oSourceIDE.Manufacturer, _FullName)
    End Function

    ''' <summary>
    ''' This string is the key pSelectSource matches against. For example, product "P", manufacturer
    ''' "M" and protocol 1.9 give "P M 1.9".
    ''' </summary>
    Private Shared Function pD_GetDeviceID(ByVal oDevice As TW_IDENTITY) As String
        Return oDevice.ProductName & " " & oDevice.Manufacturer & " " & _
               oDevice.ProtocolMajor & "." & oDevice.ProtocolMinor
    End Function

#End Region

End Class
End Namespace
