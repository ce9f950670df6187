' Register gates all licence handling behind an activation flag, then creates, stores, loads and
' checks an encrypted registration that binds customer, licence and machine data together. Every
' method except the constructor, Dispose and the two properties first checks _IstAktiviert. Only
' AktivierungSetzen sets it, so that call must come first, and until then each guarded call throws
' MSGUNLIZENSIERT. Creating a registration collects customer data through a dialog and reads
' machine, licence and key data. It encrypts the registration text with _Serialisierung and writes
' it to a .key file the user picks. Validation decrypts such a file and also decrypts the second
' copy held in its key field with the caller's Wert, then compares both copies with each other and
' with the hardware values read now. On failure it shows a dialog, can start a new registration,
' clears activation and throws Unregistered.
Imports System.Text
Imports System.Windows.Forms
Imports JalroRio.c.Exception
Imports JalroRio.e
Imports JalroRio.f
Imports JalroRio.i

Namespace c

    Public Class Register
        Implements IDisposable

        ''' <summary>
        ''' Extension used for the default file name, default extension and filter of both file
        ''' dialogs. The single-argument RegistrierungGültig also uses it to build the fixed name
        ''' Lizenz.key.
        ''' </summary>
        Friend Const EXTENDERLIZENZ As String = ".key"

        ''' <summary>
        ''' Text of every activation-guard exception and of the Unregistered exception thrown when
        ''' validation fails.
        ''' </summary>
        Private Const MSGUNLIZENSIERT As String = "Dieses Produkt ist nicht lizensiert."

        ''' <summary>
        ''' Copied from the program's start parameters; decides whether Log_Initialisieren creates a
        ''' log at all.
        ''' </summary>
        Private _Debug As Boolean
        ''' <summary>
        ''' String form of this class's type GUID. It is shown in the customer dialog, logged, added
        ''' as the last line of every generated key, and compared with the inner copy's Key.Key
        ''' during validation. If the type's GUID changes, existing licence files fail that last
        ''' check.
        ''' </summary>
        Private _GUID As String
        'Aktivierungswert hier eintragen
        Private _AktivierungIntern As New Wert(New Byte(127) {})
        ''' <summary>
        ''' Gate for every guarded method. Only AktivierungSetzen, a failed validation and Dispose
        ''' change it.
        ''' </summary>
        Private _IstAktiviert As Boolean = False
        Private _IstDisposed As Boolean = False
        ''' <summary>
        ''' Starts True and is set back to True at the start of each validation. It takes the
        ''' licence's trial flag only once validation gets past the licence checks, so it reads True
        ''' until a validation has run that far.
        ''' </summary>
        Private _IstTestversion As Boolean = True
        Private _Log As LogWriter
        ''' <summary>
        ''' Days left until expiry, set by a successful date check during validation and reset to 0
        ''' at the start of each validation.
        ''' </summary>
        Private _Restlaufzeit As Long = 0
        'Schlüssel der Serialisierung hier eintragen
        Private _Serialisierung As New Wert(New Byte(31) {})

        ''' <summary>
        ''' _GUID must be set before Log_Initialisieren, because that method writes the GUID to the
        ''' log. Without debug mode no log exists, and the Out calls here do nothing.
        ''' </summary>
        Public Sub New()
            _Debug = Programm.StartParameter.Debug

            _GUID = GetType(Register).GUID.ToString

            Log_Initialisieren()

            Out("Registrierung wurde erfolgreich initialisiert")
        End Sub


#Region " Destruktor "

        ''' <summary>
        ''' Standard dispose pattern: does the managed cleanup and suppresses finalisation.
        ''' </summary>
        Friend Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' Guarded by _IstDisposed, so a second call does nothing. Activation is cleared, so after
        ''' disposal every guarded method throws.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal Disposing As Boolean)
            If _IstDisposed Then Exit Sub
            If Disposing Then
                _IstAktiviert = False : f.Object.Release(_IstAktiviert)
                _AktivierungIntern.Reset() : f.Object.Release(_AktivierungIntern)
                _Serialisierung.Reset() : f.Object.Release(_Serialisierung)
                f.Object.Release(_GUID)
                ' Logged before Log_Deinitialisieren stops the writer, so this message still
                ' reaches the log.
                Out("Registrierung wurde erfolgreich zerstört")
                Log_Deinitialisieren()
            End If
            _IstDisposed = True
        End Sub

#End Region

#Region " Eigenschaften "

        ''' <summary>
        ''' Read-only view of the activation gate, which callers can check before calling guarded
        ''' members to avoid exceptions.
        ''' </summary>
        Public ReadOnly Property IstAktiviert() As Boolean
            Get
                Return _IstAktiviert
            End Get
        End Property

        ''' <summary>
        ''' Settable so a caller can supply its own writer. Out writes to whatever is assigned here,
        ''' Nothing silences all logging, and Dispose stops whichever writer is current at that
        ''' time. Parts created later (Kunde, Lizenz, Rechner, Key, Registrierung) receive the
        ''' current writer.
        ''' </summary>
        Public Property Log() As LogWriter
            Get
                Return _Log
            End Get
            Set(ByVal Value As LogWriter)
                _Log = Value
            End Set
        End Property

