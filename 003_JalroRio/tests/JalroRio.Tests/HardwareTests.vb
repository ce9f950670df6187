Imports System.IO

Public Class HardwareTests
  ''' <summary>Text of a /sys or /proc file, "" where the machine has none.</summary>
  Private Shared Function Sys(Pfad As String) As String
    ' A missing file gives "". On a machine without these files, the expected values are empty
    ' too.
    Return If(File.Exists(Pfad), File.ReadAllText(Pfad).Trim(), "")
  End Function

  Private Shared Function Zeile(Pfad As String, Schlüssel As String) As String
    ' Zeile takes the first line whose key, before the first ":" or "=", matches after trimming.
    ' It returns the rest after that separator, trimmed and without surrounding quotes. For
    ' example, NAME="a b" gives a b, and model name : X gives X.
    Dim z = Sys(Pfad).Split(ChrW(10)).FirstOrDefault(Function(l) l.Split(":"c, "="c)(0).Trim() = Schlüssel)
    Return If(z Is Nothing, "", z.Substring(z.IndexOfAny({":"c, "="c}) + 1).Trim().Trim(""""c))
  End Function

  ''' <summary>Family and model as Linux shows them, from the CPUID signature (EAX of leaf 1).</summary>
  Private Shared Function CpuIdFamilieModell(eax As Integer) As String
    ' Family is bits 8 to 11 plus bits 20 to 27. Model is bits 4 to 7 combined with bits 16 to 19
    ' moved up four places. For EAX &H906EA this gives family 6 + 0 = 6 and model &HE Or &H90 =
    ' 158, so "6/158".
    Return ((eax >> 8 And &HF) + (eax >> 20 And &HFF)) & "/" & ((eax >> 4 And &HF) Or (eax >> 12 And &HF0))
  End Function

  <Fact>
  Public Sub RechnerLiestDieseMaschine()
    ' The Rechner reads the running machine. Every expected value below is rebuilt from /sys,
    ' /proc and /etc, so the test compares the class against the Linux files directly.
    Dim r As New JalroRio.c.Rechner(Nothing)
    r.ReadValues()
    Const dmi = "/sys/class/dmi/id/"
    Assert.Equal(Sys(dmi & "bios_vendor"), r.Bios.Manufacturer)
    Assert.Equal(Sys(dmi & "product_serial"), r.Bios.SerialNumber)
    Assert.Equal(Sys(dmi & "bios_version"), r.Bios.SMBiosVersion)

    Assert.Equal(Zeile("/proc/cpuinfo", "model name"), r.Processor.Name)
    Dim familie = Zeile("/proc/cpuinfo", "cpu family"), id = r.Processor.ProcessorID
    ' The ProcessorID from character 8 onward is read as hexadecimal EAX. It must decode to the
    ' family and model in /proc/cpuinfo, or be empty where cpuinfo has no family line.
    If familie = "" Then Assert.Equal("", id) Else Assert.Equal(familie & "/" & Zeile("/proc/cpuinfo", "model"), CpuIdFamilieModell(Convert.ToInt32(id.Substring(8), 16)))
    Dim uuid = Sys(dmi & "product_uuid")
    ' The UUID falls back to the product name where the uuid file is missing or empty.
    Assert.Equal(If(uuid = "", Sys(dmi & "product_name"), uuid), r.Processor.UUID)

    ' Disk: the first block device with hardware behind it that is not removable.
    Dim disk = Directory.GetDirectories("/sys/block").OrderBy(Function(d) d).FirstOrDefault(Function(d) Directory.Exists(d & "/device") AndAlso Sys(d & "/removable") <> "1")
    Dim name = If(disk Is Nothing, "", Path.GetFileName(disk))
    Dim model = If(disk Is Nothing, "", Sys(disk & "/device/model"))
    Dim serial = If(disk Is Nothing, "", Sys(disk & "/device/serial"))
    ' Where the device folder has no serial, the block device's own serial file is tried.
    If serial = "" AndAlso disk IsNot Nothing Then serial = Sys(disk & "/serial")
    Assert.Equal(If(name = "", "", "/dev/" & name), r.DiskDrive.DeviceID)
    Assert.Equal(If(model = "", name, model), r.DiskDrive.Caption)
    Assert.Equal(serial, r.DiskDrive.Signature)

    ' IDE controller: the first PCI mass storage controller (class 01xxxx).
    Dim pci = If(Directory.Exists("/sys/bus/pci/devices"), Directory.GetDirectories("/sys/bus/pci/devices").OrderBy(Function(d) d).FirstOrDefault(Function(d) Sys(d & "/class").StartsWith("0x01")), Nothing)
    ' Only the last part of DeviceID after a backslash, and the last word of Name, are compared
    ' with the PCI folder name and its class.
    Assert.Equal(If(pci Is Nothing, "", Path.GetFileName(pci)), r.IDEController.DeviceID.Split("\"c).Last())
    Assert.Equal(If(pci Is Nothing, "", Sys(pci & "/class")), r.IDEController.Name.Split(" "c).Last())
    Assert.Equal(r.IDEController.Name, r.IDEController.Caption)

    Assert.Equal(Zeile("/etc/os-release", "PRETTY_NAME"), r.OperatingSystem.Name)
    ' InstallDate must begin with the last write time of /etc/machine-id, or of /etc without it,
    ' written as yyyyMMddHHmmss.
    Assert.StartsWith(File.GetLastWriteTime(If(File.Exists("/etc/machine-id"), "/etc/machine-id", "/etc")).ToString("yyyyMMddHHmmss"), r.OperatingSystem.InstallDate)
    ' LC_ALL takes precedence over LANG. The country is the two capitals after an underscore, so
    ' de_DE.UTF-8 gives DE, and a value without one gives "".
    Dim lang = If(Environment.GetEnvironmentVariable("LC_ALL"), If(Environment.GetEnvironmentVariable("LANG"), ""))
    Dim land = Text.RegularExpressions.Regex.Match(lang, "_([A-Z]{2})")
    Assert.Equal(If(land.Success, land.Groups(1).Value, ""), r.OperatingSystem.CountryCode)
  End Sub
End Class
