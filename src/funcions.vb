' Turns the newest record of a weather-station log into a key=value data file, and keeps day,
' month and year extremes and rain totals as it goes. Lectura reads the last 30 comma-delimited
' fields of the file at FicheroEasyWeather, and LecturaCumulus splits that file's first line on
' spaces. Each hands its fields to its own ProcesarAcumulados routine. That routine clears a
' period when the reading's date part changes, updates the module-level Dia/Mes/Año strings, and
' mirrors every change into the Acumulados section of Configuracion.ini. Only after that do the
' readers reject records holding '---' and write FicheroGenerado from the fields plus those shared
' strings. missatge logs each outcome to the LOG control on the Principal form, and
' EnviamentMeteoclimatic runs an external program and echoes its output there.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel

''' <summary>
''' Members of a VB Module are shared, so every routine here reads and writes the same single copy
''' of the globals declared below, and callers elsewhere reach them without qualification.
''' </summary>
Module funcions
#Region " WIN32 APIS "
    ' The maximum path on windows is 512. In glibc it's 4096. We stick
    ' to the windows definition even on unix
    Public Const LIBUSB_PATH_MAX As Integer = 512

    ' The three basic USB classes
    Public Const USB_CLASS_PER_INTERFACE As Integer = 0
    Public Const USB_CLASS_AUDIO As Integer = 1
    Public Const USB_CLASS_COMM As Integer = 2
    Public Const USB_CLASS_HID As Integer = 3
    Public Const USB_CLASS_PRINTER As Integer = 7
    Public Const USB_CLASS_MASS_STORAGE As Integer = 8
    Public Const USB_CLASS_HUB As Integer = 9
    Public Const USB_CLASS_DATA As Integer = 10
    Public Const USB_CLASS_VENDOR_SPEC As Integer = 255

    ' Descriptor types as defined by the USB specification.
    Public Const USB_DT_DEVICE As Integer = 1
    Public Const USB_DT_CONFIG As Integer = 2
    Public Const USB_DT_STRING As Integer = 3
    Public Const USB_DT_INTERFACE As Integer = 4
    Public Const USB_DT_ENDPOINT As Integer = 5
    Public Const USB_DT_HID As Integer = 33
    Public Const USB_DT_REPORT As Integer = 34
    Public Const USB_DT_PHYSICAL As Integer = 35
    Public Const USB_DT_HUB As Integer = 41
    ' Descriptor sizes per descriptor type
    Public Const USB_DT_DEVICE_SIZE As Integer = 18
    Public Const USB_DT_CONFIG_SIZE As Integer = 9
    Public Const USB_DT_INTERFACE_SIZE As Integer = 9
    Public Const USB_DT_ENDPOINT_SIZE As Integer = 7
    Public Const USB_DT_ENDPOINT_AUDIO_SIZE As Integer = 9
    Public Const USB_DT_HUB_NONVAR_SIZE As Integer = 7
    ''' <summary>
    ''' An endpoint address packs the endpoint number in its low four bits and the direction in bit
    ''' 7. For &amp;H81, And USB_ENDPOINT_ADDRESS_MASK gives 1, and And USB_ENDPOINT_DIR_MASK gives
    ''' &amp;H80, which equals USB_ENDPOINT_IN.
    ''' </summary>
    Public Const USB_ENDPOINT_ADDRESS_MASK As Integer = &HF
    Public Const USB_ENDPOINT_DIR_MASK As Integer = &H80
    ''' <summary>
    ''' The transfer type sits in the low two bits of an endpoint's bmAttributes. Masking with
    ''' &amp;H3 yields one of the four USB_ENDPOINT_TYPE_* values below; for example, bmAttributes
    ''' &amp;H02 is bulk.
    ''' </summary>
    Public Const USB_ENDPOINT_TYPE_MASK As Integer = &H3
    Public Const USB_ENDPOINT_TYPE_CONTROL As Integer = 0
    Public Const USB_ENDPOINT_TYPE_ISOCHRONOUS As Integer = 1
    Public Const USB_ENDPOINT_TYPE_BULK As Integer = 2
    Public Const USB_ENDPOINT_TYPE_INTERRUPT As Integer = 3

    Public Const USB_MAXALTSETTING As Integer = 128
    Public Const USB_MAXCONFIG As Integer = 8

    ''' <summary>
    ''' Standard request codes go into the bRequest byte of a control transfer, which is the request
    ''' argument of UsbControlMsg.
    ''' </summary>
    Public Const USB_REQ_GET_STATUS As Integer = &H0

    Public Const USB_REQ_CLEAR_FEATURE As Integer = &H1
    Public Const USB_REQ_SET_FEATURE As Integer = &H3
    Public Const USB_REQ_SET_ADDRESS As Integer = &H5

    Public Const USB_REQ_GET_DESCRIPTOR As Integer = &H6
    Public Const USB_REQ_SET_DESCRIPTOR As Integer = &H7

    Public Const USB_REQ_GET_CONFIGURATION As Integer = &H8
    Public Const USB_REQ_SET_CONFIGURATION As Integer = &H9

    Public Const USB_REQ_GET_INTERFACE As Integer = &HA
    Public Const USB_REQ_SET_INTERFACE As Integer = &HB

    Public Const USB_REQ_SYNCH_FRAME As Integer = &HC

    ''' <summary>
    ''' The request type occupies bits 5 and 6 of bmRequestType, hence the shift by 5:
    ''' USB_TYPE_VENDOR is 2 &lt;&lt; 5 = 64 (&amp;H40). Combined with direction and recipient,
    ''' USB_ENDPOINT_IN Or USB_TYPE_VENDOR Or USB_RECIP_DEVICE gives &amp;HC0, the requesttype for a
    ''' vendor read addressed to the device.
    ''' </summary>
    Public Const USB_TYPE_STANDARD As Integer = (&H0 << 5)
    Public Const USB_TYPE_CLASS As Integer = (&H1 << 5)
    Public Const USB_TYPE_VENDOR As Integer = (&H2 << 5)
    Public Const USB_TYPE_RESERVED As Integer = (&H3 << 5)

    ''' <summary>
    ''' The recipient values occupy the low bits of bmRequestType and are ORed with a USB_TYPE_*
    ''' value and a direction bit.
    ''' </summary>
    Public Const USB_RECIP_DEVICE As Integer = &H0
    Public Const USB_RECIP_INTERFACE As Integer = &H1
    Public Const USB_RECIP_ENDPOINT As Integer = &H2
    Public Const USB_RECIP_OTHER As Integer = &H3

    ''' <summary>
    ''' Bit 7 gives the direction for both bmRequestType and endpoint addresses, so IN endpoints
    ''' carry addresses such as &amp;H81 and &amp;H82.
    ''' </summary>
    Public Const USB_ENDPOINT_IN As Integer = &H80
    Public Const USB_ENDPOINT_OUT As Integer = &H0

    Public Const USB_ERROR_BEGIN As Integer = 500000

    Public Const USB_MAXENDPOINTS As Integer = 32
    Public Const USB_MAXINTERFACES As Integer = 32

    ''' <summary>
    ''' Field-by-field mirror of the standard device descriptor whose wire size is
    ''' USB_DT_DEVICE_SIZE. UsbGetDeviceDescriptor fills one passed ByRef, and bNumConfigurations
    ''' bounds the config_index the other descriptor getters accept.
    ''' </summary>
    Public Structure UsbDeviceDescriptor
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim bcdUSB As Integer
        Dim bDeviceClass As Byte
        Dim bDeviceSubClass As Byte
        Dim bDeviceProtocol As Byte
        Dim bMaxPacketSize0 As Byte
        Dim idVendor As Integer
        Dim idProduct As Integer
        Dim bcdDevice As Integer
        Dim iManufacturer As Byte
        Dim iProduct As Byte
        Dim iSerialNumber As Byte
        Dim bNumConfigurations As Byte
    End Structure

    ''' <summary>
    ''' Endpoint descriptor. bRefresh and bSynchAddress are the two audio-class bytes that make
    ''' USB_DT_ENDPOINT_AUDIO_SIZE 9 rather than the 7 of USB_DT_ENDPOINT_SIZE.
    ''' </summary>
    Public Structure UsbEndPointDescriptor
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim bEndpointAddress As Byte
        Dim bmAttributes As Byte
        Dim wMaxPacketSize As Integer
        Dim bInterval As Byte
        Dim bRefresh As Byte
        Dim bSynchAddress As Byte
    End Structure

    ''' <summary>
    ''' Configuration descriptor. In USB, wTotalLength counts this descriptor plus every interface,
    ''' endpoint and class descriptor that follows it, and bNumInterfaces bounds interface_index in
    ''' the getters below.
    ''' </summary>
    Public Structure UsbConfigDescriptor
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim wTotalLength As Integer
        Dim bNumInterfaces As Byte
        Dim bConfigurationValue As Byte
        Dim iConfiguration As Byte
        Dim bmAttributes As Byte
        Dim MaxPower As Byte
    End Structure

    ''' <summary>
    ''' Interface descriptor for one alternate setting. bNumEndpoints bounds endpoint_index in
    ''' UsbGetEndpointDescriptor, and the endpoint-zero control pipe is not counted.
    ''' </summary>
    Public Structure UsbInterfaceDescriptor
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim bInterfaceNumber As Byte
        Dim bAlternateSetting As Byte
        Dim bNumEndpoints As Byte
        Dim bInterfaceClass As Byte
        Dim bInterfaceSubClass As Byte
        Dim bInterfaceProtocol As Byte
        Dim iInterface As Byte
    End Structure

    ''' <summary>
    ''' String descriptor. In USB, bLength covers the two header bytes plus the UTF-16 payload, so
    ''' the text has (bLength − 2) / 2 characters.
    ''' </summary>
    Public Structure UsbStringDescriptor
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim wData() As Integer 'make "zero length array" syntax compatible
    End Structure

    ''' <summary>
    ''' HID class descriptor header. bNumDescriptors counts the class descriptors, such as
    ''' USB_DT_REPORT or USB_DT_PHYSICAL, listed after it.
    ''' </summary>
    Public Structure UsbHIDDescriptor
        Dim bLength As Byte
        Dim bDescriptorType As Byte
        Dim bcdHID As Integer
        Dim bCountryCode As Byte
        Dim bNumDescriptors As Byte
    End Structure

    ''' <summary>
    ''' The setup stage of a control transfer. Its five fields line up in order with the
    ''' requesttype, request, value, index and size arguments of UsbControlMsg.
    ''' </summary>
    Public Structure UsbCtrlSetup
        Dim bRequestType As Byte
        Dim bRequest As Byte
        Dim wValue As Integer
        Dim wIndex As Integer
        Dim wLength As Integer
    End Structure

    ''' <summary>
    ''' Two four-part version numbers, one for the DLL and one for the driver, in
    ''' major.minor.micro.nano order.
    ''' </summary>
    Public Structure UsbVersion
        Dim dll_major As Long
        Dim dll_minor As Long
        Dim dll_micro As Long
        Dim dll_nano As Long
        Dim driver_major As Long
        Dim driver_minor As Long
        Dim driver_micro As Long
        Dim driver_nano As Long
    End Structure

    ''' <summary>
    ''' Common two-byte prefix of every descriptor. Reading bLength first lets a parser step from
    ''' one descriptor to the next inside a configuration blob, and bDescriptorType matches the
    ''' USB_DT_* codes.
    ''' </summary>
    Public Structure UsbDescriptorHeader
        Dim bLength As Byte
        Dim bDescriptorType As Byte
    End Structure

    ''' <summary>
    ''' Native entry points in libusbvb0.dll, bound through Alias to their vb_usb_* exports. VB.NET
    ''' Long is 64-bit, and that is the width every numeric argument here is declared with.
    ''' </summary>
    Public Declare Sub UsbInit Lib "libusbvb0.dll" Alias "vb_usb_init" ()
    Public Declare Sub UsbSetDebug Lib "libusbvb0.dll" Alias "vb_usb_set_debug" (ByVal level As Long)

    ''' <summary>
    ''' UsbOpen selects a device by index, vendor id and product id. Every later call takes a dev As
    ''' Long, the same type UsbOpen returns.
    ''' </summary>
    Public Declare Function UsbOpen Lib "libusbvb0.dll" Alias "vb_usb_open" (ByVal index As Long, ByVal vid As Long, ByVal pid As Long) As Long
    Public Declare Function UsbClose Lib "libusbvb0.dll" Alias "vb_usb_close" (ByVal dev As Long) As Long
    ''' <summary>
    ''' Calls that move raw data take buf ByRef As Object together with a separate size argument, so
    ''' the caller must keep buffer and length in step.
    ''' </summary>
    Public Declare Function UsbGetDescriptor Lib "libusbvb0.dll" Alias "vb_usb_get_descriptor" (ByVal dev As Long, ByVal dtype As Long, ByVal index As Long, ByRef buf As Object, ByVal size As Long) As Long

    ''' <summary>
    ''' These getters address nested descriptors by index, with one more index per level: config,
    ''' then interface and alternate setting, then endpoint. Each returns a Boolean and fills the
    ''' structure passed ByRef.
    ''' </summary>
    Public Declare Function UsbGetDeviceDescriptor Lib "libusbvb0.dll" Alias "vb_usb_get_device_descriptor" (ByVal dev As Long, ByRef descriptor As UsbDeviceDescriptor) As Boolean
    Public Declare Function UsbGetConfigurationDescriptor Lib "libusbvb0.dll" Alias "vb_usb_get_configuration_descriptor" (ByVal dev As Long, ByVal config_index As Long, ByRef descriptor As UsbConfigDescriptor) As Boolean
    Public Declare Function UsbGetInterfaceDescriptor Lib "libusbvb0.dll" Alias "vb_usb_get_interface_descriptor" (ByVal dev As Long, ByVal config_index As Long, ByVal interface_index As Long, ByVal alt_index As Long, ByRef descriptor As UsbInterfaceDescriptor) As Boolean
    Public Declare Function UsbGetEndpointDescriptor Lib "libusbvb0.dll" Alias "vb_usb_get_endpoint_descriptor" (ByVal dev As Long, ByVal config_index As Long, ByVal interface_index As Long, ByVal alt_index As Long, ByVal endpoint_index As Long, ByRef descriptor As UsbEndPointDescriptor) As Boolean

    Public Declare Function UsbGetStringDescriptor Lib "libusbvb0.dll" Alias "vb_usb_get_string_descriptor" (ByVal dev As Long, ByVal index As Long, ByVal langid As Long, ByRef buf As Object, ByVal size As Long) As Long
    Public Declare Function UsbGetStringSimple Lib "libusbvb0.dll" Alias "vb_usb_get_string_simple" (ByVal dev As Long, ByVal index As Long, ByRef buf As Object, ByVal size As Long) As Long

    ''' <summary>
    ''' Bulk and interrupt transfers share one signature: device, endpoint address, buffer, byte
    ''' count and timeout.
    ''' </summary>
    Public Declare Function UsbBulkWrite Lib "libusbvb0.dll" Alias "vb_usb_bulk_write" (ByVal dev As Long, ByVal ep As Long, ByRef buf As Object, ByVal size As Long, ByVal timeout As Long) As Long
    Public Declare Function UsbBulkRead Lib "libusbvb0.dll" Alias "vb_usb_bulk_read" (ByVal dev As Long, ByVal ep As Long, ByRef buf As Object, ByVal size As Long, ByVal timeout As Long) As Long
    Public Declare Function UsbInterruptWrite Lib "libusbvb0.dll" Alias "vb_usb_interrupt_write" (ByVal dev As Long, ByVal ep As Long, ByRef buf As Object, ByVal size As Long, ByVal timeout As Long) As Long
    Public Declare Function UsbInterruptRead Lib "libusbvb0.dll" Alias "vb_usb_interrupt_read" (ByVal dev As Long, ByVal ep As Long, ByRef buf As Object, ByVal size As Long, ByVal timeout As Long) As Long
    ''' <summary>
    ''' requesttype is built from the USB_TYPE_*, USB_RECIP_* and direction constants, and request
    ''' is one of the USB_REQ_* codes.
    ''' </summary>
    Public Declare Function UsbControlMsg Lib "libusbvb0.dll" Alias "vb_usb_control_msg" (ByVal dev As Long, ByVal requesttype As Long, ByVal request As Long, ByVal value As Long, ByVal index As Long, ByRef buf As Object, ByVal size As Long, ByVal timeout As Long) As Long
    Public Declare Function UsbSetConfiguration Lib "libusbvb0.dll" Alias "vb_usb_set_configuration" (ByVal dev As Long, ByVal configuration As Long) As Long
    Public Declare Function UsbClaimInterface Lib "libusbvb0.dll" Alias "vb_usb_claim_interface" (ByVal dev As Long, ByVal interface1 As Long) As Long
    Public Declare Function UsbReleaseInterface Lib "libusbvb0.dll" Alias "vb_usb_release_interface" (ByVal dev As Long, ByVal interface1 As Long) As Long
    Public Declare Function UsbSetAltinterface Lib "libusbvb0.dll" Alias "vb_usb_set_altinterface" (ByVal dev As Long, ByVal alternate As Long) As Long
    Public Declare Function UsbResetEp Lib "libusbvb0.dll" Alias "vb_usb_resetep" (ByVal dev As Long, ByVal ep As Long) As Long
    Public Declare Function UsbClearHalt Lib "libusbvb0.dll" Alias "vb_usb_clear_halt" (ByVal dev As Long, ByVal ep As Long) As Long
    Public Declare Function UsbReset Lib "libusbvb0.dll" Alias "vb_usb_reset" (ByVal dev As Long) As Long

    ''' <summary>
    ''' ANSI (A-suffixed) kernel32 profile functions. They are Private, and only GetIniSetting and
    ''' SetIniSettings call them.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
#End Region

    ''' <summary>
    ''' Run-wide settings. FicheroEasyWeather is the input log for both readers, FicheroGenerado is
    ''' the output data file, FicheroModuloEnvio is the program EnviamentMeteoclimatic launches, and
    ''' Estacion and Firma are written as *COD and *SIG.
    ''' </summary>
    Public Programa, EnvioSM, FicheroEasyWeather, Intervalo, Estacion, Firma, FicheroGenerado, FicheroModuloEnvio As String
    Public sumasegons As Integer
    ''' <summary>
    ''' tipolog = "D" turns on the extra success and child-output log lines. PromedioCumulus = "S"
    ''' makes LecturaCumulus take the direction from field 51 instead of field 11.
    ''' </summary>
    Public tipolog, PromedioCumulus As String
    ''' <summary>
    ''' Extremes are kept as text with the source's dot decimals, exactly as read. An empty string
    ''' means no reading yet in the period, so the next reading becomes the extreme. DiaActual,
    ''' MesActual and AñoActual hold the dd, MM and yyyy of the period the values belong to, and
    ''' LluviaTotal is the last rain counter seen by ProcesarAcumulados.
    ''' </summary>
    Public DiaActual, MesActual, AñoActual, DiaTempMax, DiaTempMin, DiaHumMax, DiaHumMin, DiaPresMax, DiaPresMin, DiaLluvia, DiaRacha, DiaViento, LluviaTotal As String
    ''' <summary>
    ''' Month and year counterparts of the day values, reset by LimpiaAcumuladosMes and
    ''' LimpiaAcumuladosAño.
    ''' </summary>
    Public MesTempMax, MesTempMin, MesHumMax, MesHumMin, MesPresMax, MesPresMin, MesLluvia, MesRacha As String
    Public AñoTempMax, AñoTempMin, AñoHumMax, AñoHumMin, AñoPresMax, AñoPresMin, AñoLluvia, AñoRacha As String
    ''' <summary>
    ''' Appends one timestamped line to Principal.LOG and colours only the message part. With an
    ''' empty log, the 19-character timestamp puts punterobase at 19, and " - hi" plus vbLf selects
    ''' (19, 6).
    ''' </summary>
    Sub missatge(ByVal txt As String, ByVal color As Color)
        Dim punterobase As Long

        Principal.LOG.AppendText(Format(My.Computer.Clock.LocalTime, "dd/MM/yyyy HH:mm:ss"))
        ' Taken after the timestamp and before the message is appended, so the timestamp keeps the
        ' control's default colour.
        punterobase = Principal.LOG.TextLength()
        Principal.LOG.AppendText(" - " & txt & vbLf)
        ' The selection runs from just after the timestamp to the end, trailing vbLf included.
        Principal.LOG.Select(punterobase, Principal.LOG.TextLength - punterobase)
        Principal.LOG.SelectionColor = color
        ' Collapsing the selection and parking the caret at the end means the next AppendText
        ' starts from an empty selection, not from the coloured one.
        Principal.LOG.SelectionLength = 0
        Principal.LOG.SelectionStart = Principal.LOG.TextLength

    End Sub
    ''' <summary>
    ''' Reads one key through a fixed buffer and passes NOT_FOUND to the API as the default for a
    ''' missing key. Failures are re-raised with the procedure name in front of the description.
    ''' </summary>
    Function GetIniSetting(ByVal strKey As String, ByVal fitxer As String, Optional ByVal strSection As String = "settings") As String
        ' Get the INI value from the file fitxer.
        ' strSection is optional, the default is Settings.
        Dim strReturn As String
        ' Build up a buffer
        On Error GoTo GetIniSetting_Error
        ' The 1024-character buffer matches the nSize argument passed on the next line, which caps
        ' how much the API copies.
        strReturn = Space$(1024)
        GetPrivateProfileString(strSection, strKey, "NOT_FOUND", strReturn, 1024, fitxer)
        ' Remove 0s needed for C
        Do While InStrRev(strReturn, " ") = Len(strReturn)
            strReturn = Mid$(strReturn, 1, Len(strReturn) - 1)
        Loop
        ' Remove last space
        strReturn = Mid$(strReturn, 1, Len(strReturn) - 1)
        GetIniSetting = strReturn

' This label is reached both by falling through on success and by the On Error jump. Err.Number is
' 0 on the success path, so only a real error is raised again.
GetIniSetting_Error:
        If Err.Number Then
            Err.Raise(Err.Number, , "Error form Fucntions.GetIniSettings " & Err.Description)
        End If
    End Function
    ''' <summary>
    ''' Writes one key. An empty strValue stores the key with an empty value, which is how the
    ''' LimpiaAcumulados routines blank an extreme.
    ''' </summary>
    Sub SetIniSettings(ByVal strKey As String, ByVal strValue As String, ByVal fitxer As String, Optional ByVal strSection As String = "settings")
        ' Set the INI value in the file fitxer.
        ' strSection is optional, the default is Settings.
        On Error GoTo SetIniSetting_Error

        WritePrivateProfileString(strSection, strKey, strValue, fitxer)
' Same fall-through handler pattern as GetIniSetting: Err.Number is non-zero only when the write
' raised an error.
SetIniSetting_Error:

        If Err.Number Then
            Err.Raise(Err.Number, , "Error form Functions.SetIniSettings " & Err.Description)
        End If

    End Sub
    ''' <summary>
    ''' Handles the newest record of the comma-delimited log at FicheroEasyWeather in a fixed order:
    ''' accumulators first, then the '---' check, then the output file. Field positions used: 3
    ''' timestamp, 7 humidity, 8 temperature, 12 pressure, 13 wind, 15 gust (also *WRUN), 18
    ''' direction, 20 rain counter.
    ''' </summary>
    Sub Lectura()
        ' camps(30) has 31 slots, but only indexes 0 to 29 are filled and checked.
        Dim camps(30) As String
        Dim longitud As Long
        Dim sw As System.IO.StreamWriter
        Dim datos_incorrectos As Boolean
        Dim fitch As String
        Dim i As Integer

        Try

            datos_incorrectos = False
            ' Configuracion.ini is only tested for existence here. If it is missing, the run ends
            ' before the log is opened and nothing else happens.
            fitch = Application.StartupPath & "\Configuracion.ini"
            If My.Computer.FileSystem.FileExists(fitch) = False Then
                missatge("Fichero: " & fitch & " no encontrado!", Color.Red)
                Exit Sub
            End If

            longitud = FileLen(FicheroEasyWeather)

            ' File number 1 is fixed, and LecturaCumulus uses the same number, so the two must not
            ' hold it open at the same time.
            FileOpen(1, FicheroEasyWeather, OpenMode.Input)
            ' The log must be at least 312 bytes long. For a length of 312, 312 − 310 = 2 > 1, and
            ' the seek lands on byte 2.
            If longitud - 310 > 1 Then
                ' Seek positions are 1-based, so position longitud - 310 leaves the last 311 bytes
                ' to read.
                Seek(1, longitud - 310)
                ' Input reads successive fields split on commas and line ends from the seek
                ' position. If the tail holds fewer than 30 fields, the read runs past end of file
                ' and ends in the first Catch.
                For i = 0 To 29
                    Input(1, camps(i))
                Next
                ' The log is closed before any INI writes start.
                FileClose(1)

                ' Accumulators run before the '---' check, so a record rejected below still feeds
                ' the extremes. ProcesarAcumulados skips '---' fields on its own.
                ProcesarAcumulados(camps)
                For i = 0 To 29
                    ' Blanking a '---' field flags the record as incomplete, and no output file is
                    ' written for it.
                    If camps(i) = "---" Then
                        camps(i) = ""
                        datos_incorrectos = True
                    End If
                Next
                If datos_incorrectos Then
                    missatge("Datos Incorrectos de Easyweather '---' '---' !", Color.Red)
                Else
                    ' StreamWriter opened on a path replaces the file, so FicheroGenerado holds
                    ' only the latest record after each run.
                    sw = New System.IO.StreamWriter(FicheroGenerado)

                    sw.WriteLine("*VER=DATA2")
                    sw.WriteLine("*COD=" & Estacion)
                    sw.WriteLine("*SIG=" & Firma)
                    ' CDate parses field 3 with the current culture, and the output is normalised
                    ' to dd/MM/yyyy HH:mm whatever the input layout.
                    sw.WriteLine("*UPD=" & Format(CDate(camps(3)), "dd/MM/yyyy HH:mm"))
                    sw.WriteLine("*TMP=" & camps(8))
                    ' The text becomes a number before the multiply. For example, "4.2" becomes
                    ' "4,2", times 3.6 gives 15.12, Format "0.0" gives "15,1", and ComaaPunto
                    ' returns "15.1" for the file.
                    sw.WriteLine("*WND=" & ComaaPunto(Format(PuntoaComa(camps(13)) * 3.6, "0.0")))
                    sw.WriteLine("*AZI=" & camps(18))
                    sw.WriteLine("*BAR=" & camps(12))
                    sw.WriteLine("*HUM=" & camps(7))
                    ' *SUN and *UVI go out with no value, so every record carries the same keys in
                    ' the same order.
                    sw.WriteLine("*SUN=")
                    sw.WriteLine("*UVI=")
                    sw.WriteLine("*DHTM=" & DiaTempMax)
                    sw.WriteLine("*DLTM=" & DiaTempMin)
                    sw.WriteLine("*DHHM=" & DiaHumMax)
                    sw.WriteLine("*DLHM=" & DiaHumMin)
                    sw.WriteLine("*DHBR=" & DiaPresMax)
                    sw.WriteLine("*DLBR=" & DiaPresMin)
                    ' The daily gust is scaled by the same 3.6 factor and formatted like *WND. The
                    ' month and year gusts follow the same path below.
                    sw.WriteLine("*DGST=" & ComaaPunto(Format(PuntoaComa(DiaRacha) * 3.6, "0.0")))
                    sw.WriteLine("*DSUN=")
                    sw.WriteLine("*DHUV=")
                    sw.WriteLine("*DPCP=" & DiaLluvia)
                    ' *WRUN comes from field 15, the same field that drives the gust extremes,
                    ' scaled like *WND.
                    sw.WriteLine("*WRUN=" & ComaaPunto(Format(PuntoaComa(camps(15)) * 3.6, "0.0")))
                    sw.WriteLine("*MHTM=" & MesTempMax)
                    sw.WriteLine("*MLTM=" & MesTempMin)
                    sw.WriteLine("*MHHM=" & MesHumMax)
                    sw.WriteLine("*MLHM=" & MesHumMin)
                    sw.WriteLine("*MHBR=" & MesPresMax)
                    sw.WriteLine("*MLBR=" & MesPresMin)
                    sw.WriteLine("*MGST=" & ComaaPunto(Format(PuntoaComa(MesRacha) * 3.6, "0.0")))
                    sw.WriteLine("*MSUN=")
                    sw.WriteLine("*MHUV=")
                    sw.WriteLine("*MPCP=" & MesLluvia)

                    sw.WriteLine("*YHTM=" & AñoTempMax)
                    sw.WriteLine("*YLTM=" & AñoTempMin)
                    sw.WriteLine("*YHHM=" & AñoHumMax)
                    sw.WriteLine("*YLHM=" & AñoHumMin)
                    sw.WriteLine("*YHBR=" & AñoPresMax)
                    sw.WriteLine("*YLBR=" & AñoPresMin)
                    sw.WriteLine("*YGST=" & ComaaPunto(Format(PuntoaComa(AñoRacha) * 3.6, "0.0")))
                    sw.WriteLine("*YSUN=")
                    sw.WriteLine("*YHUV=")
                    sw.WriteLine("*YPCP=" & AñoLluvia)

                    ' *EOT* closes the record after the fixed list of keys.
                    sw.WriteLine("*EOT*")

                    sw.Close()

                    If tipolog = "D" Then
                        missatge("Generacion OK Fecha datos: " & Format(CDate(camps(3)), "dd/MM/yyyy HH:mm"), Color.Green)
                    End If
                    ' Format with an empty pattern renders the date in general format. This
                    ' summary line is logged on every successful run, whatever tipolog is.
                    missatge(Format(CDate(camps(3)), "") & " T:" & camps(8) & " H: " & camps(7) & " P:" & camps(12), Color.Green)
                End If
            Else
                ' Reached when the log is 311 bytes or shorter. File 1 is closed here because only
                ' the long-file branch closed it earlier.
                missatge("Error:" & Err.Number & " " & FicheroEasyWeather & " Con solo un registro!", Color.Red)
                FileClose(1)
            End If

        Catch ex As Exception When Err.Number = 75 Or TypeOf ex Is System.IO.EndOfStreamException
            ' Only error 75 (path/file access), a log tail with fewer than 30 fields (input past
            ' end of file) and 53 (file not found) are handled here. Any other exception propagates
            ' to the caller. File 1 is closed, as a failed read leaves it open.
            missatge("Error:" & Err.Number & " " & Err.Description, Color.Red)
            FileClose(1)
            ' Timer1 is re-enabled only on these error paths.
            Principal.Timer1.Enabled = True
            Exit Sub
        Catch ex As Exception When Err.Number = 53
            missatge("Error:" & Err.Number & " " & FicheroEasyWeather & " No Entontrado!", Color.Red)
            Principal.Timer1.Enabled = True
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same pipeline for a log whose record is one space-separated line at the start of
    ''' FicheroEasyWeather. Values go out without the 3.6 scaling, and the gust and optional
    ''' direction come from positions 32 and 51, beyond the 30 checked for '---'.
    ''' </summary>
    Sub LecturaCumulus()
        ' camps is replaced by the array Split returns, so the declared size has no effect. The
        ' field count is the number of spaces plus one.
        Dim camps(70) As String
        Dim longitud As Long
        Dim sw As System.IO.StreamWriter
        Dim linea As String
        Dim datos_incorrectos As Boolean
        Dim fitch As String
        Dim i As Integer

        Try

            datos_incorrectos = False
            fitch = Application.StartupPath & "\Configuracion.ini"
            If My.Computer.FileSystem.FileExists(fitch) = False Then
                missatge("Fichero: " & fitch & " no encontrado!", Color.Red)
                Exit Sub
            End If

            longitud = FileLen(FicheroEasyWeather)

            FileOpen(1, FicheroEasyWeather, OpenMode.Input)
            ' Files of 100 bytes or less are reported as holding no usable record.
            If longitud > 100 Then
                Seek(1, 1)
                linea = ""
                ' Input stops at the first comma or line end, so linea holds the whole first line
                ' only when that line has no commas.
                Input(1, linea)
                ' Splits on a single space, so two consecutive spaces yield an empty field and
                ' shift every later position by one.
                camps = Split(linea, " ")
                FileClose(1)

                ProcesarAcumuladosCumulus(camps)
                ' Only fields 0 to 29 are tested. Fields 32 and 51, which this routine reads, are
                ' used as they are.
                For i = 0 To 29
                    If camps(i) = "---" Then
                        camps(i) = ""
                        datos_incorrectos = True
                    End If
                Next
                If datos_incorrectos Then
                    missatge("Datos Incorrectos de Cumulus '---' '---' !", Color.Red)
                Else
                    sw = New System.IO.StreamWriter(FicheroGenerado)

                    sw.WriteLine("*VER=DATA2")
                    sw.WriteLine("*COD=" & Estacion)
                    sw.WriteLine("*SIG=" & Firma)
                    ' Date and time are separate fields 0 and 1, joined with a space before CDate
                    ' parses them with the current culture.
                    sw.WriteLine("*UPD=" & Format(CDate(camps(0) & " " & camps(1)), "dd/MM/yyyy HH:mm"))
                    sw.WriteLine("*TMP=" & camps(2))
                    ' *WND, *WRUN and every gust value are written exactly as read, with no unit
                    ' conversion or reformatting.
                    sw.WriteLine("*WND=" & camps(5))
                    ' Field 51 is used only when PromedioCumulus is "S". The log lines below make
                    ' the same choice for the D: value.
                    If PromedioCumulus = "S" Then
                        sw.WriteLine("*AZI=" & camps(51))
                    Else
                        sw.WriteLine("*AZI=" & camps(11))
                    End If
                    sw.WriteLine("*BAR=" & camps(10))
                    sw.WriteLine("*HUM=" & camps(3))
                    sw.WriteLine("*SUN=")
                    sw.WriteLine("*UVI=")
                    sw.WriteLine("*DHTM=" & DiaTempMax)
                    sw.WriteLine("*DLTM=" & DiaTempMin)
                    sw.WriteLine("*DHHM=" & DiaHumMax)
                    sw.WriteLine("*DLHM=" & DiaHumMin)
                    sw.WriteLine("*DHBR=" & DiaPresMax)
                    sw.WriteLine("*DLBR=" & DiaPresMin)
                    sw.WriteLine("*DGST=" & DiaRacha)
                    sw.WriteLine("*DSUN=")
                    sw.WriteLine("*DHUV=")
                    sw.WriteLine("*DPCP=" & DiaLluvia)
                    ' *WRUN comes from field 17 here, against field 15 in Lectura.
                    sw.WriteLine("*WRUN=" & camps(17))
                    sw.WriteLine("*MHTM=" & MesTempMax)
                    sw.WriteLine("*MLTM=" & MesTempMin)
                    sw.WriteLine("*MHHM=" & MesHumMax)
                    sw.WriteLine("*MLHM=" & MesHumMin)
                    sw.WriteLine("*MHBR=" & MesPresMax)
                    sw.WriteLine("*MLBR=" & MesPresMin)
                    sw.WriteLine("*MGST=" & MesRacha)
                    sw.WriteLine("*MSUN=")
                    sw.WriteLine("*MHUV=")
                    sw.WriteLine("*MPCP=" & MesLluvia)

                    sw.WriteLine("*YHTM=" & AñoTempMax)
                    sw.WriteLine("*YLTM=" & AñoTempMin)
                    sw.WriteLine("*YHHM=" & AñoHumMax)
                    sw.WriteLine("*YLHM=" & AñoHumMin)
                    sw.WriteLine("*YHBR=" & AñoPresMax)
                    sw.WriteLine("*YLBR=" & AñoPresMin)
                    sw.WriteLine("*YGST=" & AñoRacha)
                    sw.WriteLine("*YSUN=")
                    sw.WriteLine("*YHUV=")
                    sw.WriteLine("*YPCP=" & AñoLluvia)

                    sw.WriteLine("*EOT*")

                    sw.Close()

                    If tipolog = "D" Then
                        missatge("Generacion OK Fecha datos: " & Format(CDate(camps(0) & " " & camps(1)), "dd/MM/yyyy HH:mm"), Color.Green)
                    End If
                    If PromedioCumulus = "S" Then
                        ' The log line shows only the date part from field 0, plus temperature,
                        ' humidity, pressure, wind and the chosen direction field.
                        missatge(Format(CDate(camps(0)), "") & " T:" & camps(2) & " H: " & camps(3) & " P:" & camps(10) & " V:" & camps(5) & " D:" & camps(51), Color.Green)
                    Else
                        missatge(Format(CDate(camps(0)), "") & " T:" & camps(2) & " H: " & camps(3) & " P:" & camps(10) & " V:" & camps(5) & " D:" & camps(11), Color.Green)
                    End If
                End If
            Else
                missatge("Error:" & Err.Number & " " & FicheroEasyWeather & " Con solo un registro!", Color.Red)
                FileClose(1)
            End If

        Catch ex As Exception When Err.Number = 75
            missatge("Error:" & Err.Number & " " & Err.Description, Color.Red)
            Principal.Timer1.Enabled = True
            Exit Sub
        Catch ex As Exception When Err.Number = 53
            missatge("Error:" & Err.Number & " " & FicheroEasyWeather & " No Entontrado!", Color.Red)
            Principal.Timer1.Enabled = True
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new day. It stores the new dd in DiaActual, blanks the seven day extremes in the
    ''' INI and clears them in memory. DiaViento and DiaRacha are cleared only in memory; their INI
    ''' keys DiaViento and DiaRachaViento keep their values.
    ''' </summary>
    Sub LimpiaAcumuladosDia(ByVal dia As String)
        Dim fitxer As String
        fitxer = Application.StartupPath & "\Configuracion.ini"
        Call SetIniSettings("DiaActual", dia, fitxer, "Acumulados")
        Call SetIniSettings("DiaTempMax", "", fitxer, "Acumulados")
        Call SetIniSettings("DiaTempMin", "", fitxer, "Acumulados")
        Call SetIniSettings("DiaHumMax", "", fitxer, "Acumulados")
        Call SetIniSettings("DiaHumMin", "", fitxer, "Acumulados")
        Call SetIniSettings("DiaPresMax", "", fitxer, "Acumulados")
        Call SetIniSettings("DiaPresMin", "", fitxer, "Acumulados")
        Call SetIniSettings("DiaLluvia", "", fitxer, "Acumulados")

        DiaActual = dia
        DiaTempMax = ""
        DiaTempMin = ""
        DiaHumMax = ""
        DiaHumMin = ""
        DiaPresMax = ""
        DiaPresMin = ""
        DiaLluvia = ""
        DiaViento = ""
        DiaRacha = ""
    End Sub
    ''' <summary>
    ''' Month counterpart of LimpiaAcumuladosDia. It stores the new MM and blanks the month
    ''' extremes, and MesRacha is cleared only in memory.
    ''' </summary>
    Sub LimpiaAcumuladosMes(ByVal mes As String)
        Dim fitxer As String
        fitxer = Application.StartupPath & "\Configuracion.ini"
        Call SetIniSettings("MesActual", mes, fitxer, "Acumulados")
        Call SetIniSettings("MesTempMax", "", fitxer, "Acumulados")
        Call SetIniSettings("MesTempMin", "", fitxer, "Acumulados")
        Call SetIniSettings("MesHumMax", "", fitxer, "Acumulados")
        Call SetIniSettings("MesHumMin", "", fitxer, "Acumulados")
        Call SetIniSettings("MesPresMax", "", fitxer, "Acumulados")
        Call SetIniSettings("MesPresMin", "", fitxer, "Acumulados")
        Call SetIniSettings("MesLluvia", "", fitxer, "Acumulados")

        MesActual = mes
        MesTempMax = ""
        MesTempMin = ""
        MesHumMax = ""
        MesHumMin = ""
        MesPresMax = ""
        MesPresMin = ""
        MesLluvia = ""
        MesRacha = ""
    End Sub
    ''' <summary>
    ''' Year counterpart. It stores the new yyyy and blanks the year extremes, and AñoRacha is
    ''' cleared only in memory.
    ''' </summary>
    Sub LimpiaAcumuladosAño(ByVal año As String)
        Dim fitxer As String
        fitxer = Application.StartupPath & "\Configuracion.ini"
        Call SetIniSettings("AñoActual", año, fitxer, "Acumulados")
        Call SetIniSettings("AñoTempMax", "", fitxer, "Acumulados")
        Call SetIniSettings("AñoTempMin", "", fitxer, "Acumulados")
        Call SetIniSettings("AñoHumMax", "", fitxer, "Acumulados")
        Call SetIniSettings("AñoHumMin", "", fitxer, "Acumulados")
        Call SetIniSettings("AñoPresMax", "", fitxer, "Acumulados")
        Call SetIniSettings("AñoPresMin", "", fitxer, "Acumulados")
        Call SetIniSettings("AñoLluvia", "", fitxer, "Acumulados")

        AñoActual = año
        AñoTempMax = ""
        AñoTempMin = ""
        AñoHumMax = ""
        AñoHumMin = ""
        AñoPresMax = ""
        AñoPresMin = ""
        AñoLluvia = ""
        AñoRacha = ""
    End Sub
    ''' <summary>
    ''' Folds one Lectura record into the day, month and year extremes and rain sums. Every change
    ''' goes both to the global string and to the Acumulados section of Configuracion.ini.
    ''' </summary>
    Sub ProcesarAcumulados(ByVal strlectura() As String)
        Dim lectura, lecturahum, lecturapres As Double
        Dim fitxer As String
        fitxer = Application.StartupPath & "\Configuracion.ini"

        ' Periods are checked from year down to day. Each compares only its own formatted part of
        ' the date with the stored string, and a mismatch clears that period before the reading is
        ' applied.
        If AñoActual <> Format(CDate(strlectura(3)), "yyyy") Then
            Call LimpiaAcumuladosAño(Format(CDate(strlectura(3)), "yyyy"))
        End If
        If MesActual <> Format(CDate(strlectura(3)), "MM") Then
            Call LimpiaAcumuladosMes(Format(CDate(strlectura(3)), "MM"))
        End If
        If DiaActual <> Format(CDate(strlectura(3)), "dd") Then
            Call LimpiaAcumuladosDia(Format(CDate(strlectura(3)), "dd"))
        End If

        ' A field of '---' is skipped for temperature, humidity, pressure, rain, wind and gust.
        If strlectura(8) <> "---" Then
            'Temperaturas Dia

            lectura = CDbl(PuntoaComa(strlectura(8)))
            ' This pattern repeats for every maximum and minimum. An empty stored value takes the
            ' reading; otherwise the stored value is replaced only if strictly beaten. For
            ' example, with DiaTempMax "21.4" and reading "21.9", 21,4 < 21,9, so "21.9" is saved.
            ' An equal reading changes nothing.
            If DiaTempMax = "" Then
                DiaTempMax = strlectura(8)
                Call SetIniSettings("DiaTempMax", strlectura(8), fitxer, "Acumulados")
            Else
                ' Stored strings keep the source's dot, so each comparison first converts with
                ' PuntoaComa. CDbl then parses the text under the current culture.
                If CDbl(PuntoaComa(DiaTempMax)) < lectura Then
                    DiaTempMax = strlectura(8)
                    Call SetIniSettings("DiaTempMax", strlectura(8), fitxer, "Acumulados")
                End If
            End If

            If DiaTempMin = "" Then
                DiaTempMin = strlectura(8)
                Call SetIniSettings("DiaTempMin", strlectura(8), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaTempMin)) > lectura Then
                    DiaTempMin = strlectura(8)
                    Call SetIniSettings("DiaTempMin", strlectura(8), fitxer, "Acumulados")
                End If
            End If
            'Temperaturas Mes
            If MesTempMax = "" Then
                MesTempMax = strlectura(8)
                Call SetIniSettings("MesTempMax", strlectura(8), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesTempMax)) < lectura Then
                    MesTempMax = strlectura(8)
                    Call SetIniSettings("MesTempMax", strlectura(8), fitxer, "Acumulados")
                End If
            End If

            If MesTempMin = "" Then
                MesTempMin = strlectura(8)
                Call SetIniSettings("MesTempMin", strlectura(8), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesTempMin)) > lectura Then
                    MesTempMin = strlectura(8)
                    Call SetIniSettings("MesTempMin", strlectura(8), fitxer, "Acumulados")
                End If
            End If
            'Temperaturas Año
            If AñoTempMax = "" Then
                AñoTempMax = strlectura(8)
                Call SetIniSettings("AñoTempMax", strlectura(8), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoTempMax)) < lectura Then
                    AñoTempMax = strlectura(8)
                    Call SetIniSettings("AñoTempMax", strlectura(8), fitxer, "Acumulados")
                End If
            End If

            If AñoTempMin = "" Then
                AñoTempMin = strlectura(8)
                Call SetIniSettings("AñoTempMin", strlectura(8), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoTempMin)) > lectura Then
                    AñoTempMin = strlectura(8)
                    Call SetIniSettings("AñoTempMin", strlectura(8), fitxer, "Acumulados")
                End If
            End If
        End If

        ' Humidity in field 7 feeds the same six extremes by the same rules as temperature.
        If strlectura(7) <> "---" Then
            'Humedad Dia
            lecturahum = CDbl(PuntoaComa(strlectura(7)))

            If DiaHumMax = "" Then
                DiaHumMax = strlectura(7)
                Call SetIniSettings("DiaHumMax", strlectura(7), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaHumMax)) < lecturahum Then
                    DiaHumMax = strlectura(7)
                    Call SetIniSettings("DiaHumMax", strlectura(7), fitxer, "Acumulados")
                End If
            End If

            If DiaHumMin = "" Then
                DiaHumMin = strlectura(7)
                Call SetIniSettings("DiaHumMin", strlectura(7), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaHumMin)) > lecturahum Then
                    DiaHumMin = strlectura(7)
                    Call SetIniSettings("DiaHumMin", strlectura(7), fitxer, "Acumulados")
                End If
            End If
            'Humedad Mes
            If MesHumMax = "" Then
                MesHumMax = strlectura(7)
                Call SetIniSettings("MesHumMax", strlectura(7), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesHumMax)) < lecturahum Then
                    MesHumMax = strlectura(7)
                    Call SetIniSettings("MesHumMax", strlectura(7), fitxer, "Acumulados")
                End If
            End If

            If MesHumMin = "" Then
                MesHumMin = strlectura(7)
                Call SetIniSettings("MesHumMin", strlectura(7), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesHumMin)) > lecturahum Then
                    MesHumMin = strlectura(7)
                    Call SetIniSettings("MesHumMin", strlectura(7), fitxer, "Acumulados")
                End If
            End If
            'Humedad Año
            If AñoHumMax = "" Then
                AñoHumMax = strlectura(7)
                Call SetIniSettings("AñoHumMax", strlectura(7), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoHumMax)) < lecturahum Then
                    AñoHumMax = strlectura(7)
                    Call SetIniSettings("AñoHumMax", strlectura(7), fitxer, "Acumulados")
                End If
            End If

            If AñoHumMin = "" Then
                AñoHumMin = strlectura(7)
                Call SetIniSettings("AñoHumMin", strlectura(7), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoHumMin)) > lecturahum Then
                    AñoHumMin = strlectura(7)
                    Call SetIniSettings("AñoHumMin", strlectura(7), fitxer, "Acumulados")
                End If
            End If
        End If


        ' Pressure in field 12 feeds the same six extremes by the same rules.
        If strlectura(12) <> "---" Then
            'Presion Dia
            lecturapres = CDbl(PuntoaComa(strlectura(12)))
            If DiaPresMax = "" Then
                DiaPresMax = strlectura(12)
                Call SetIniSettings("DiaPresMax", strlectura(12), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaPresMax)) < lecturapres Then
                    DiaPresMax = strlectura(12)
                    Call SetIniSettings("DiaPresMax", strlectura(12), fitxer, "Acumulados")
                End If
            End If
            If DiaPresMin = "" Then
                DiaPresMin = strlectura(12)
                Call SetIniSettings("DiaPresMin", strlectura(12), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaPresMin)) > lecturapres Then
                    DiaPresMin = strlectura(12)
                    Call SetIniSettings("DiaPresMin", strlectura(12), fitxer, "Acumulados")
                End If
            End If
            'Presion Mes
            If MesPresMax = "" Then
                MesPresMax = strlectura(12)
                Call SetIniSettings("MesPresMax", strlectura(12), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesPresMax)) < lecturapres Then
                    MesPresMax = strlectura(12)
                    Call SetIniSettings("MesPresMax", strlectura(12), fitxer, "Acumulados")
                End If
            End If
            If MesPresMin = "" Then
                MesPresMin = strlectura(12)
                Call SetIniSettings("MesPresMin", strlectura(12), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesPresMin)) > lecturapres Then
                    MesPresMin = strlectura(12)
                    Call SetIniSettings("MesPresMin", strlectura(12), fitxer, "Acumulados")
                End If
            End If
            'Presion Año
            If AñoPresMax = "" Then
                AñoPresMax = strlectura(12)
                Call SetIniSettings("AñoPresMax", strlectura(12), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoPresMax)) < lecturapres Then
                    AñoPresMax = strlectura(12)
                    Call SetIniSettings("AñoPresMax", strlectura(12), fitxer, "Acumulados")
                End If
            End If
            If AñoPresMin = "" Then
                AñoPresMin = strlectura(12)
                Call SetIniSettings("AñoPresMin", strlectura(12), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoPresMin)) > lecturapres Then
                    AñoPresMin = strlectura(12)
                    Call SetIniSettings("AñoPresMin", strlectura(12), fitxer, "Acumulados")
                End If
            End If
        End If
        'Acumulados lluvia
        If strlectura(20) <> "---" Then
            ' Field 20 is a running rain counter. On first sight it only becomes the baseline: the
            ' comparison below then sees equal values and adds nothing.
            If LluviaTotal = "" Then
                Call SetIniSettings("LluviaTotal", strlectura(20), fitxer, "Acumulados")
                LluviaTotal = strlectura(20)
            End If

            ' An increase is added to all three periods. With LluviaTotal "10.2" and a reading of
            ' "10.5", the delta is 0.3: an empty DiaLluvia becomes "0.3", and "1.2" becomes "1.5".
            If CDbl(PuntoaComa(LluviaTotal)) < CDbl(PuntoaComa(strlectura(20))) Then
                'Acumula lluvia del dia
                If DiaLluvia = "" Then
                    DiaLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(20))) - CDbl(PuntoaComa(LluviaTotal)), "0.0"))
                    Call SetIniSettings("DiaLluvia", DiaLluvia, fitxer, "Acumulados")
                Else
                    DiaLluvia = ComaaPunto(Format(CDbl(PuntoaComa(DiaLluvia)) + CDbl(PuntoaComa(strlectura(20))) - CDbl(PuntoaComa(LluviaTotal)), "0.0"))
                    Call SetIniSettings("DiaLluvia", DiaLluvia, fitxer, "Acumulados")
                End If
                'Acumula lluvia del mes
                If MesLluvia = "" Then
                    MesLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(20))) - CDbl(PuntoaComa(LluviaTotal)), "0.0"))
                    Call SetIniSettings("MesLluvia", MesLluvia, fitxer, "Acumulados")
                Else
                    MesLluvia = ComaaPunto(Format(CDbl(PuntoaComa(MesLluvia)) + CDbl(PuntoaComa(strlectura(20))) - CDbl(PuntoaComa(LluviaTotal)), "0.0"))
                    Call SetIniSettings("MesLluvia", MesLluvia, fitxer, "Acumulados")
                End If
                'Acumula lluvia del año
                If AñoLluvia = "" Then
                    AñoLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(20))) - CDbl(PuntoaComa(LluviaTotal)), "0.0"))
                    Call SetIniSettings("AñoLluvia", AñoLluvia, fitxer, "Acumulados")
                Else
                    AñoLluvia = ComaaPunto(Format(CDbl(PuntoaComa(AñoLluvia)) + CDbl(PuntoaComa(strlectura(20))) - CDbl(PuntoaComa(LluviaTotal)), "0.0"))
                    Call SetIniSettings("AñoLluvia", AñoLluvia, fitxer, "Acumulados")
                End If
                ' The baseline moves only after the day, month and year sums have taken the same
                ' delta.
                LluviaTotal = strlectura(20)
                Call SetIniSettings("LluviaTotal", strlectura(20), fitxer, "Acumulados")
            ElseIf CDbl(PuntoaComa(LluviaTotal)) > CDbl(PuntoaComa(strlectura(20))) Then
                'Reinicio pluviometro
                LluviaTotal = strlectura(20)
                ' A lower counter value moves the baseline down without adding rain, so the next
                ' rise is measured from the new value. For example, 52.0 then 0.2 gives a baseline
                ' of 0.2.
                Call SetIniSettings("LluviaTotal", strlectura(20), fitxer, "Acumulados")
            End If
        End If

        '------------------------------------------------Viento medio------------------------------------------------------------
        If strlectura(13) <> "---" Then
            ' Wind keeps only a day maximum. When DiaViento was empty, it is set here, and the
            ' comparison that follows sees equal values and does nothing.
            If DiaViento = "" Then
                DiaViento = strlectura(13)
                Call SetIniSettings("DiaViento", strlectura(13), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(DiaViento)) < CDbl(PuntoaComa(strlectura(13))) Then
                DiaViento = strlectura(13)
                Call SetIniSettings("DiaViento", strlectura(13), fitxer, "Acumulados")
            End If
        End If
        '------------------------------------------------Viento Racha------------------------------------------------------------
        If strlectura(15) <> "---" Then
            ' Gust maxima for day, month and year follow the same set-then-compare pattern, stored
            ' under INI keys ending in RachaViento.
            If DiaRacha = "" Then
                DiaRacha = strlectura(15)
                Call SetIniSettings("DiaRachaViento", strlectura(15), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(DiaRacha)) < CDbl(PuntoaComa(strlectura(15))) Then
                DiaRacha = strlectura(15)
                Call SetIniSettings("DiaRachaViento", strlectura(15), fitxer, "Acumulados")
            End If
            If MesRacha = "" Then
                MesRacha = strlectura(15)
                Call SetIniSettings("MesRachaViento", strlectura(15), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(MesRacha)) < CDbl(PuntoaComa(strlectura(15))) Then
                MesRacha = strlectura(15)
                Call SetIniSettings("MesRachaViento", strlectura(15), fitxer, "Acumulados")
            End If
            If AñoRacha = "" Then
                AñoRacha = strlectura(15)
                Call SetIniSettings("AñoRachaViento", strlectura(15), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(AñoRacha)) < CDbl(PuntoaComa(strlectura(15))) Then
                AñoRacha = strlectura(15)
                Call SetIniSettings("AñoRachaViento", strlectura(15), fitxer, "Acumulados")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Variant of ProcesarAcumulados for the space-separated record. The date comes from field 0
    ''' alone, and the rain fields are kept as the larger of the stored and reported values rather
    ''' than summed from a counter.
    ''' </summary>
    Sub ProcesarAcumuladosCumulus(ByVal strlectura() As String)
        Dim lectura, lecturahum, lecturapres As Double
        Dim fitxer As String
        fitxer = Application.StartupPath & "\Configuracion.ini"

        ' Same year, month, day order as ProcesarAcumulados, with field 0 parsed by CDate as a
        ' date only.
        If AñoActual <> Format(CDate(strlectura(0)), "yyyy") Then
            Call LimpiaAcumuladosAño(Format(CDate(strlectura(0)), "yyyy"))
        End If
        If MesActual <> Format(CDate(strlectura(0)), "MM") Then
            Call LimpiaAcumuladosMes(Format(CDate(strlectura(0)), "MM"))
        End If
        If DiaActual <> Format(CDate(strlectura(0)), "dd") Then
            Call LimpiaAcumuladosDia(Format(CDate(strlectura(0)), "dd"))
        End If

        ' Temperature in field 2 feeds all six extremes by the same strictly-beaten rule.
        If strlectura(2) <> "---" Then
            'Temperaturas Dia

            lectura = CDbl(PuntoaComa(strlectura(2)))
            If DiaTempMax = "" Then
                DiaTempMax = strlectura(2)
                Call SetIniSettings("DiaTempMax", strlectura(2), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaTempMax)) < lectura Then
                    DiaTempMax = strlectura(2)
                    Call SetIniSettings("DiaTempMax", strlectura(2), fitxer, "Acumulados")
                End If
            End If

            If DiaTempMin = "" Then
                DiaTempMin = strlectura(2)
                Call SetIniSettings("DiaTempMin", strlectura(2), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaTempMin)) > lectura Then
                    DiaTempMin = strlectura(2)
                    Call SetIniSettings("DiaTempMin", strlectura(2), fitxer, "Acumulados")
                End If
            End If
            'Temperaturas Mes
            If MesTempMax = "" Then
                MesTempMax = strlectura(2)
                Call SetIniSettings("MesTempMax", strlectura(2), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesTempMax)) < lectura Then
                    MesTempMax = strlectura(2)
                    Call SetIniSettings("MesTempMax", strlectura(2), fitxer, "Acumulados")
                End If
            End If

            If MesTempMin = "" Then
                MesTempMin = strlectura(2)
                Call SetIniSettings("MesTempMin", strlectura(2), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesTempMin)) > lectura Then
                    MesTempMin = strlectura(2)
                    Call SetIniSettings("MesTempMin", strlectura(2), fitxer, "Acumulados")
                End If
            End If
            'Temperaturas Año
            If AñoTempMax = "" Then
                AñoTempMax = strlectura(2)
                Call SetIniSettings("AñoTempMax", strlectura(2), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoTempMax)) < lectura Then
                    AñoTempMax = strlectura(2)
                    Call SetIniSettings("AñoTempMax", strlectura(2), fitxer, "Acumulados")
                End If
            End If

            If AñoTempMin = "" Then
                AñoTempMin = strlectura(2)
                Call SetIniSettings("AñoTempMin", strlectura(2), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoTempMin)) > lectura Then
                    AñoTempMin = strlectura(2)
                    Call SetIniSettings("AñoTempMin", strlectura(2), fitxer, "Acumulados")
                End If
            End If
        End If

        ' Humidity in field 3 follows the same rules.
        If strlectura(3) <> "---" Then
            'Humedad Dia
            lecturahum = CDbl(PuntoaComa(strlectura(3)))

            If DiaHumMax = "" Then
                DiaHumMax = strlectura(3)
                Call SetIniSettings("DiaHumMax", strlectura(3), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaHumMax)) < lecturahum Then
                    DiaHumMax = strlectura(3)
                    Call SetIniSettings("DiaHumMax", strlectura(3), fitxer, "Acumulados")
                End If
            End If

            If DiaHumMin = "" Then
                DiaHumMin = strlectura(3)
                Call SetIniSettings("DiaHumMin", strlectura(3), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaHumMin)) > lecturahum Then
                    DiaHumMin = strlectura(3)
                    Call SetIniSettings("DiaHumMin", strlectura(3), fitxer, "Acumulados")
                End If
            End If
            'Humedad Mes
            If MesHumMax = "" Then
                MesHumMax = strlectura(3)
                Call SetIniSettings("MesHumMax", strlectura(3), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesHumMax)) < lecturahum Then
                    MesHumMax = strlectura(3)
                    Call SetIniSettings("MesHumMax", strlectura(3), fitxer, "Acumulados")
                End If
            End If

            If MesHumMin = "" Then
                MesHumMin = strlectura(3)
                Call SetIniSettings("MesHumMin", strlectura(3), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesHumMin)) > lecturahum Then
                    MesHumMin = strlectura(3)
                    Call SetIniSettings("MesHumMin", strlectura(3), fitxer, "Acumulados")
                End If
            End If
            'Humedad Año
            If AñoHumMax = "" Then
                AñoHumMax = strlectura(3)
                Call SetIniSettings("AñoHumMax", strlectura(3), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoHumMax)) < lecturahum Then
                    AñoHumMax = strlectura(3)
                    Call SetIniSettings("AñoHumMax", strlectura(3), fitxer, "Acumulados")
                End If
            End If

            If AñoHumMin = "" Then
                AñoHumMin = strlectura(3)
                Call SetIniSettings("AñoHumMin", strlectura(3), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoHumMin)) > lecturahum Then
                    AñoHumMin = strlectura(3)
                    Call SetIniSettings("AñoHumMin", strlectura(3), fitxer, "Acumulados")
                End If
            End If
        End If


        ' Pressure in field 10 follows the same rules.
        If strlectura(10) <> "---" Then
            'Presion Dia
            lecturapres = CDbl(PuntoaComa(strlectura(10)))
            If DiaPresMax = "" Then
                DiaPresMax = strlectura(10)
                Call SetIniSettings("DiaPresMax", strlectura(10), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaPresMax)) < lecturapres Then
                    DiaPresMax = strlectura(10)
                    Call SetIniSettings("DiaPresMax", strlectura(10), fitxer, "Acumulados")
                End If
            End If
            If DiaPresMin = "" Then
                DiaPresMin = strlectura(10)
                Call SetIniSettings("DiaPresMin", strlectura(10), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(DiaPresMin)) > lecturapres Then
                    DiaPresMin = strlectura(10)
                    Call SetIniSettings("DiaPresMin", strlectura(10), fitxer, "Acumulados")
                End If
            End If
            'Presion Mes
            If MesPresMax = "" Then
                MesPresMax = strlectura(10)
                Call SetIniSettings("MesPresMax", strlectura(10), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesPresMax)) < lecturapres Then
                    MesPresMax = strlectura(10)
                    Call SetIniSettings("MesPresMax", strlectura(10), fitxer, "Acumulados")
                End If
            End If
            If MesPresMin = "" Then
                MesPresMin = strlectura(10)
                Call SetIniSettings("MesPresMin", strlectura(10), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(MesPresMin)) > lecturapres Then
                    MesPresMin = strlectura(10)
                    Call SetIniSettings("MesPresMin", strlectura(10), fitxer, "Acumulados")
                End If
            End If
            'Presion Año
            If AñoPresMax = "" Then
                AñoPresMax = strlectura(10)
                Call SetIniSettings("AñoPresMax", strlectura(10), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoPresMax)) < lecturapres Then
                    AñoPresMax = strlectura(10)
                    Call SetIniSettings("AñoPresMax", strlectura(10), fitxer, "Acumulados")
                End If
            End If
            If AñoPresMin = "" Then
                AñoPresMin = strlectura(10)
                Call SetIniSettings("AñoPresMin", strlectura(10), fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(AñoPresMin)) > lecturapres Then
                    AñoPresMin = strlectura(10)
                    Call SetIniSettings("AñoPresMin", strlectura(10), fitxer, "Acumulados")
                End If
            End If
        End If
        'Acumulados lluvia
        If strlectura(9) <> "---" AndAlso CDbl(PuntoaComa(strlectura(9))) > 0 Then
            'Acumula lluvia del dia
            If DiaLluvia = "" Then
                ' Field 9 is used only when it is above zero, and it replaces the stored value
                ' only when larger. For example, stored "1.2" and a reading of "1.6" give "1.6",
                ' and a later "0.8" leaves it alone.
                DiaLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(9))), "0.0"))
                Call SetIniSettings("DiaLluvia", DiaLluvia, fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(strlectura(9))) > CDbl(PuntoaComa(DiaLluvia)) Then
                    DiaLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(9))), "0.0"))
                    Call SetIniSettings("DiaLluvia", DiaLluvia, fitxer, "Acumulados")
                End If
            End If
        End If
        'Acumula lluvia del mes
        If strlectura(19) <> "---" Then
            ' Month rain from field 19 follows the same larger-wins rule, but a zero reading is
            ' still accepted when the stored value is empty.
            If MesLluvia = "" Then
                MesLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(19))), "0.0"))
                Call SetIniSettings("MesLluvia", MesLluvia, fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(strlectura(19))) > CDbl(PuntoaComa(MesLluvia)) Then
                    MesLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(19))), "0.0"))
                    Call SetIniSettings("MesLluvia", MesLluvia, fitxer, "Acumulados")
                End If
            End If
        End If
        'Acumula lluvia del año
        If strlectura(20) <> "---" Then
            ' Year rain from field 20 follows the same larger-wins rule.
            If AñoLluvia = "" Then
                AñoLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(20))), "0.0"))
                Call SetIniSettings("AñoLluvia", AñoLluvia, fitxer, "Acumulados")
            Else
                If CDbl(PuntoaComa(strlectura(20))) > CDbl(PuntoaComa(AñoLluvia)) Then
                    AñoLluvia = ComaaPunto(Format(CDbl(PuntoaComa(strlectura(20))), "0.0"))
                    Call SetIniSettings("AñoLluvia", AñoLluvia, fitxer, "Acumulados")
                End If
            End If
        End If

        '------------------------------------------------Viento medio------------------------------------------------------------
        If strlectura(5) <> "---" Then
            ' Same day-only wind maximum as ProcesarAcumulados, taken from field 5.
            If DiaViento = "" Then
                DiaViento = strlectura(5)
                Call SetIniSettings("DiaViento", strlectura(5), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(DiaViento)) < CDbl(PuntoaComa(strlectura(5))) Then
                DiaViento = strlectura(5)
                Call SetIniSettings("DiaViento", strlectura(5), fitxer, "Acumulados")
            End If
        End If
        '------------------------------------------------Viento Racha------------------------------------------------------------
        If strlectura(6) <> "---" Then
            ' Field 6 is checked for '---', but the gust value stored for day, month and year is
            ' field 32.
            If DiaRacha = "" Then
                DiaRacha = strlectura(32)
                Call SetIniSettings("DiaRachaViento", strlectura(32), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(DiaRacha)) < CDbl(PuntoaComa(strlectura(32))) Then
                DiaRacha = strlectura(32)
                Call SetIniSettings("DiaRachaViento", strlectura(32), fitxer, "Acumulados")
            End If
            If MesRacha = "" Then
                MesRacha = strlectura(32)
                Call SetIniSettings("MesRachaViento", strlectura(32), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(MesRacha)) < CDbl(PuntoaComa(strlectura(32))) Then
                MesRacha = strlectura(32)
                Call SetIniSettings("MesRachaViento", strlectura(32), fitxer, "Acumulados")
            End If
            If AñoRacha = "" Then
                AñoRacha = strlectura(32)
                Call SetIniSettings("AñoRachaViento", strlectura(32), fitxer, "Acumulados")
            End If
            If CDbl(PuntoaComa(AñoRacha)) < CDbl(PuntoaComa(strlectura(32))) Then
                AñoRacha = strlectura(32)
                Call SetIniSettings("AñoRachaViento", strlectura(32), fitxer, "Acumulados")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps a 16-point sector index to degrees at 22.5 per step; for example, 5 gives 5 × 22.5 =
    ''' 112.5. Select Case on a Double matches exact values only, so 4.5 or 16 fall to Case Else,
    ''' which leaves dir unassigned and returns Nothing.
    ''' </summary>
    Function CalculaDireccion(ByVal direc As Double) As String
        Dim dir As String

        Select Case direc
            Case 0
                dir = "0"
            Case 1
                dir = "22.5"
            Case 2
                dir = "45"
            Case 3
                dir = "67.5"
            Case 4
                dir = "90"
            Case 5
                dir = "112.5"
            Case 6
                dir = "135"
            Case 7
                dir = "157.5"
            Case 8
                dir = "180"
            Case 9
                dir = "202.5"
            Case 10
                dir = "225"
            Case 11
                dir = "247.5"
            Case 12
                dir = "270"
            Case 13
                dir = "292.5"
            Case 14
                dir = "315"
            Case 15
                dir = "337.5"
            Case Else

        End Select
        CalculaDireccion = dir

    End Function
    ''' <summary>
    ''' Replaces every dot with a comma before numeric conversion. ComaaPunto does the reverse for
    ''' output, so "1013.2" and "1013,2" round-trip through the pair.
    ''' </summary>
    Function PuntoaComa(ByVal cadena As String) As String
        PuntoaComa = Replace(cadena, ".", ",")
    End Function
    Function ComaaPunto(ByVal cadena As String) As String
        ComaaPunto = Replace(cadena, ",", ".")
    End Function
    ''' <summary>
    ''' Calls Estacio on the web-service proxy with a fixed key and the station code in Estacion.
    ''' Any exception, including network failures, is discarded without logging.
    ''' </summary>
    Sub wscolo()
        Dim WS As New org.dynalias.colo.WSColo
        Try


            WS.Estacio("YOUR_SERVICE_KEY", Estacion)


        Catch ex As Exception

        End Try

    End Sub
    Sub EnviamentMeteoclimatic()
        Dim resultat As String
        Dim proces As Process
        Dim records As Integer
        Dim linia() As String

        ' If the program is missing, this only logs and returns. The message names moduloenvio.exe
        ' whatever path FicheroModuloEnvio holds.
        If My.Computer.FileSystem.FileExists(FicheroModuloEnvio) = False Then
            missatge("Fichero: moduloenvio.exe, no encontrado!", Color.Red)
            Exit Sub
        End If

        proces = New Process
        ' UseShellExecute must be False for RedirectStandardOutput to work, so that the child's
        ' output can be read here.
        proces.StartInfo.UseShellExecute = False
        proces.StartInfo.RedirectStandardOutput = True

        proces.StartInfo.FileName = FicheroModuloEnvio
        ' Drops the last 16 characters of the path. For a path ending in \moduloenvio.exe (15
        ' characters plus the backslash), that leaves the containing folder.
        proces.StartInfo.WorkingDirectory = Left(FicheroModuloEnvio, Len(FicheroModuloEnvio) - 16)

        proces.Start()
        ' Reading all output before WaitForExit keeps the child from stalling on a full pipe. Both
        ' calls block the caller until the program ends.
        resultat = proces.StandardOutput.ReadToEnd
        proces.WaitForExit()

        ' Splits on CR LF, so output that uses bare LF line endings stays one element. Blank lines
        ' are skipped, and the lines are logged in yellow only when tipolog is "D".
        linia = Split(resultat, vbCrLf)

        For records = 0 To linia.Length - 1
            If Trim(linia(records)) <> "" Then
                If tipolog = "D" Then
                    missatge(linia(records), Color.Yellow)
                End If
            End If
        Next
    End Sub

End Module