#End Region

#Region " Aktivierung "

        ''' <summary>
        ''' Replaces the flag on every call rather than only switching it on. A later call whose
        ''' comparison returns False therefore deactivates the object again.
        ''' </summary>
        Public Sub AktivierungSetzen(ByVal Aktivierung As Wert)
            _IstAktiviert = f.Key.Compare(_AktivierungIntern, Aktivierung)
        End Sub

#End Region

#Region " Registrierung "

        ''' <summary>
        ''' Like every public method here, it checks the gate before handing off to the private
        ''' worker. The workers check it again, which also covers their calls to one another.
        ''' </summary>
        Public Sub RegistrierungErstellen(ByVal ParentForm As Form)
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Registrierung_Erstellen(ParentForm)
        End Sub

        ''' <summary>
        ''' Stores a registration supplied by the caller. The user picks the target file in a save
        ''' dialog, and the registration must pass PrüfungString.
        ''' </summary>
        Public Sub RegistrierungSpeichern(ByVal Registrierung As Registrierung)
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Registrierung_Speichern(Registrierung)
        End Sub

        ''' <summary>
        ''' Meaningful only after RegistrierungGültig has succeeded; before that it returns the
        ''' initial True.
        ''' </summary>
        Public Function IstTestversion() As Boolean
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Return _IstTestversion
        End Function

        ''' <summary>
        ''' Builds a key for the given registration, encrypted with the caller's Wert. The same Wert
        ''' must later be passed to RegistrierungGültig, or the inner copy cannot be decrypted.
        ''' </summary>
        Public Function KeyErzeugen(ByVal Registrierung As Registrierung, ByVal Wert As Wert) As Key
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Return Key_Erzeugen(Registrierung, Wert)
        End Function

        ''' <summary>
        ''' Looks for the file Lizenz.key in the application's startup folder.
        ''' </summary>
        Public Function RegistrierungGültig(ByVal ParentForm As Form, ByVal Wert As Wert) As Boolean
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Dim Pfad As String = System.IO.Path.Combine(Application.StartupPath, "Lizenz" & EXTENDERLIZENZ)

            Return Registrierung_Gültig(ParentForm, Pfad, Wert)
        End Function

        ''' <summary>
        ''' An empty Pfad makes Registrierung_Laden open a file dialog instead of using a fixed
        ''' path.
        ''' </summary>
        Public Function RegistrierungGültig(ByVal ParentForm As Form, ByVal Pfad As String, ByVal Wert As Wert) As Boolean
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Return Registrierung_Gültig(ParentForm, Pfad, Wert)
        End Function

        ''' <summary>
        ''' Passes an empty path, so the user always chooses the file in an open dialog.
        ''' </summary>
        Public Function RegistrierungLaden() As Registrierung
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Return Registrierung_Laden("")
        End Function

        ''' <summary>
        ''' Takes plain registration text; unlike loading from a file, nothing is decrypted here.
        ''' </summary>
        Public Function RegistrierungÜbernehmen(ByVal LizenzText As String) As Registrierung
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Return Registrierung_Übernehmen(LizenzText)
        End Function


        ''' <summary>
        ''' Days left as found by the last validation, or 0 if none has succeeded.
        ''' </summary>
        Public Function Restlaufzeit() As Long
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Return _Restlaufzeit
        End Function

#End Region

