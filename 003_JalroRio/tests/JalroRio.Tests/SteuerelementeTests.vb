Imports JalroRio.c

Public Class SteuerelementeTests
  ''' <summary>
  ''' Texte looks up child controls by name and returns their Text in the order given. A name not
  ''' found gives Nothing, so reading Text then throws.
  ''' </summary>
  Private Shared Function Texte(uc As Control, ParamArray Namen As String()) As String()
    Return Namen.Select(Function(n) uc.Controls(n).Text).ToArray()
  End Function

  <Fact>
  Public Sub SteuerelementeZeigenIhrObjekt()
    ' Setting the object property fills the text boxes. The argument order differs per type:
    ' RegisterDiskdrive("S2", "Platte", "/dev/sda") shows S2 as its signature and Platte as its
    ' caption.
    Assert.Equal({"Muster GmbH", "a@b.example"}, Texte(New ucKunde With {.Kunde = New Kunde("Muster GmbH", "a@b.example", Nothing)}, "txtFirma", "txtEmail"))
    Assert.Equal({"M", "S", "V"}, Texte(New ucBios With {.Bios = New RegisterBios("M", "S", "V", Nothing)}, "txtManufacturer", "txtSerialNumber", "txtSMBiosVersion"))
    Assert.Equal({"Platte", "/dev/sda", "S2"}, Texte(New ucDiskdrive With {.DiskDrive = New RegisterDiskdrive("S2", "Platte", "/dev/sda", Nothing)}, "txtCaption", "txtDeviceID", "txtSignatur"))
    Assert.Equal({"N", "C", "D"}, Texte(New ucIDEController With {.IDEController = New RegisterIDEController("N", "C", "D", Nothing)}, "txtName", "txtCaption", "txtDeviceID"))
    Assert.Equal({"Linux", "20200301", "DE"}, Texte(New ucOperatingSystem With {.OperatingSystem = New RegisterOperatingSystem("Linux", "20200301", "DE", Nothing)}, "txtName", "txtInstallDate", "txtCountryCode"))
    Assert.Equal({"ID", "CPU", "UUID"}, Texte(New ucProcessor With {.Processor = New RegisterProcessor("ID", "CPU", "UUID", Nothing)}, "txtProcessorID", "txtName", "txtUUID"))

    Dim reg As New Date(2020, 3, 1)
    ' The short version "4" is taken from "4.0.1". With the test-version box unchecked, the
    ' validity picker must show 50 years after the registration date.
    Dim l As New ucLizenz With {.Lizenz = New Lizenz("EasyRaster", "4.0.1", reg.ToString, "", False, Nothing)}
    Assert.Equal({"EasyRaster", "4.0.1", "4"}, Texte(l, "txtProdukt", "txtVersion", "txtVersionKurz"))
    Assert.False(CType(l.Controls("chkTestversion"), CheckBox).Checked)
    Assert.Equal(reg, CType(l.Controls("dtpDatumRegistrierung"), DateTimePicker).Value)
    Assert.Equal(reg.AddYears(50), CType(l.Controls("dtpDatumGültigkeit"), DateTimePicker).Value)
  End Sub
End Class
