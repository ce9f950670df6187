' Collects a company name and an email address for a customer registration and hands them to the
' caller as a Kunde object. The caller reads Eingabe and Kunde after the form closes. The apply
' button is enabled only while both text boxes hold text and the email contains "@". The button
' checks run on load and on every text change. Log should be assigned before the dialog is shown
' so the initial Kunde receives it. Each button click replaces _Kunde with a new instance built
' with the current log.
Option Explicit On
Option Strict On
Option Infer Off

Public Class frmRegKunde
    ''' <summary>
    ''' Becomes True only in the apply handler. Closing through the window frame leaves it at its
    ''' previous value, which is False for a freshly created form.
    ''' </summary>
    Private _Eingabe As Boolean
    ''' <summary>
    ''' Starts as the instance built in the constructor without a log. Each button click replaces
    ''' it, so callers must read Kunde only after the form has closed.
    ''' </summary>
    Private _Kunde As c.Kunde
    Private _Log As c.LogWriter


    ' ************************************************************************************************
    ' * Sub New																						*
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 18.11.2013				   											*
    ' * Beschreibung		: Konstruktor																*
    ' ************************************************************************************************
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        'Kunde initialisieren
        _Kunde = New c.Kunde(Nothing)

    End Sub


    ' ************************************************************************************************
    ' * Sub Finalize																					*
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 18.11.2013				   											*
    ' * Beschreibung		: Destruktor																*
    ' ************************************************************************************************
    Public Sub Finalize()
        _Log = Nothing
    End Sub


#Region "Instanz Eigenschaften"
    ' ************************************************************************************************
    ' * Eigenschaft Eingabe                                                                           *
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 18.11.2013						   									*
    ' * Beschreibung		: Flag ob Eingabe durchgeführt													*
    ' ************************************************************************************************
    Public ReadOnly Property Eingabe() As Boolean
        Get
            Return _Eingabe
        End Get
    End Property


    ' ************************************************************************************************
    ' * Eigenschaft Kunde                                                                             *
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 18.11.2013						   									*
    ' * Beschreibung		: Kundeninformationen 										*
    ' ************************************************************************************************
    Public ReadOnly Property Kunde() As c.Kunde
        Get
            Return _Kunde
        End Get
    End Property


    ' ************************************************************************************************
    ' * Eigenschaft Log                                                                               *
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 18.11.2013				   											*
    ' * Beschreibung		: Datei für Errorlogging 													*
    ' ************************************************************************************************
    Public Property Log() As c.LogWriter
        Get
            Return _Log
        End Get
        Set(ByVal value As c.LogWriter)
            _Log = value
            ' Forwards the log to whichever Kunde instance is current. Later replacements get _Log
            ' through their constructors, so assigning Log before ShowDialog gives every instance
            ' the same log.
            _Kunde.Log = _Log
        End Set
    End Property


    ' ************************************************************************************************
    ' * Eigenschaft VersionText                                                                       *
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 18.11.2013				   											*
    ' * Beschreibung		: VersionsText wird wieder im lblVersion angezeigt					*
    ' ************************************************************************************************
    Public Property VersionText() As String
        Get
            Return Me.lblVersionText.Text
        End Get
        Set(ByVal value As String)
            Me.lblVersionText.Text = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Cancelling replaces any earlier Kunde with a fresh one that carries only the log. The caller
    ''' therefore sees Eingabe False and none of the typed values.
    ''' </summary>
    Private Sub butAbbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butAbbrechen.Click

        ' * Ende des Dialoges, wenn abbrechen geklickt
        _Eingabe = False

        ' * Kunde-Instanz neu initiialisieren und Log-Property kopieren
        _Kunde = New c.Kunde(_Log)

        ' * Form beenden
        Me.Close()

    End Sub


    ''' <summary>
    ''' The text is trimmed here, but Button_Anpassen tests the untrimmed text. A company name of "
    ''' " therefore enables the button and arrives here as an empty string.
    ''' </summary>
    Private Sub butÜbernehmen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butÜbernehmen.Click

        ' * Flag wird gesetzt, da übernehmen geklickt worden ist
        _Eingabe = True

        ' * Neue Instanz des Kunden erzeugen
        _Kunde = New c.Kunde(Me.txtFirma.Text.Trim, Me.txtEmail.Text.Trim, _Log)

        ' * Formular beenden
        Me.Close()

    End Sub


    Private Sub txtFirma_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirma.TextChanged

        ' Re-evaluates the apply button after every edit, so it reflects the current contents of
        ' both fields.
        Button_Anpassen()

    End Sub


    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged

        Button_Anpassen()

    End Sub


    Private Sub frmRegistrierungKunde_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Runs the check once before the first display. The button therefore starts disabled when
        ' the designer leaves the fields empty.
        Button_Anpassen()

    End Sub


    ' ************************************************************************************************
    ' * Sub Button_Anpassen																		    *
    ' ------------------------------------------------------------------------------------------------
    ' * Datum				: 07.11.2013					   												*
    ' * Beschreibung		: Registrieren Button aktivieren oder deaktivieren entsprechen 
    '                       der Texteingabe.
    '                       Email besitzt auch den  "@" -Sign   am   27.02.2014		     *
    ' ************************************************************************************************
    Private Sub Button_Anpassen()

        ' Example: Firma "Acme" with Email "info" gives False because there is no "@". Email "a@b"
        ' gives True. A lone "@" also passes, since its length is 1 and it contains "@".
        Me.butÜbernehmen.Enabled = (Me.txtFirma.Text.Length > 0 AndAlso
                                    Me.txtEmail.Text.Length > 0 AndAlso
                                    Me.txtEmail.Text.Contains("@"))

    End Sub

End Class
