' Collects log lines in memory with automatic indentation and writes them to a text file in one
' go. Start creates a fresh list and adds the separator, header and creation lines. Add and Info
' append entries. Stop appends the footer and separator, saves the file and empties the list. Add
' and Info use the list that Start creates, so Start must be called first.
Option Explicit On
Option Strict On
Option Infer Off

Imports JalroRio.f

Namespace c

  Public Class LogWriter
    Implements IDisposable

#Region "Parameter"
    Private _Dateiname As String
    Private _Disposed As Boolean
    Private _Disposing As Boolean
    Private _Extender As String
    Private _Footer As String
    Private _Header As String
    Private _Layer As Integer
    Private _Log As List(Of String)
    Private _Tiefe As Integer
    Private _Überschreiben As Boolean
    Private _Verzeichnis As String
    Private _Zeitstempel As Boolean
#End Region 'Parameter

#Region "New"
    Public Sub New()
      _Dateiname = "Lizenz_Log"
      _Extender = "txt"
      _Footer = ""
      _Header = ""
      _Überschreiben = True
      _Verzeichnis = Application.StartupPath
      _Zeitstempel = False
    End Sub
#End Region 'New

#Region "Destruct"
    Public Sub Dispose() Implements IDisposable.Dispose
      Dispose(True)
      GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The _Disposing and _Disposed flags make the cleanup run at most once. The list is only
    ''' released when called from the public Dispose.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal Disposing As Boolean)
      If Not _Disposed AndAlso Not _Disposing Then
        _Disposing = True
        If Disposing Then
          Call Log_Löschen()
        End If
      End If
      _Disposed = True
    End Sub
#End Region 'Destruct

#Region "Properties"
    Public Property Extender() As String
      Get
        Return _Extender
      End Get
      Set(value As String)
        _Extender = value
      End Set
    End Property

    Public Property Dateiname() As String
      Get
        Return _Dateiname
      End Get
      Set(value As String)
        _Dateiname = value
      End Set
    End Property

    Public Property Footer() As String
      Get
        Return _Footer
      End Get
      Set(value As String)
        _Footer = value
      End Set
    End Property

    Public Property Header() As String
      Get
        Return _Header
      End Get
      Set(value As String)
        _Header = value
      End Set
    End Property

    Public Property Überschreiben() As Boolean
      Get
        Return _Überschreiben
      End Get
      Set(value As Boolean)
        _Überschreiben = value
      End Set
    End Property

    Public Property Verzeichnis() As String
      Get
        Return _Verzeichnis
      End Get
      Set(value As String)
        _Verzeichnis = value
      End Set
    End Property

    Public Property Zeitstempel() As Boolean
      Get
        Return _Zeitstempel
      End Get
      Set(value As Boolean)
        _Zeitstempel = value
      End Set
    End Property
#End Region 'Properties

#Region "Subs CRUD"
    Public Sub Add(ByVal Text As String)
      Dim Meldung As String
      ' Nesting follows the message text. A line starting with "..." is moved 4 spaces left before
      ' it is written, never below 0. A line ending with "..." indents the following lines by 4.
      ' Example: "Rechner wird initialisiert..." at depth 0 moves later lines to 4, and
      ' "...abgeschlossen" returns to 0.
      If Text.StartsWith("...") Then _Tiefe = Math.Max(0, _Tiefe - 4)
      Meldung = StrDup(_Tiefe, " "c) & Text.Replace(vbCrLf, " / ")
      ' Caps each entry, indentation included, at 200 characters: the first 197 are kept and "..."
      ' is appended. The timestamp is added after this cap.
      If Meldung.Length > 200 Then Meldung = Meldung.Substring(0, Math.Min(197, Meldung.Length)) & "..."
      If _Zeitstempel Then
        _Log.Add(Now.ToString & " " & Meldung)
      Else
        _Log.Add(Meldung)
      End If
      Meldung = Nothing
      If Text.EndsWith("...") Then _Tiefe += 4
    End Sub
#End Region 'Subs CRUD

#Region "Subs"

    Public Sub Info(ByVal Text As String)
      ' Skips indentation, truncation and timestamps; only the comment prefix and the CRLF
      ' replacement apply.
      _Log.Add("' " & Text.Replace(vbCrLf, " / "))
    End Sub

    Public Sub Start()
      Dim Textes As String()
      Dim Text As String
      Call Log_Anlegen()
      _Log.Add("--------------------------------------------------------------------------------")
      If _Header.Length > 0 Then
        ' Replaces each CRLF with a single character so Split can break a multi-line header into
        ' one entry per line.
        Textes = _Header.Replace(vbCrLf, ChrW(31)).Split(ChrW(31))
        For Each Text In Textes
          _Log.Add("' " & Text)
        Next Text
      End If
      _Log.Add("' Log-Datei erstellt mit " & Application.ProductName & " v" & Application.ProductVersion)
      _Log.Add("' Log-Datei erstellt am " & Now.ToString)
    End Sub

    Public Sub [Stop]()
      Dim Textes As String()
      Dim Text As String
      If _Footer.Length > 0 Then
        Textes = _Footer.Replace(vbCrLf, ChrW(31)).Split(ChrW(31))
        For Each Text In Textes
          _Log.Add("' " & Text)
        Next Text
      End If
      _Log.Add("--------------------------------------------------------------------------------")
      Call Log_Schreiben()
    End Sub
#End Region 'Subs

#Region "Subs Private"
    Private Sub Log_Anlegen()
      Call Log_Löschen()
      _Log = New List(Of String)
    End Sub

    Private Sub Log_Löschen()
      If _Log IsNot Nothing Then
        _Log.Clear()
        f.Object.Release(Of List(Of String))(_Log)
      End If
    End Sub

    Private Sub Log_Schreiben()
      Dim Name As String
      Dim FullName As String
      Dim Index As String
      Name = _Dateiname & "." & _Extender
      ' The suffix comes from f.File.Name.Suffix.Zähler.Ermitteln and is appended directly to
      ' _Dateiname. Überschreiben is passed negated to the save call.
      Index = f.File.Name.Suffix.Zähler.Ermitteln(_Verzeichnis, Name, "_", 4, 1, -1)
      FullName = _Dateiname & Index
      f.File.Save.ListOfString.ToTextfile(System.IO.Path.Combine(_Verzeichnis, FullName), _Log, Not _Überschreiben, System.Text.Encoding.Default)
      ' Clearing after the save keeps the list usable. A second Stop without a new Start saves
      ' only the footer and separator.
      _Log.Clear()
    End Sub
#End Region 'Subs Private

  End Class 'LogWriter

End Namespace 'JalroRio.c