#Region " Interne Methoden "

        ''' <summary>
        ''' Reads the debug flag again, so the decision matches the start parameters at call time.
        ''' Outside debug mode _Log stays as it is, which is Nothing unless the Log property was
        ''' assigned.
        ''' </summary>
        Private Sub Log_Initialisieren()
            _Debug = Programm.StartParameter.Debug

            If _Debug Then
                _Log = New LogWriter
                _Log.Header = "Log-Datei Registrierung im Debug-Modus"
                _Log.Footer = "Log abgeschlossen"
                ' Existing log content is kept and new entries are added after it, without
                ' timestamps.
                _Log.Überschreiben = False
                _Log.Verzeichnis = Application.StartupPath
                _Log.Dateiname = "Lizenz" & ".Log"
                _Log.Extender = "txt"
                _Log.Zeitstempel = False
                _Log.Start()
                Out("GUID = " & _GUID)
            End If
        End Sub

        ''' <summary>
        ''' Nothing to stop when no writer exists, for example outside debug mode.
        ''' </summary>
        Private Sub Log_Deinitialisieren()
            If _Log IsNot Nothing Then
                _Log.Stop()
                f.Object.Release(_Log)
            End If
        End Sub

        ''' <summary>
        ''' Silently drops the text when no writer exists, so callers never need to check for a log.
        ''' </summary>
        Private Sub Out(ByVal Text As String)
            If _Log IsNot Nothing Then
                _Log.Add(Text)
            End If
        End Sub


        ''' <summary>
        ''' Runs in a fixed order: customer dialog, machine data, licence data, key data. Each part
        ''' must pass PrüfungString before the next is read. The assembled registration is then
        ''' checked, saved through a save dialog and followed by a notice dialog. Any failure is
        ''' logged and rethrown as a plain System.Exception with the same message.
        ''' </summary>
        Private Sub Registrierung_Erstellen(ByVal ParentForm As Form)
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird erstellt...")

            Dim Key As Key
            Dim Kunde As Kunde
            Dim Lizenz As Lizenz
            Dim Rechner As Rechner
            Dim Registrierung As New Registrierung(_Log)

            Try
                'Kunde
                Kunde = Kunde_Ermitteln(ParentForm)
                If Not Kunde.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Kundendaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Rechner
                Rechner = Rechner_Ermitteln()
                If Not Rechner.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Rechnerdaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Lizenz
                Lizenz = Lizenz_Ermitteln()
                If Not Lizenz.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Lizenzdaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Key
                Key = KeyLeer_Ermitteln()
                If Not Key.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Keydaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                ' All four parts are assigned before the combined PrüfungString check, which runs
                ' on the whole registration.
                With Registrierung
                    .Kunde = Kunde
                    .Lizenz = Lizenz
                    .Rechner = Rechner
                    .Key = Key
                End With

                'Registrierungsdaten prüfen
                If Not Registrierung.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Registrierungsdaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Speichern
                Registrierung_Speichern(Registrierung)

                'Hinweis anzeigen
                RegistrierungHinweis_Zeigen(ParentForm)
            Catch ex As System.Exception
                ' The original exception type is not kept; callers get only System.Exception with
                ' the same message.
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception(ex.Message)
            End Try

            ' Reached only when every step succeeded, because the catch block always rethrows.
            f.Object.Release(Kunde)
            f.Object.Release(Lizenz)
            f.Object.Release(Rechner)
            f.Object.Release(Key)
            f.Object.Release(Registrierung)

            Out("...abgeschlossen")
        End Sub

        ''' <summary>
        ''' The second argument False to StreamWriter overwrites an existing file instead of
        ''' appending. The text is written as UTF-8 with WriteLine, which adds a line terminator
        ''' after it.
        ''' </summary>
        Private Sub RegistrierungDatei_Speichern(ByVal Dateiname As String, ByVal TextSerialisierung As String)
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierungs-Datei wird gespeichert...")

            Try
                Using Writer As New IO.StreamWriter(Dateiname, False, Encoding.UTF8)
                    Writer.WriteLine(TextSerialisierung)
                    Writer.Flush()
                    Writer.Close()
                End Using
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                ' IO errors such as a missing folder or denied access come back with a German
                ' context line in front of the original message.
                Throw New System.Exception("Fehler beim Speichern der Registrierungsdatei:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")
        End Sub

        ''' <summary>
        ''' Shows the notice as a modal dialog over ParentForm. It runs only after the registration
        ''' file has been written.
        ''' </summary>
        Private Sub RegistrierungHinweis_Zeigen(ByVal ParentForm As Form)
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierungshinweis wird angezeigt...")

            Try
                Dim Form As New frmRegHinweis
                Form.ShowDialog(ParentForm)
                f.Object.Release(Form)
            Catch ex As System.Exception
                Out("...Abbrucht mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Anzeige des Registrierungshinweises:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")
        End Sub

        ''' <summary>
        ''' Checks the registration and asks for a file name. It then encrypts
        ''' Registrierung.ToString with _Serialisierung, writes the file and checks that the file
        ''' exists. Any failed step throws, and the catch block logs it and rethrows with the same
        ''' message.
        ''' </summary>
        Private Sub Registrierung_Speichern(ByVal Registrierung As Registrierung)
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird gespeichert...")

            Dim Dateiname As String = ""
            Dim TextSerialisierung As String = ""

            Try
                'Registrierungsdaten prüfen
                If Not Registrierung.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Registrierungsdaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Dateiname ermitteln
                Dateiname = DateinameSpeichern_Ermitteln()
                ' An empty name means the save dialog was cancelled.
                If Dateiname.Length = 0 Then
                    Throw New System.Exception("Fehler bei der Ermittlung des Dateinamens:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Serialisieren
                TextSerialisierung = Text_Serialisieren(Registrierung.ToString, _Serialisierung)
                ' Text_Serialisieren returns an empty string instead of throwing when encryption
                ' fails, so this check turns that into an error.
                If TextSerialisierung.Length = 0 Then
                    Throw New System.Exception("Fehler bei der Serialisierung:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Speichern
                RegistrierungDatei_Speichern(Dateiname, TextSerialisierung)

                'Existenzprüfung
                If Not IO.File.Exists(Dateiname) Then
                    Throw New System.Exception("Fehler bei der Speicherung der Registrierung:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception(ex.Message)
            End Try

            f.Object.Release(Dateiname)
            f.Object.Release(Registrierung)
            f.Object.Release(TextSerialisierung)

            Out("...abgeschlossen")
        End Sub

        ''' <summary>
        ''' Returns an empty string when the user cancels. CheckFileExists means the dialog only
        ''' accepts files that already exist.
        ''' </summary>
        Private Function DateinameLaden_Ermitteln() As String
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Dateiname der zu ladenden Lizenz-Datei wird ermittelt...")

            Dim Dateiname As String = ""

            Try
                Dim Dialog As New OpenFileDialog
                With Dialog
                    .AddExtension = True
                    .CheckFileExists = True
                    .CheckPathExists = True
                    .DefaultExt = EXTENDERLIZENZ
                    .FileName = "Lizenz" & EXTENDERLIZENZ
                    .Filter = "Lizenz-Datei|*" & EXTENDERLIZENZ
                    ' Only an OK result takes the chosen name; any other result leaves Dateiname
                    ' empty.
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dateiname = .FileName
                    End If
                End With
                f.Object.Release(Dialog)

                Out("Dateiname ermittelt: " & Dateiname)
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Ermittlung des Dateinamens:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Dateiname
        End Function

        ''' <summary>
        ''' Same dialog settings as for loading, but without CheckFileExists, so a new file name is
        ''' allowed.
        ''' </summary>
        Private Function DateinameSpeichern_Ermitteln() As String
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Dateiname der zu speichernden Lizenz-Datei wird ermittelt...")

            Dim Dateiname As String = ""

            Try
                Dim Dialog As New SaveFileDialog
                With Dialog
                    .AddExtension = True
                    .CheckPathExists = True
                    .DefaultExt = EXTENDERLIZENZ
                    .FileName = "Lizenz" & EXTENDERLIZENZ
                    .Filter = "Lizenz-Datei|*" & EXTENDERLIZENZ
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dateiname = .FileName
                    End If
                End With
                f.Object.Release(Dialog)

                Out("Dateiname ermittelt: " & Dateiname)
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Ermittlung des Dateinamens:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Dateiname
        End Function


        ''' <summary>
        ''' Each part must pass PrüfungKey before the key text is built. The text has one ToKey line
        ''' each for customer, licence and machine, then a final line with _GUID, which validation
        ''' expects to find as the inner copy's Key.Key. The resulting key is only returned; the
        ''' caller decides where to store it.
        ''' </summary>
        Private Function Key_Erzeugen(ByVal Registrierung As Registrierung, ByVal Wert As Wert) As Key
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Key wird erzeugt...")

            Dim Key As New Key(_Log)

            Try
                With Registrierung
                    If Not .Kunde.PrüfungKey Then
                        Throw New System.Exception("Fehler bei der Erzeugung des Schlüssels:" & vbNewLine & "Die Kunden-Daten sind nicht korrekt")
                    End If

                    If Not .Lizenz.PrüfungKey Then
                        Throw New System.Exception("Fehler bei der Erzeugung des Schlüssels:" & vbNewLine & "Die Lizenz-Daten sind nicht korrekt")
                    End If

                    If Not .Rechner.PrüfungKey Then
                        Throw New System.Exception("Fehler bei der Erzeugung des Schlüssels:" & vbNewLine & "Die Rechner-Daten sind nicht korrekt")
                    End If

                    Dim Text As String = ""
                    Text += .Kunde.ToKey & vbNewLine
                    Text += .Lizenz.ToKey() & vbNewLine
                    Text += .Rechner.ToKey() & vbNewLine
                    Text += "Key = " & _GUID

                    ' Key.Key holds ciphertext under Wert, not plain text.
                    Key.Key = Text_Serialisieren(Text, Wert)

                    ' If the encrypted result fails PrüfungKey, for example because
                    ' Text_Serialisieren returned an empty string, ReadValues runs on the key
                    ' before the exception is raised.
                    If Not Key.PrüfungKey Then
                        Key.ReadValues()
                        Throw New System.Exception("Fehler bei der Erzeugung des Schlüssels:" & vbNewLine & "Die erzeugten Key-Daten sind nicht korrekt")
                    End If
                End With

                Out("Key wurde erfolgreich erzeugt")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception(ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Key
        End Function

        ''' <summary>
        ''' Creates a Key and fills it through ReadValues only. Registrierung_Erstellen uses it as
        ''' the key part of a new registration.
        ''' </summary>
        Private Function KeyLeer_Ermitteln() As Key
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Leerer Key wird erzeugt...")

            Dim Key As New Key(_Log)

            Try
                Key.ReadValues()

                Out("Key wurde erfolgreich ermittelt")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Ermittlung der Keydaten:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Key
        End Function

        ''' <summary>
        ''' The dialog gets _GUID as its version text. The dialog's Kunde replaces the fresh one
        ''' only when Eingabe is True; otherwise the empty Kunde is returned.
        ''' </summary>
        Private Function Kunde_Ermitteln(ByVal ParentForm As Form) As Kunde
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Kunde wird ermittelt...")

            Dim Kunde As New Kunde(_Log)
            Try
                Dim Form As New frmRegKunde
                With Form
                    .VersionText = _GUID
                    .ShowDialog(ParentForm)
                    If .Eingabe Then
                        Kunde = Form.Kunde
                    End If
                End With
                f.Object.Release(Form)

                Out("Kunde wurde erfolgreich ermittelt")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Ermittlung der Kundendaten:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Kunde
        End Function

        ''' <summary>
        ''' Fills the licence data through ReadValues and wraps any error with a licence-specific
        ''' message.
        ''' </summary>
        Private Function Lizenz_Ermitteln() As Lizenz
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Lizenz wird ermittelt...")

            Dim Lizenz As New Lizenz(_Log)

            Try
                Lizenz.ReadValues()

                Out("Lizenz wurde erfolgreich ermittelt")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Ermittlung der Lizenzdaten:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Lizenz
        End Function

        ''' <summary>
        ''' Fills the machine data through ReadValues and wraps any error with a machine-specific
        ''' message.
        ''' </summary>
        Private Function Rechner_Ermitteln() As Rechner
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Rechner wird ermittelt...")

            Dim Rechner As New Rechner(_Log)

            Try
                Rechner.ReadValues()

                Out("Rechner wurde erfolgreich ermittelt")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler bei der Ermittlung der Rechnerdaten:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Rechner
        End Function


        ''' <summary>
        ''' Resets the trial flag and remaining days first, so a failed check leaves them at True
        ''' and 0. The checks run in a fixed order, and the first mismatch throws, which the local
        ''' catch only logs. Errors from Registrierung_Laden, such as a missing or undecryptable
        ''' file, end up there too. The method therefore returns only True. Every failure goes to
        ''' the unlicensed path after the catch block and ends in an exception.
        ''' </summary>
        Private Function Registrierung_Gültig(ByVal ParentForm As Form, ByVal Pfad As String, ByVal Wert As Wert) As Boolean
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird auf Gültigkeit geprüft...")

            Dim Result As Boolean = False
            _IstTestversion = True
            _Restlaufzeit = 0

            Dim KopieRegistrierung As Registrierung = Nothing
            Dim KopieRegKopie As Registrierung = Nothing
            Dim B_KopieRegistrierung_PrüfungKey As Boolean = False
            Dim B_Kunden_Gleich As Boolean = False
            Dim B_Lizenz_Gleich As Boolean = False
            Dim B_Gültigkeit_Gleich As Boolean = False
            Dim B_Prozessor_Gleich As Boolean = False
            Dim B_Bios_Gleich As Boolean = False
            Dim B_IDEController_Gleich As Boolean = False
            Dim B_Diskdrive_Gleich As Boolean = False
            Dim B_OperatingSystem_Gleich As Boolean = False
            Dim B_Rechner_Gleich As Boolean = False
            Dim B_Key_Gleich As Boolean = False

            Try
                'Prüfung auf Gültigkeit Registrierung-Key
                KopieRegistrierung = Registrierung_Laden(Pfad)
                ' The file's Key.Key holds a second copy of the registration, encrypted with the
                ' caller's Wert rather than _Serialisierung. Every check below compares the outer
                ' file (KopieRegistrierung) with this inner copy (KopieRegKopie), and the hardware
                ' checks also compare both with the values read now. A Wert that fails to decrypt
                ' yields an empty string here, not an exception.
                KopieRegKopie = Registrierung_Wrappen(Text_Deserialisieren(KopieRegistrierung.Key.Key, Wert))
                ' Both the outer file and the decrypted inner copy must pass PrüfungKey. A wrong
                ' Wert gives an empty inner text, and whether wrapping it fails or its check
                ' fails, the result is the unlicensed path.
                If KopieRegistrierung.PrüfungKey AndAlso KopieRegKopie.PrüfungKey Then
                    B_KopieRegistrierung_PrüfungKey = True
                Else
                    Throw New System.Exception("Erste Prüfung des Keys fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit Kunde
                If KopieRegistrierung.Kunde.ToKey = KopieRegKopie.Kunde.ToKey Then
                    B_Kunden_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des Kunden fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit Lizenz
                If (KopieRegistrierung.Lizenz.ToKey = KopieRegKopie.Lizenz.ToKey) AndAlso (KopieRegistrierung.Lizenz.Produkt = Application.ProductName AndAlso KopieRegKopie.Lizenz.Produkt = Application.ProductName) AndAlso (Programm.Version.Main(KopieRegistrierung.Lizenz.Version) = Programm.Version.Main(Application.ProductVersion) AndAlso Programm.Version.Main(KopieRegKopie.Lizenz.Version) = Programm.Version.Main(Application.ProductVersion)) Then
                    B_Lizenz_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung der Lizenz fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit Registrierung-GültigkeitsDatum
                _IstTestversion = KopieRegistrierung.Lizenz.Testversion Or KopieRegKopie.Lizenz.Testversion
                ' Both validity dates are parsed with CDate even for trials, so they must be
                ' readable dates. A value that fails to parse throws and ends in the unlicensed
                ' path.
                Dim DatumGültigkeit1 As Date = CDate(KopieRegistrierung.Lizenz.DatumGültigkeit)
                Dim DatumGültigkeit2 As Date = CDate(KopieRegKopie.Lizenz.DatumGültigkeit)
                If _IstTestversion Then
                    ' For trials the expiry is recalculated as registration date plus 30 days, and
                    ' the stored validity date is ignored. Example: registered on day D, the last
                    ' valid day is D + 30.
                    DatumGültigkeit1 = DateAdd(DateInterval.Day, 30, CDate(KopieRegistrierung.Lizenz.DatumRegistrierung))
                    DatumGültigkeit2 = DateAdd(DateInterval.Day, 30, CDate(KopieRegKopie.Lizenz.DatumRegistrierung))
                End If
                ' Both dates must give the same text and must not lie in the past. DateDiff from
                ' Today to the expiry counts days, so the expiry day itself still gives 0 and
                ' passes. The next day gives −1 and fails.
                If DatumGültigkeit1.ToString.Length > 0 AndAlso DatumGültigkeit2.ToString.Length > 0 AndAlso DatumGültigkeit1.ToString = DatumGültigkeit2.ToString AndAlso DateDiff(DateInterval.Day, Today, DatumGültigkeit1) >= 0 AndAlso DateDiff(DateInterval.Day, Today, DatumGültigkeit2) >= 0 Then
                    B_Gültigkeit_Gleich = True

                    ' Example: an expiry 10 days after today gives _Restlaufzeit = 10; on the
                    ' expiry day it is 0.
                    _Restlaufzeit = DateDiff(DateInterval.Day, Today, DatumGültigkeit1)
                Else
                    Throw New System.Exception("Erste Prüfung des Gültigkeitsdatums fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit Prozessor
                Dim ProcessorID As String = RegisterManagement.Processor.ProcessorID(_Log)
                Dim ProcessorName As String = RegisterManagement.Processor.Name(_Log)
                Dim ProcessorUUID As String = RegisterManagement.Processor.UUID(_Log)

                If (ProcessorID = KopieRegistrierung.Rechner.Processor.ProcessorID AndAlso ProcessorID = KopieRegKopie.Rechner.Processor.ProcessorID) AndAlso (ProcessorName = KopieRegistrierung.Rechner.Processor.Name AndAlso ProcessorName = KopieRegKopie.Rechner.Processor.Name) AndAlso (ProcessorUUID = KopieRegistrierung.Rechner.Processor.UUID AndAlso ProcessorUUID = KopieRegKopie.Rechner.Processor.UUID) Then
                    B_Prozessor_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des Prozessors fehlgeschlagen")
                End If


                'Prüfung auf Gleichheit Bios
                Dim BiosManufacturer As String = RegisterManagement.Bios.Manufacturer(Log)
                Dim BiosSerialNumber As String = RegisterManagement.Bios.SerialNumber(Log)
                Dim BiosSMBiosVersion As String = RegisterManagement.Bios.SMBiosVersion(Log)
                If (BiosManufacturer = KopieRegistrierung.Rechner.Bios.Manufacturer AndAlso BiosManufacturer = KopieRegKopie.Rechner.Bios.Manufacturer) AndAlso (BiosSerialNumber = KopieRegistrierung.Rechner.Bios.SerialNumber AndAlso BiosSerialNumber = KopieRegKopie.Rechner.Bios.SerialNumber) AndAlso (BiosSMBiosVersion = KopieRegistrierung.Rechner.Bios.SMBiosVersion AndAlso BiosSMBiosVersion = KopieRegKopie.Rechner.Bios.SMBiosVersion) Then
                    B_Bios_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des Bios fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit IDEController
                Dim IDEControllerName As String = RegisterManagement.IDEController.Name(Log)
                Dim IDEControllerCaption As String = RegisterManagement.IDEController.Caption(Log)
                Dim IDEControllerDeviceID As String = RegisterManagement.IDEController.DeviceID(Log)
                If (IDEControllerName = KopieRegistrierung.Rechner.IDEController.Name AndAlso IDEControllerName = KopieRegKopie.Rechner.IDEController.Name) AndAlso (IDEControllerCaption = KopieRegistrierung.Rechner.IDEController.Caption AndAlso IDEControllerCaption = KopieRegKopie.Rechner.IDEController.Caption) AndAlso (IDEControllerDeviceID = KopieRegistrierung.Rechner.IDEController.DeviceID AndAlso IDEControllerDeviceID = KopieRegKopie.Rechner.IDEController.DeviceID) Then
                    B_IDEController_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des IDE-Controllers fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit Diskdrive
                Dim DiskDriveSignature As String = RegisterManagement.Diskdrive.Signature(Log)
                Dim DiskDriveCaption As String = RegisterManagement.Diskdrive.Caption(Log)
                Dim DiskDriveDeviceID As String = RegisterManagement.Diskdrive.DeviceID(Log)
                If (DiskDriveSignature = KopieRegistrierung.Rechner.DiskDrive.Signature AndAlso DiskDriveSignature = KopieRegKopie.Rechner.DiskDrive.Signature) AndAlso (DiskDriveCaption = KopieRegistrierung.Rechner.DiskDrive.Caption AndAlso DiskDriveCaption = KopieRegKopie.Rechner.DiskDrive.Caption) AndAlso (DiskDriveDeviceID = KopieRegistrierung.Rechner.DiskDrive.DeviceID AndAlso DiskDriveDeviceID = KopieRegKopie.Rechner.DiskDrive.DeviceID) Then
                    B_Diskdrive_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des DiskDrives fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit OperatingSystem
                Dim RootDriveOperatingSystemName As String = RegisterManagement.OperatingSystem.Name(Log)
                Dim RootDriveOperatingSystemInstallDate As String = RegisterManagement.OperatingSystem.InstallDate(Log)
                Dim RootDriveOperatingSystemCountryCode As String = RegisterManagement.OperatingSystem.CountryCode(Log)
                If (RootDriveOperatingSystemName = KopieRegistrierung.Rechner.OperatingSystem.Name AndAlso RootDriveOperatingSystemName = KopieRegKopie.Rechner.OperatingSystem.Name) AndAlso (RootDriveOperatingSystemInstallDate = KopieRegistrierung.Rechner.OperatingSystem.InstallDate AndAlso RootDriveOperatingSystemInstallDate = KopieRegKopie.Rechner.OperatingSystem.InstallDate) AndAlso (RootDriveOperatingSystemCountryCode = KopieRegistrierung.Rechner.OperatingSystem.CountryCode AndAlso RootDriveOperatingSystemCountryCode = KopieRegKopie.Rechner.OperatingSystem.CountryCode) Then
                    B_OperatingSystem_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des OperatingSystems fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit Rechner
                If KopieRegistrierung.Rechner.ToKey = KopieRegKopie.Rechner.ToKey Then
                    B_Rechner_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des Rechners fehlgeschlagen")
                End If

                'Prüfung auf Gleichheit GUID
                If KopieRegKopie.Key.Key = _GUID Then
                    B_Key_Gleich = True
                Else
                    Throw New System.Exception("Erste Prüfung des Keys fehlgeschlagen")
                End If



                ' Every earlier check throws on mismatch, so this combined test is reached only
                ' with each flag set.
                If B_KopieRegistrierung_PrüfungKey AndAlso B_Kunden_Gleich AndAlso B_Lizenz_Gleich AndAlso B_Gültigkeit_Gleich AndAlso B_Prozessor_Gleich AndAlso B_Bios_Gleich AndAlso B_IDEController_Gleich AndAlso B_Diskdrive_Gleich AndAlso B_OperatingSystem_Gleich AndAlso B_Rechner_Gleich AndAlso B_Key_Gleich Then
                    Result = True
                Else
                    Throw New System.Exception("Ein oder mehrere Prüfungen sind fehlgeschlagen")
                End If

                Out("Registrierung wurde erfolgreich geprüft. Gültig: " & Grammatik.Wort.Get(Result))
            Catch ex As System.Exception
                Out("Prüfung der Registrierung fehlgeschlagen: " & ex.Message)
            End Try

            f.Object.Release(KopieRegistrierung)
            f.Object.Release(KopieRegKopie)
            f.Object.Release(B_KopieRegistrierung_PrüfungKey)
            f.Object.Release(B_Kunden_Gleich)
            f.Object.Release(B_Lizenz_Gleich)
            f.Object.Release(B_Gültigkeit_Gleich)
            f.Object.Release(B_Prozessor_Gleich)
            f.Object.Release(B_Bios_Gleich)
            f.Object.Release(B_IDEController_Gleich)
            f.Object.Release(B_Diskdrive_Gleich)
            f.Object.Release(B_OperatingSystem_Gleich)
            f.Object.Release(B_Rechner_Gleich)
            f.Object.Release(B_Key_Gleich)

            'Prüfung auf Gültigkeit Registrierung
            If Not Result Then
                Dim Form As New frmRegUnlizensiert
                Form.ShowDialog(ParentForm)
                If Form.Aktivieren Then
                    Registrierung_Erstellen(ParentForm)
                End If
                f.Object.Release(Form)
                ' From here on every guarded method throws until AktivierungSetzen succeeds again.
                _IstAktiviert = False
                Out("...Abbruch mit Fehler: " & MSGUNLIZENSIERT)
                Throw New Exception.Unregistered(MSGUNLIZENSIERT)
            End If

            Out("...abgeschlossen")

            Return Result
        End Function

        ''' <summary>
        ''' Uses Pfad when it is not empty, otherwise asks through the open dialog. It reads the
        ''' file, decrypts it with _Serialisierung, wraps the text into a Registrierung and checks
        ''' it with PrüfungString. Each step reports failure as an exception, which the catch block
        ''' logs and rethrows with the same message.
        ''' </summary>
        Private Function Registrierung_Laden(ByVal Pfad As String) As Registrierung
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird geladen...")

            Dim Dateiname As String = ""
            Dim Registrierung As New Registrierung(_Log)
            Dim TextRegistrierung As String
            Dim TextSerialisierung As String

            Try
                'Dateiname ermitteln
                If Pfad.Length > 0 Then
                    Dateiname = Pfad
                Else
                    Dateiname = DateinameLaden_Ermitteln()
                End If

                If Dateiname.Length = 0 Then
                    Throw New System.Exception("Fehler bei der Ermittlung des Dateinamens:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Laden
                TextSerialisierung = RegistrierungDatei_Laden(Dateiname)
                If TextSerialisierung.Length <= 0 Then
                    Throw New System.Exception("Fehler beim Laden der Registrierung:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Deserialisieren
                TextRegistrierung = Text_Deserialisieren(TextSerialisierung, _Serialisierung)
                If TextRegistrierung.Length = 0 Then
                    Throw New System.Exception("Fehler bei der Deserialisierung:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                'Wrappen
                Registrierung = Registrierung_Wrappen(TextRegistrierung)

                'Registrierungsdaten prüfen
                If Not Registrierung.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Registrierungsdaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                Out("Registrierung erfolgreich geladen")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception(ex.Message)
            End Try

            f.Object.Release(Dateiname)
            f.Object.Release(TextSerialisierung)
            f.Object.Release(TextRegistrierung)

            Out("...abgeschlossen")

            Return Registrierung
        End Function

        ''' <summary>
        ''' Parses LizenzText directly into a Registrierung and requires it to pass PrüfungString;
        ''' any failure is logged and rethrown with the same message.
        ''' </summary>
        Private Function Registrierung_Übernehmen(ByVal LizenzText As String) As Registrierung
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird übernommen...")

            Dim Registrierung As New Registrierung(_Log)

            Try
                Registrierung = Registrierung_Wrappen(LizenzText)

                'Registrierungsdaten prüfen
                If Not Registrierung.PrüfungString Then
                    Throw New System.Exception("Fehler bei der Ermittlung der Registrierungsdaten:" & vbNewLine & "Die Prüfung ist fehlgeschlagen")
                End If

                Out("Registrierung erfolgreich übernommen")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception(ex.Message)
            End Try

            Out("...abgeschlossen")

            Return Registrierung
        End Function

        ''' <summary>
        ''' Passes the text and an empty dictionary to f.Config.Erzeugen and builds the
        ''' Registrierung from the returned dictionary. Any error is rethrown with a wrapping
        ''' message, and in that case the Clear below is never reached.
        ''' </summary>
        Private Function Registrierung_Wrappen(ByVal TextRegistrierung As String) As Registrierung
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird gewrapped...")

            Dim Config As New Dictionary(Of String, String)
            Dim Registrierung As Registrierung = Nothing

            Try
                Config = f.Config.Erzeugen(TextRegistrierung, Config)
                Registrierung = New Registrierung(Config, _Log)

                Out("Registrierung erfolgreich gewrapped")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler beim Wrappen der Registrierungsdatei:" & vbNewLine & ex.Message)
            End Try

            Config.Clear()
            f.Object.Release(Config)

            Out("...abgeschlossen")

            Return Registrierung
        End Function


        ''' <summary>
        ''' Reads the whole file as UTF-8 through File.Load.ToString and rethrows read errors with a
        ''' loading context line.
        ''' </summary>
        Private Function RegistrierungDatei_Laden(ByVal Dateiname As String) As String
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierungsdatei wird geladen...")

            Dim TextSerialisierung As String

            Try
                TextSerialisierung = File.Load.ToString(Dateiname, Encoding.UTF8)
                Out("Registrierungsdatei erfolgreich geladen")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                Throw New System.Exception("Fehler beim Laden der Registrierungsdatei:" & vbNewLine & ex.Message)
            End Try

            Out("...abgeschlossen")

            Return TextSerialisierung
        End Function

        ''' <summary>
        ''' Trims carriage returns and spaces from both ends of the input, then decrypts it with the
        ''' cryptographer clsCryptoFactory returns for CryptographerType.Rijndeal and Wert. Any
        ''' exception, including a wrong key or malformed input, is logged and turned into an empty
        ''' result, so callers must test for an empty string instead of catching.
        ''' </summary>
        Private Function Text_Deserialisieren(ByVal TextSerialisierung As String, ByVal Wert As Wert) As String
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird deserialisiert...")

            Dim TextRegistrierung As String = ""

            TextSerialisierung = TextSerialisierung.Trim({ChrW(13), ChrW(32)})
            Try
                Dim Kryptograph As ICryptographer = clsCryptoFactory.GetCryptographer(CryptographerType.Rijndeal, Wert)
                TextRegistrierung = Kryptograph.Decrypt(TextSerialisierung)

                Kryptograph = Nothing

                Out("Deserialisierung erfolgreich")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                TextRegistrierung = String.Empty
                Return TextRegistrierung
            End Try

            Out("...abgeschlossen")

            Return TextRegistrierung
        End Function

        ''' <summary>
        ''' Works like Text_Deserialisieren in reverse: it trims carriage returns and spaces from
        ''' both ends before encrypting. For example, " A B \r" is encrypted as "A B", so those edge
        ''' characters never come back on decryption. Failure returns an empty string and is not
        ''' thrown.
        ''' </summary>
        Private Function Text_Serialisieren(ByVal TextSerialisierung As String, ByVal Wert As Wert) As String
            If Not _IstAktiviert Then Throw New System.Exception(MSGUNLIZENSIERT)

            Out("Registrierung wird serialisiert...")

            Dim TextVerschlüsselung As String = String.Empty

            TextSerialisierung = TextSerialisierung.Trim({ChrW(13), ChrW(32)})
            Try
                Dim Kryptograph As ICryptographer = clsCryptoFactory.GetCryptographer(CryptographerType.Rijndeal, Wert)
                TextVerschlüsselung = Kryptograph.Encrypt(TextSerialisierung)

                Kryptograph = Nothing

                Out("Serialisierung erfolgreich")
            Catch ex As System.Exception
                Out("...Abbruch mit Fehler: " & ex.Message)
                TextVerschlüsselung = String.Empty
                Return TextVerschlüsselung
            End Try

            Out("...abgeschlossen")

            Return TextVerschlüsselung
        End Function

#End Region

    End Class

End Namespace
