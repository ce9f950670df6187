Imports JalroRio.c

Public Class RegistrierungTests
  ''' <summary>
  ''' The expected dates are built with Date.ToString, so they match the license's strings in
  ''' whatever culture the tests run.
  ''' </summary>
  Private Shared ReadOnly Reg As New Date(2020, 3, 1)

  ''' <summary>
  ''' Vollständig fills every part of a Rechner with values, enough to pass its checks.
  ''' </summary>
  Private Shared Function Vollständig() As Rechner
    Return New Rechner(New RegisterProcessor("ID", "CPU", "UUID", Nothing), New RegisterBios("Hersteller", "S1", "V1", Nothing),
                       New RegisterIDEController("IDE", "IDE", "PCI", Nothing), New RegisterDiskdrive("S2", "Platte", "/dev/sda", Nothing),
                       New RegisterOperatingSystem("Linux", "20200301", "DE", Nothing), Nothing)
  End Function

  <Fact>
  Public Sub LizenzGiltDreißigTageOderFünfzigJahre()
    ' A test version is valid for 30 days from registration and a full license for 50 years. An
    ' unreadable registration date fails the check, and so does version "4", which has no dot.
    Dim l As New Lizenz("EasyRaster", "4.0.1", Reg.ToString, "", True, Nothing)
    Assert.Equal(Reg.AddDays(30).ToString, l.DatumGültigkeit)
    Assert.True(l.PrüfungKey)
    l.Testversion = False
    Assert.Equal(Reg.AddYears(50).ToString, l.DatumGültigkeit)
    l.DatumRegistrierung = "kein Datum"
    Assert.False(l.PrüfungKey)
    Assert.False(New Lizenz("EasyRaster", "4", Reg.ToString, "", False, Nothing).PrüfungKey)
  End Sub

  <Fact>
  Public Sub KundeBrauchtFirmaUndFürDenTextAuchEmail()
    ' The company name alone passes the key check. The string check also needs the email, and
    ' ToKey writes a single "Firma = ..." line. An email without a company name fails.
    Dim k As New Kunde("Muster GmbH", "", Nothing)
    Assert.True(k.PrüfungKey)
    Assert.False(k.PrüfungString)
    Assert.Equal("Firma = Muster GmbH", k.ToKey)
    Assert.False(New Kunde("", "a@b.example", Nothing).PrüfungKey)
  End Sub

  <Fact>
  Public Sub RechnerBrauchtIndex91UndJedenTeilÜberSeinemMinimum()
    Dim r = Vollständig()
    Assert.True(r.PrüfungKey)
    ' Processor, Bios and Diskdrive full, IDE controller and OS empty: every part passes, the sum is 90.
    r = New Rechner(r.Processor, r.Bios, New RegisterIDEController(Nothing), r.DiskDrive, New RegisterOperatingSystem(Nothing), Nothing)
    Assert.False(r.PrüfungIndex)
    ' Only one BIOS value (3.33 < 6): the sum is 93.3, but the BIOS fails.
    r = Vollständig()
    r.Bios = New RegisterBios("Hersteller", "", "", Nothing)
    Assert.True(r.PrüfungIndex)
    Assert.False(r.PrüfungKey)
  End Sub

  <Fact>
  Public Sub RegistrierungPrüftAlleTeile()
    Dim l As New Lizenz("EasyRaster", "4.0.1", Reg.ToString, "", False, Nothing)
    ' The two registrations differ only in how their Key is built, and only the one from the
    ' single-argument constructor passes.
    Assert.True(New Registrierung(New Kunde("Muster GmbH", "a@b.example", Nothing), Vollständig(), l, New Key(Nothing), Nothing).PrüfungKey)
    Assert.False(New Registrierung(New Kunde("Muster GmbH", "a@b.example", Nothing), Vollständig(), l, New Key("", Nothing), Nothing).PrüfungKey)
  End Sub

  <Fact>
  Public Sub RegisterVerweigertOhneAktivierung()
    ' Activating with "1,2,3" must leave the register inactive. Assert.Throws needs exactly
    ' System.Exception, not a subclass, and every listed call must carry the same unlicensed
    ' message.
    Using reg As New Register
      reg.AktivierungSetzen(New Wert("1,2,3"))
      Assert.False(reg.IstAktiviert)
      Dim gesperrt As New List(Of Action) From {
        Sub() reg.IstTestversion(), Sub() reg.Restlaufzeit(), Sub() reg.RegistrierungErstellen(Nothing),
        Sub() reg.RegistrierungSpeichern(New Registrierung(Nothing)), Sub() reg.KeyErzeugen(New Registrierung(Nothing), New Wert()),
        Sub() reg.RegistrierungGültig(Nothing, New Wert()), Sub() reg.RegistrierungGültig(Nothing, "Lizenz.key", New Wert()),
        Sub() reg.RegistrierungLaden(), Sub() reg.RegistrierungÜbernehmen("Firma = Muster GmbH")}
      For Each a In gesperrt
        Assert.Equal("Dieses Produkt ist nicht lizensiert.", Assert.Throws(Of System.Exception)(a).Message)
      Next
    End Using
  End Sub
End Class
