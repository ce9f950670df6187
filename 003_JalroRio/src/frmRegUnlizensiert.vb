Option Explicit On
Option Strict On
Option Infer Off

Public Class frmRegUnlizensiert
    ''' <summary>
    ''' This is set only by the Aktivieren button. Closing through Schließen or the window leaves it
    ''' False.
    ''' </summary>
    Private _Aktivieren As Boolean


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Public ReadOnly Property Aktivieren() As Boolean
        Get
            Return _Aktivieren
        End Get
    End Property

    Private Sub butAktivieren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butAktivieren.Click

        ' * Nutzer möchte Lizenzieren
        _Aktivieren = True

        ' * Formular beenden
        Close()

    End Sub

    Private Sub butSchließen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butSchließen.Click

        ' * Formular beenden
        Close()

    End Sub

    Private Sub lblEmailTo_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lblEmailTo.LinkClicked

        ' *Emailform öffnen
        Cursor = Cursors.WaitCursor
        ' Opens the system's default mail handler with the link text as the address.
        System.Diagnostics.Process.Start("mailto:" & lblEmailTo.Text)
        Cursor = Cursors.Default

    End Sub

End Class
