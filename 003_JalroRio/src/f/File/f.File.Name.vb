' Finds the first counter suffix that gives a file name not yet present in a folder and returns
' only that suffix, not the full path.
Imports System.IO

Namespace f.File
Public Class Name

  Public Class Suffix

    Public Class Zähler

      Public Shared Function Ermitteln(ByVal Pfad As String, ByVal Dateiname As String, ByVal Trennzeichen As String, ByVal AnzahlStellen As Integer, Optional ByVal ZählerMin As Integer = 1, Optional ByVal ZählerMax As Integer = -1) As String
        Dim Zähler As Integer = ZählerMin
        Dim FullPath As String = ""
        ' Add joins folder and base name with "\", trimming duplicate separators, for example
        ' "C:\dir" and "report" give "C:\dir\report".
        Dim Text As String = JalroRio.f.[String].Add(Pfad, GetFromPath.Filename.WithoutExtender(Dateiname), "\", True, False) & Trennzeichen
        Dim Zahl As String = ""
        Dim Extender As String = If(Dateiname.Contains("."), "." & GetFromPath.Filename.Extender(Dateiname), "")

        Do
          ' Example: AnzahlStellen 3, Trennzeichen "_", Dateiname "report.txt" probes
          ' report_001.txt, then report_002.txt, and returns "_002.txt" if only the first exists.
          Zahl = Zähler.ToString("D" & AnzahlStellen)
          FullPath = Text & Zahl & Extender
          Zähler += 1
          ' The upper limit counts only when ZählerMax exceeds ZählerMin; the default -1 leaves
          ' just the digit limit below. An empty result means no free name.
          If ZählerMax > ZählerMin AndAlso Zähler - 1 > ZählerMax Then Return ""
          ' With "D3", 1000 formats to four digits, which ends the search.
          If Zahl.Length > AnzahlStellen Then Return ""
        Loop While System.IO.File.Exists(FullPath)

        Return Trennzeichen & Zahl & Extender
      End Function

    End Class


  End Class

End Class
End Namespace
