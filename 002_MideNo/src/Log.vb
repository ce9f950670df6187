Imports System.IO

''' <summary>
''' Schreibt Meldungen in eine Log-Datei.
''' </summary>
Public Class Log : Implements ILog

#Region "Attributes"

    ' Members
    Private _LogFilePath As String = String.Empty

#End Region

#Region "Properties"

    ''' <summary>
    ''' Ruft ab, ob die Log-Datei bereits geöffnet wurde.
    ''' </summary>
    Public ReadOnly Property IsOpen As Boolean
        Get
            ' Open only stores a path, and no file handle is held. An empty path counts as closed,
            ' so Open("") leaves the log closed.
            Return Not String.IsNullOrEmpty(_LogFilePath)
        End Get
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Schreibt eine Fehlermeldung in die Log-Datei.
    ''' </summary>
    ''' <param name="message">Die Fehlermeldung.</param>
    Public Sub AddError(message As String) Implements ILog.AddError
        ' Null is rejected here. An empty message still writes a line that holds just the prefix.
        If message Is Nothing Then Throw New ArgumentNullException("message")
        ' Meldung zusammenbauen
        Dim msg As String = "ERROR:    " + message
        ' Every prefix is padded to 10 characters, so messages line up in the file. Writing while
        ' closed passes an empty path to StreamWriter, which throws.
        WriteLogEntry(msg)
    End Sub

    ''' <summary>
    ''' Schreibt eine Informationsmeldung in die Log-Datei.
    ''' </summary>
    ''' <param name="message">Die Informationsmeldung.</param>
    Public Sub AddInfo(message As String) Implements ILog.AddInfo
        If message Is Nothing Then Throw New ArgumentNullException("message")
        ' Meldung zusammenbauen
        Dim msg As String = "INFO:     " + message
        WriteLogEntry(msg)
    End Sub

    ''' <summary>
    ''' Schreibt eine Statusmeldung in die Log-Datei.
    ''' </summary>
    ''' <param name="message">Die Statusmeldung.</param>
    Public Sub AddStatus(message As String) Implements ILog.AddStatus
        If message Is Nothing Then Throw New ArgumentNullException("message")
        ' Meldung zusammenbauen
        Dim msg As String = "STATUS:   " + message
        WriteLogEntry(msg)
    End Sub

    ''' <summary>
    ''' Schreibt eine Warnmeldung in die Log-Datei.
    ''' </summary>
    ''' <param name="message">Die Warnmeldung.</param>
    Public Sub AddWarning(message As String) Implements ILog.AddWarning
        If message Is Nothing Then Throw New ArgumentNullException("message")
        ' Meldung zusammenbauen
        Dim msg As String = "WARNING:  " + message
        WriteLogEntry(msg)
    End Sub

    ''' <summary>
    ''' Öffnet die Log-Datei am angegebenen Pfad.
    ''' </summary>
    ''' <param name="path">Pfad der Log-Datei.</param>
    Public Sub Open(path As String) Implements ILog.Open
        If path Is Nothing Then Throw New ArgumentNullException("path")
        ' A second Open without Close throws, and the first path is kept.
        If Me.IsOpen Then Throw New InvalidOperationException("Log.Open: Das Logbuch ist bereits geöffnet: " + _LogFilePath)
        ' The path is not checked here, so a bad path fails only at the first write.
        _LogFilePath = path
    End Sub

    ''' <summary>
    ''' Schließt die Log-Datei, falls sie geöffnet war.
    ''' </summary>
    Public Sub Close() Implements ILog.Close
        ' There is nothing to flush, since every entry already closes its file.
        _LogFilePath = String.Empty
    End Sub

    ''' <summary>
    ''' Schreibt eine neue Log-Zeile in die Log-Datei.
    ''' </summary>
    ''' <param name="logEntry">Die Log-Zeile.</param>
    Private Sub WriteLogEntry(logEntry As String)
        ' Log-Datei im Append-Modus öffnen und Eintrag schreiben
        Using sw As New StreamWriter(_LogFilePath, True)
            ' Each entry opens the file in append mode (creating it if missing), writes, and
            ' closes it. Lines reach the disk at once, and IO errors surface in the AddX caller.
            sw.WriteLine(logEntry)
        End Using
    End Sub

#End Region

End Class
