''' <summary>
''' Beispiel: zeigt die Benutzersteuerelemente von JalroRio auf einem Formular. Jedes liest mit
''' ReadValues die Werte dieses Rechners (Kunde bleibt leer, Lizenz ist eine Testversion von heute).
''' </summary>
Public Class frmBeispiel
    Inherits Form

    Public Sub New()
        Me.Text = "JalroRio - Beispiel"
        Me.ClientSize = New System.Drawing.Size(420, 720)
        Dim Liste As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .AutoScroll = True, .WrapContents = False}
        Me.Controls.Add(Liste)
        For Each Teil As Object In New UserControl() {New ucKunde, New ucLizenz, New ucBios, New ucDiskdrive, New ucIDEController, New ucOperatingSystem, New ucProcessor}
            Teil.ReadValues()
            Liste.Controls.Add(New Label With {.Text = Teil.Name.Substring(2), .AutoSize = True, .Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)})
            Liste.Controls.Add(Teil)
        Next
    End Sub

    <STAThread>
    Shared Sub Main()
        Application.Run(New frmBeispiel)
    End Sub

End Class
