Namespace e
  ''' <summary>
  ''' The WMI classes that f.RegisterManagement queries; each name goes into the query text as it stands.
  ''' </summary>
  Public Enum Win32Key
    Win32_BIOS
    Win32_ComputerSystemProduct
    Win32_DiskDrive
    Win32_IDEController
    Win32_OperatingSystem
    Win32_Processor
  End Enum
End Namespace
