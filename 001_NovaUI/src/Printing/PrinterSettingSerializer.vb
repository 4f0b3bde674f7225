' Turns a PrinterSettings object into a portable string and back by copying the raw Windows
' DEVMODE and DEVNAMES memory blocks into byte arrays. The constructor captures the blocks from
' live settings, and ToBase64String hands that instance to Serializer.ObjectToString.
' FromBase64String deserializes through a binder that admits only this class. The PrinterSetting
' and IsValidPrinter properties then rebuild the settings lazily from the stored bytes, because
' the settings object itself is not serialized.
Imports System
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary
Imports Nova.Utility

Namespace Printing

   <Serializable()> _
   Public Class PrinterSettingSerializer

      Private Const GMEM_MOVEABLE As Integer = &H2
      Private Const GMEM_ZEROPOINT As Integer = &H40
      Private Const GMEM_ZEROINIT As Integer = GMEM_ZEROPOINT


      ''' <summary>
      ''' Managed mirror of the Win32 DEVMODE layout. It is read only to learn dmSize and
      ''' dmDriverExtra; the rest of the block travels as raw bytes.
      ''' </summary>
      <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode, Pack:=4)>
      Private Class DEVMODE_TYPE
         <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
         Public dmDeviceName As String
         Public dmSpecVersion As Short
         Public dmDriverVersion As Short
         Public dmSize As Short
         Public dmDriverExtra As Short
         Public dmFields As Int32
         Public dmOrientation As Short
         Public dmPaperSize As Short
         Public dmPaperLength As Short
         Public dmPaperWidth As Short
         Public dmScale As Short
         Public dmCopies As Short
         Public dmDefaultSource As Short
         Public dmPrintQuality As Short
         Public dmColor As Short
         Public dmDuplex As Short
         Public dmYResolution As Short
         Public dmTTOption As Short
         Public dmCollate As Short
         <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
         Public dmFormName As String
         Public dmUnusedPadding As Short
         Public dmBitsPerPel As Short
         Public dmPelsWidth As Int32
         Public dmPelsHeight As Int32
         Public dmDisplayFlags As Int32
         Public dmDisplayFrequency As Int32
         Public dmICMMethod As Int32
         Public dmICMIntent As Int32
         Public dmMediaType As Int32
         Public dmDitherType As Int32
         Public dmReserved1 As Int32
         Public dmReserved2 As Int32
         Public dmPanningWidth As Int32
         Public dmPanningHeight As Int32
      End Class

      ''' <summary>
      ''' Fixed-size view of a DEVNAMES block: four offsets plus a 100-character area.
      ''' Marshal.SizeOf of this class decides how many bytes get copied.
      ''' </summary>
      <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode, Pack:=4)>
      Private Class DEVNAMES_TYPE
         Public wDriverOffset As Short
         Public wDeviceOffset As Short
         Public wOutputOffset As Short
         Public wDefault As Short
         <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=100)>
         Public extra As String
      End Class

      <DllImport("kernel32.dll", EntryPoint:="GlobalAlloc")>
      Private Shared Function GlobalAlloc(ByVal wFlags As Integer, ByVal dwBytes As Integer) As IntPtr
      End Function

      <DllImport("kernel32.dll", EntryPoint:="GlobalUnlock")>
      Private Shared Function GlobalUnlock(ByVal hMem As IntPtr) As Boolean
      End Function

      <DllImport("kernel32.dll", EntryPoint:="GlobalFree")>
      Private Shared Function GlobalFree(ByVal hMem As IntPtr) As IntPtr
      End Function

      <DllImport("kernel32.dll", EntryPoint:="GlobalLock")>
      Private Shared Function GlobalLock(ByVal hMem As IntPtr) As IntPtr
      End Function

      Private Class PrinterSettingSerializerBinder
         Inherits SerializationBinder

         Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            ' Any other type name throws. The stored assembly name is replaced by the one holding
            ' this class, so the type resolves there whatever assembly name was written.
            If (typeName.Equals("Nova.UI.Printing.PrinterSettingSerializer", StringComparison.OrdinalIgnoreCase)) Then
               assemblyName = GetType(PrinterSettingSerializer).Assembly.FullName
            Else
               Throw New SerializationException("Unerwarteter Typ [" & typeName & "]")
            End If

            Return Type.GetType(String.Format("{0}, {1}", typeName, assemblyName))
         End Function

      End Class

      ''' <summary>
      ''' Throws for printer names longer than 90 characters, which the constructor rejects.
      ''' </summary>
      Public Shared Function ToBase64String(ByVal pPrintersettings As PrinterSettings) As String
         Dim lSerializer = New PrinterSettingSerializer(pPrintersettings)
         Return Serializer.ObjectToString(lSerializer, StreamingContextStates.All)
      End Function

      ''' <summary>
      ''' Discards the validity flag, so an invalid stored printer silently comes back as default
      ''' settings.
      ''' </summary>
      Public Shared Function FromBase64String(ByVal pstrPrinterSettings As String) As PrinterSettings
         Return FromBase64String(pstrPrinterSettings, Nothing)
      End Function

      ''' <summary>
      ''' When pbIsValidPrinter is False, the returned settings are fresh defaults, not the stored
      ''' ones. Bad Base64 throws FormatException, and any other serialized type throws
      ''' SerializationException.
      ''' </summary>
      Public Shared Function FromBase64String(ByVal pstrPrinterSettings As String, ByRef pbIsValidPrinter As Boolean) As PrinterSettings
         Dim serialized As Byte()
         Dim objectStream As PrinterSettingSerializer

         serialized = System.Convert.FromBase64String(pstrPrinterSettings)

         Dim formatter = New BinaryFormatter()
         formatter.Binder = New PrinterSettingSerializerBinder()
         Using mstream As MemoryStream = New MemoryStream(serialized)
            objectStream = CType(formatter.Deserialize(mstream), PrinterSettingSerializer)
         End Using

         ' Reading IsValidPrinter first triggers the lazy rebuild, so PrinterSetting below returns
         ' the object already built.
         pbIsValidPrinter = objectStream.IsValidPrinter
         Return objectStream.PrinterSetting

      End Function

      Public Sub New(ByVal pPrintersettings As PrinterSettings)

         Dim lDevMode As New DEVMODE_TYPE
         Dim lDevNames As New DEVNAMES_TYPE

         ' Keeps the name within the fixed 100-character string area of DEVNAMES_TYPE, whose size
         ' limits what is copied below.
         If pPrintersettings.PrinterName.Length > 90 Then
            Throw New Exception("PrinterSettings können nicht serialisiert werden." + vbNewLine + "Es werden nur Druckernamen mit einer maximalen länge von 90 Zeichen unterstützt.")
         End If

         mPrinterSettings = pPrintersettings

         ' GetHdevmode returns a new global memory handle owned by the caller, so it is freed here
         ' after copying.
         Dim m_hDevMode As IntPtr = mPrinterSettings.GetHdevmode()
         Dim nDevMode As IntPtr = GlobalLock(m_hDevMode)
         Marshal.PtrToStructure(nDevMode, lDevMode)

         ' dmSize covers the public fields and dmDriverExtra the driver data after them; for
         ' example, 220 + 1000 gives 1220 bytes copied. ReDim with that upper bound makes the
         ' array one byte longer than the copy.
         mintDevModeSize = lDevMode.dmSize + lDevMode.dmDriverExtra
         ReDim mbytDevMode(mintDevModeSize)
         Marshal.Copy(nDevMode, mbytDevMode, 0, mintDevModeSize)

         GlobalUnlock(nDevMode)
         GlobalFree(m_hDevMode)

         Dim m_hDevNames As IntPtr = mPrinterSettings.GetHdevnames()
         Dim nDevNames As IntPtr = GlobalLock(m_hDevNames)
         Marshal.PtrToStructure(nDevNames, lDevNames)

         ' Copies the marshaled size of DEVNAMES_TYPE, which is 8 bytes of offsets plus 200 bytes
         ' of UTF-16 text, not the block's true length.
         mintDevNamesSize = Marshal.SizeOf(lDevNames)
         ReDim mbytDevNames(mintDevNamesSize)
         Marshal.Copy(nDevNames, mbytDevNames, 0, mintDevNamesSize)
         GlobalUnlock(nDevNames)
         GlobalFree(m_hDevNames)

      End Sub

      ''' <summary>
      ''' Built on first access after deserialization. An instance made by the constructor returns
      ''' the original settings.
      ''' </summary>
      Public ReadOnly Property PrinterSetting() As PrinterSettings
         Get
            If mPrinterSettings Is Nothing Then
               ByteArray2Printersettings()
            End If
            Return mPrinterSettings
         End Get
      End Property

      ''' <summary>
      ''' Also triggers the rebuild. The constructor never sets mbIsValid, so such an instance
      ''' reports False.
      ''' </summary>
      Public ReadOnly Property IsValidPrinter As Boolean
         Get
            If mPrinterSettings Is Nothing Then
               ByteArray2Printersettings()
            End If
            Return mbIsValid
         End Get
      End Property

      ''' <summary>
      ''' Each block goes into new zero-filled global memory, is handed to SetHdevmode or
      ''' SetHdevnames, then unlocked and freed. If GlobalLock fails, that copy is skipped and the
      ''' part stays at its default.
      ''' </summary>
      Private Sub ByteArray2Printersettings()

         Dim lDevMode As New DEVMODE_TYPE
         Dim lDevNames As New DEVNAMES_TYPE
         Dim nDevNames As IntPtr
         Dim nDevMode As IntPtr

         mPrinterSettings = New PrinterSettings()

         Dim m_hsDevMode As IntPtr = GlobalAlloc(GMEM_MOVEABLE Or GMEM_ZEROINIT, mintDevModeSize)
         nDevMode = GlobalLock(m_hsDevMode)

         If (nDevMode <> IntPtr.Zero) Then
            Marshal.Copy(mbytDevMode, 0, nDevMode, mintDevModeSize)
            mPrinterSettings.SetHdevmode(m_hsDevMode)
            Marshal.PtrToStructure(nDevMode, lDevMode)
         End If
         GlobalUnlock(m_hsDevMode)
         GlobalFree(m_hsDevMode)

         Dim m_hsDevNames As IntPtr = GlobalAlloc(GMEM_MOVEABLE Or GMEM_ZEROINIT, mintDevNamesSize)
         nDevNames = GlobalLock(m_hsDevNames)
         If (nDevNames <> IntPtr.Zero) Then
            Marshal.Copy(mbytDevNames, 0, nDevNames, mintDevNamesSize)
            mPrinterSettings.SetHdevnames(m_hsDevNames)
            Marshal.PtrToStructure(nDevNames, lDevNames)
         End If
         GlobalUnlock(m_hsDevNames)
         GlobalFree(m_hsDevNames)

         ' The flag is taken before the settings are replaced by defaults, so callers can still
         ' tell that the stored printer was unusable.
         mbIsValid = mPrinterSettings.IsValid
         If mPrinterSettings.IsValid = False Then
            ' set to default instead of last printerSettings
            mPrinterSettings = New PrinterSettings()
         End If
      End Sub

      ''' <summary>
      ''' A deserialized instance therefore starts with mPrinterSettings set to Nothing, which is
      ''' what triggers the lazy rebuild.
      ''' </summary>
      <NonSerialized()>
      Private mbIsValid As Boolean
      <NonSerialized()>
      Private mPrinterSettings As PrinterSettings

      ''' <summary>
      ''' The sizes and raw bytes are the serialized state. The sizes, not the array lengths, set
      ''' how many bytes are copied back.
      ''' </summary>
      Private mintDevModeSize As Integer
      Private mintDevNamesSize As Integer
      Private mbytDevMode As Byte()
      Private mbytDevNames As Byte()

   End Class

End Namespace
