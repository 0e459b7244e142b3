' Drives scanners through Windows Image Acquisition. GetAllDevices connects to each scanner, reads
' the property ranges of its first item, and stores frame ranges in millimetres. Acquisition runs
' in this order: find the device again by ID, let the base class check the ranges, write the
' current settings to the item, then loop over WIA transfers. Each transferred image goes through
' a temporary bitmap file to SetImageFound. COM error codes become base-class error codes through
' SetError. Option Compare Text makes string comparisons here case-insensitive, including the
' device ID match.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Ixtavex.ToolsSistema

Imports WIA

Namespace Scanner
Public Class ScannerWIA
    Inherits ScannerBase

    ''' <summary>
    ''' WIA item property names, used as keys into Item.Properties.
    ''' </summary>
    Private Const fCurrentIntent As String = "Current Intent"
    Private Const fHorizontalResolution = "Horizontal Resolution"
    Private Const fVerticalResolution = "Vertical Resolution"
    Private Const fBrightness As String = "Brightness"
    Private Const fContrast As String = "Contrast"

    ''' <summary>
    ''' Despite the Ranges fields they fill (FrameRight, FrameBottom), the two extent properties
    ''' hold width and height, not right and bottom edges.
    ''' </summary>
    Private Const fFrameLeft = "Horizontal Start Position"
    Private Const fFrameTop = "Vertical Start Position"
    Private Const fFrameRight = "Horizontal Extent"
    Private Const fFrameBottom = "Vertical Extent"

    Private Const fThreshold As String = "Threshold"

    Private Const TypeScanner As eTypeScanner = eTypeScanner.WIA

#Region "Propiedades generales"
    Private Shared Function pGetDeviceID(ByVal oScannerDevice As WIA.Device) As String
        Return oScannerDevice.DeviceID
    End Function

    ''' <summary>
    ''' The scanners WIA lists, each with the ranges of its scanning item. Frame ranges are in mm,
    ''' as FramePaperMM, from the item's extents in pixels at its resolution.
    ''' </summary>
    Friend Shared Function GetAllDevices() As DeviceCollection
        Dim oDevices As New DeviceCollection()
        For Each oInfo As WIA.DeviceInfo In New WIA.DeviceManager().DeviceInfos
            If oInfo.Type <> WIA.WiaDeviceType.ScannerDeviceType Then Continue For
            ' Each scanner is connected during enumeration. Items(1) is the first item because WIA
            ' collections start at 1.
            Dim oScannerDevice As WIA.Device = oInfo.Connect()
            Dim oDevice As New Device(pGetDeviceID(oScannerDevice), TypeScanner, pGetText(oInfo.Properties, "Name"), _
                                      pGetText(oInfo.Properties, "WIA Version"), pGetText(oInfo.Properties, "Manufacturer"), _
                                      pGetText(oInfo.Properties, "Description"))
            Dim oItem As WIA.Item = oScannerDevice.Items(1)
            ' The current horizontal resolution converts all four frame properties, vertical ones
            ' included.
            Dim dpi As Integer = CInt(oItem.Properties(fHorizontalResolution).Value)
            With oDevice.Ranges
                .ColorType = pGetRange(oItem, fCurrentIntent)
                .HorizontalResolution = pGetRange(oItem, fHorizontalResolution)
                .VerticalResolution = pGetRange(oItem, fVerticalResolution)
                .Brightness = pGetRange(oItem, fBrightness)
                .Contrast = pGetRange(oItem, fContrast)
                .Threshold = pGetRange(oItem, fThreshold)
                .FrameLeft = pGetRange(oItem, fFrameLeft, dpi)
                .FrameTop = pGetRange(oItem, fFrameTop, dpi)
                .FrameRight = pGetRange(oItem, fFrameRight, dpi)
                .FrameBottom = pGetRange(oItem, fFrameBottom, dpi)
            End With
            oDevices.Add(oDevice)
        Next
        Return oDevices
    End Function

    Private Shared Function pGetText(ByVal _Properties As WIA.Properties, ByVal _Name As String) As String
        If Not _Properties.Exists(_Name) Then Return String.Empty
        Return CStr(_Properties(_Name).Value)
    End Function

    ''' <summary>
    ''' Nothing when the item lacks the property. With _Dpi, pixels become whole mm, rounded
    ''' inwards so that the mm converted back stay within the item's range.
    ''' </summary>
    Private Shared Function pGetRange(ByVal _Item As WIA.Item, ByVal _Name As String, Optional ByVal _Dpi As Integer = 0) As DeviceRangeProperty
        If Not _Item.Properties.Exists(_Name) Then Return Nothing
        Dim oProperty As WIA.Property = _Item.Properties(_Name)
        Dim oMin As Integer = oProperty.SubTypeMin
        Dim oMax As Integer = oProperty.SubTypeMax
        Dim oDefault As Integer = CInt(oProperty.SubTypeDefault)
        If _Dpi > 0 Then
            ' Example at 300 dpi: a pixel maximum of 2550 gives 2550*25.4/300 = 215.9, floored to
            ' 215 mm. A pixel minimum of 1 gives 0.08, raised to 1 mm.
            oMin = CInt(Math.Ceiling(oMin * 25.4 / _Dpi))
            oMax = CInt(Math.Floor(oMax * 25.4 / _Dpi))
            oDefault = CInt(Math.Floor(oDefault * 25.4 / _Dpi))
        End If
        Return New DeviceRangeProperty(oMin, oMax, oDefault, oProperty.IsReadOnly, _Name)
    End Function

    ''' <summary>
    ''' The scanning item of the WIA device with the device's ID; Nothing when that device is not
    ''' connected.
    ''' </summary>
    Private Function pGetScannerItemWIA(ByVal _Device As Device) As WIA.Item
        For Each oInfo As WIA.DeviceInfo In New WIA.DeviceManager().DeviceInfos
            ' Connects afresh on every call, so the returned item is not the one GetAllDevices
            ' saw.
            If oInfo.DeviceID = _Device.DeviceID Then Return oInfo.Connect().Items(1)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Sets the item's property the range names; a property the device lacks or keeps read-only
    ''' is left as it is.
    ''' </summary>
    Private Sub pSetPropertiesX(ByVal _Item As WIA.Item, ByVal _Range As DeviceRangeProperty, ByVal _Value As Integer)
        ' The value is written exactly as given; no bounds check is made here.
        If _Range Is Nothing OrElse _Range.IsReadOnly Then Exit Sub
        _Item.Properties(_Range.PropertyWIA).Value = _Value
    End Sub
#End Region

#Region "Adquirir imagenes"
    Public Overrides Function DoAcquireImages(ByVal _Device As Device, ByVal _AcquireVariousPages As Boolean) As Integer
        ' The base call comes before the type check, so it runs even for a device that then
        ' throws.
        MyBase.DoAcquireImages(_Device, _AcquireVariousPages)
        If _Device.Type <> eTypeScanner.WIA Then
            Throw New Exception("TypeDevice incorrect.")
        End If

        pAcquireImages(_Device, _AcquireVariousPages)
        ' Returns the base-class image counter after the loop, whether it stopped normally or on
        ' an error.
        Return f_ImagesAcquired
    End Function

    Private Sub pAcquireImages(ByVal _Device As Device, _
                               ByVal _AcquireVariousPages As Boolean)

        Dim oScanner As WIA.Item = pGetScannerItemWIA(_Device)
        If oScanner Is Nothing Then
            SetError(eErrorCode.ScannerNotDefined, "Scanner not defined")
            Exit Sub
        End If

        ' Ranges are checked before anything is written to the device. Since pSetProperties
        ' returns True in every path, the range check is the only early exit at this step.
        If Not CheckRangeProperties(_Device) Then Exit Sub
        If Not pSetProperties(_Device, oScanner) Then Exit Sub

        pAcquireImagesLoop(_Device, oScanner, _AcquireVariousPages)

    End Sub

    Private Function pSetProperties(ByVal _Device As Device, _
                                    ByVal _Scanner As WIA.Item) As Boolean
        pSetPropertiesX(_Scanner, _Device.Ranges.ColorType, pGetColorIntent(ColorType))
        pSetPropertiesX(_Scanner, _Device.Ranges.HorizontalResolution, Resolution)
        pSetPropertiesX(_Scanner, _Device.Ranges.VerticalResolution, Resolution)
        ' The frame is written only when the device has a left start position range. The other
        ' three frame ranges are then used without a null check.
        If _Device.Ranges.FrameLeft Is Nothing = False Then
            Dim FrameLeft As Integer
            Dim FrameTop As Integer
            Dim FrameWidth As Integer
            Dim FrameHeight As Integer
            With FramePaperMM
                ' A user frame counts only when both width and height are positive. Otherwise the
                ' whole bed is used: minimum start positions and maximum extents, all in mm,
                ' turned back into pixels by the base class.
                If .Width > 0 AndAlso .Height > 0 Then
                    FrameLeft = pConvertSize(.Left)
                    FrameTop = pConvertSize(.Top)
                    FrameWidth = pConvertSize(.Width)
                    FrameHeight = pConvertSize(.Height)
                Else
                    FrameLeft = pConvertSize(_Device.Ranges.FrameLeft.Min)
                    FrameTop = pConvertSize(_Device.Ranges.FrameTop.Min)
                    FrameWidth = pConvertSize(_Device.Ranges.FrameRight.Max)
                    FrameHeight = pConvertSize(_Device.Ranges.FrameBottom.Max)
                End If
            End With
            pSetPropertiesX(_Scanner, _Device.Ranges.FrameLeft, FrameLeft)
            pSetPropertiesX(_Scanner, _Device.Ranges.FrameTop, FrameTop)
            ' The width goes into the horizontal extent property held in the FrameRight range.
            pSetPropertiesX(_Scanner, _Device.Ranges.FrameRight, FrameWidth)
            pSetPropertiesX(_Scanner, _Device.Ranges.FrameBottom, FrameHeight)
        End If
        ' Brightness and contrast are set after the frame. A device without these properties keeps
        ' its own values.
        pSetPropertiesX(_Scanner, _Device.Ranges.Brightness, Brightness)
        pSetPropertiesX(_Scanner, _Device.Ranges.Contrast, Contrast)
        Return True
    End Function

    Private Function pConvertSize(ByVal _Value As Integer) As Integer
        Return ConvertSizeMMToPixel(_Value)
    End Function

    Private Sub pAcquireImagesLoop(ByVal _Device As Device, ByVal _ScannerWIA As WIA.Item, _
                            ByVal _AcquireVariousPages As Boolean)
        Dim wiaCommonDialog As WIA.CommonDialog
        Dim imgFile As WIA.ImageFile
        Dim DeviceID As String

        wiaCommonDialog = New WIA.CommonDialog
        ' Passed to ShowTransfer as its format identifier.
        DeviceID = "{B96B3CAB-0728-11D3-9D7B-0000F81EF32E}" 'Image from scanner
        Dim _TimeOutActually As Date
        _TimeOutActually = Now.AddSeconds(6)
        ' The loop ends only through Exit Do. In single-page mode it ends after the first image.
        ' In any mode it ends on a COM exception. In multi-page mode a transfer that yields no
        ' image is simply repeated. Other exception types leave the method.
        Do
            Try
                imgFile = wiaCommonDialog.ShowTransfer(_ScannerWIA, DeviceID, True)
                If imgFile Is Nothing = False Then
                    pAddImage(_Device, imgFile)
                    If _AcquireVariousPages = False Then
                        Exit Do
                    End If
                End If
            Catch ex As System.Runtime.InteropServices.COMException
                Select Case ex.ErrorCode

                    ' Error messages take the form "[hex code] description".
                    Case -2145320958 'Paperjam
                        SetError(eErrorCode.Paperjam, _
                            "[" & Hex(ex.ErrorCode) & "] " & Err.Description)
                    ' Running out of paper in multi-page mode is the normal end of a batch. It is
                    ' reported only when no image has been acquired yet.
                    Case -2145320957 'Without paper
                        If f_ImagesAcquired = 0 Then
                            SetError(eErrorCode.WithoutPaper, _
                                "[" & Hex(ex.ErrorCode) & "] " & Err.Description)
                        End If
                        Err.Clear()

                    Case Else
                        SetError(eErrorCode.InternalError, _
                            "[" & Hex(ex.ErrorCode) & "] " & Err.Description)

                End Select
                Exit Do
            End Try
        Loop
    End Sub

    Private Sub pAddImage(ByVal _Device As Device, ByVal _Image As WIA.ImageFile)
        ' Any previous file is removed first so the save starts from no file.
        If System.IO.File.Exists(FileBitmapTemporal) Then System.IO.File.Delete(FileBitmapTemporal)
        _Image.SaveFile(FileBitmapTemporal)
        Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(FileBitmapTemporal)
        SetImageFound(Me, _Device, img)
        ' Image.FromFile keeps the file locked until the image is disposed, so the dispose must
        ' come before the delete.
        img.Dispose()
        img = Nothing
        System.IO.File.Delete(FileBitmapTemporal)
    End Sub

    ''' <summary>
    ''' Black-and-white maps to the text intent. Any value not listed leaves the intent unspecified.
    ''' </summary>
    Private Function pGetColorIntent(ByVal _ColorType As eColorType) As Integer
        Select Case _ColorType
            Case eColorType.BW
                Return WIA.WiaImageIntent.TextIntent

            Case eColorType.Gray
                Return WIA.WiaImageIntent.GrayscaleIntent

            Case eColorType.ColorRGB
                Return WIA.WiaImageIntent.ColorIntent

            Case Else
                Return WIA.WiaImageIntent.UnspecifiedIntent

        End Select

    End Function
#End Region

End Class
End Namespace
