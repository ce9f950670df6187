Imports System.IO
Imports JalroRio.f

Public Class HilfenTests
  <Theory>
  <InlineData(JalroRio.e.CryptographerType.DES, 8)>
  <InlineData(JalroRio.e.CryptographerType.TripleDES, 24)>
  <InlineData(JalroRio.e.CryptographerType.Rijndeal, 32)>
  Public Sub CryptoFactoryVerschlüsseltHinUndZurück(Typ As JalroRio.e.CryptographerType, Länge As Integer)
    ' The key bytes are 7, 14, 21 and so on, 8, 24 or 32 of them for the three algorithms. At most
    ' 32 times 7 is 224, which still fits in a byte.
    Dim c = JalroRio.clsCryptoFactory.GetCryptographer(Typ, New JalroRio.c.Wert(Enumerable.Range(1, Länge).Select(Function(i) CByte(i * 7)).ToArray()))
    ' Umlauts and a CRLF check that non-ASCII text and line breaks survive the round trip, and the
    ' ciphertext must differ from the text.
    Const Text = "Firma = Müller & Söhne" & vbCrLf & "Email = büro@example.de"
    Dim geheim = c.Encrypt(Text)
    Assert.NotEqual(Text, geheim)
    Assert.Equal(Text, c.Decrypt(geheim))
  End Sub

  <Fact>
  Public Sub ConfigLiestSchlüsselUndWerte()
    ' The later Firma line wins, so the value is "Neu". The line starting with ' is skipped, and
    ' Email keeps everything after its first "=". Only Firma and Email end up as keys, in order of
    ' first appearance, yet reading Leer still gives "".
    Dim d = Config.Erzeugen("Firma = Alt" & vbCrLf & "' Email = kommentiert" & vbCrLf & "Leer =" & vbCrLf & "Firma = Neu" & vbCrLf & "Email=a=b", New Dictionary(Of String, String))
    Assert.Equal({"Firma", "Email"}, d.Keys.ToArray())
    Assert.Equal("Neu", Config.WertLesen(d, "Firma"))
    Assert.Equal("a=b", Config.WertLesen(d, "Email"))
    Assert.Equal("", Config.WertLesen(d, "Leer"))
  End Sub

  <Fact>
  Public Sub LogWriterSchreibtEingerücktInSeineDatei()
    ' The log writer gets a folder of its own, deleted in Finally even when an assertion fails.
    Dim dir = Path.Combine(Path.GetTempPath(), "jalrorio_test_" & Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(dir)
    Try
      Using log As New JalroRio.c.LogWriter With {.Verzeichnis = dir, .Dateiname = "Test", .Header = "Kopf", .Footer = "Fuß"}
        log.Start()
        log.Add("Liste" & vbCrLf & "Teil...")
        log.Add("Eintrag " & New String("x"c, 300))
        log.Add("...fertig")
        log.Stop()
      End Using
      Dim zeilen = File.ReadAllLines(Path.Combine(dir, "Test_0001.txt"))
      Assert.Equal("' Kopf", zeilen(1))
      Assert.Equal("Liste / Teil...", zeilen(4))
      ' The long entry is cut to 185 x characters plus "...". With the four spaces and "Eintrag ",
      ' the line is 200 characters.
      Assert.Equal("    Eintrag " & New String("x"c, 185) & "...", zeilen(5))
      Assert.Equal({"...fertig", "' Fuß"}, zeilen.Skip(6).Take(2).ToArray())
    Finally
      Directory.Delete(dir, True)
    End Try
  End Sub

  <Fact>
  Public Sub TextdateiWirdGelesenUndNachEinemFehlerFreigegeben()
    ' The first write has a UTF-8 byte order mark, and the text must come back without it. An XML
    ' declaration with an unknown encoding must make Load throw. Writing the file afterwards
    ' succeeds only if that failed load released it.
    Dim datei = Path.GetTempFileName()
    Try
      File.WriteAllText(datei, "Firma = Müller", New System.Text.UTF8Encoding(True))
      Assert.Equal("Firma = Müller", JalroRio.f.File.Load.ToString(datei, Nothing))
      File.WriteAllText(datei, "<?xml version=""1.0"" encoding=""unbekannt""?><a/>")
      Assert.ThrowsAny(Of Exception)(Function() JalroRio.f.File.Load.ToString(datei, Nothing))
      File.WriteAllText(datei, "")
    Finally
      File.Delete(datei)
    End Try
  End Sub

  <Fact>
  Public Sub StartParameterUndVersion()
    ' Under the test runner no debug start parameter is given. Version.Main keeps the part before
    ' the first dot and throws for a version without one.
    Assert.False(Programm.StartParameter.Debug())
    Assert.Equal("4", Programm.Version.Main("4.0.1"))
    Assert.ThrowsAny(Of ArgumentException)(Function() Programm.Version.Main("4"))
  End Sub
End Class
