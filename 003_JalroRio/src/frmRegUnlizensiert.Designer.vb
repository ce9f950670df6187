<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegUnlizensiert
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegUnlizensiert))
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.butSchließen = New System.Windows.Forms.Button()
        Me.lblEmailTo = New System.Windows.Forms.LinkLabel()
        Me.butAktivieren = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(24, 125)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(452, 80)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = resources.GetString("lblInfo.Text")
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butSchließen
        '
        Me.butSchließen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSchließen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butSchließen.Location = New System.Drawing.Point(347, 255)
        Me.butSchließen.Name = "butSchließen"
        Me.butSchließen.Size = New System.Drawing.Size(130, 36)
        Me.butSchließen.TabIndex = 5
        Me.butSchließen.Text = "Schließen"
        Me.butSchließen.UseVisualStyleBackColor = True
        '
        'lblEmailTo
        '
        Me.lblEmailTo.ActiveLinkColor = System.Drawing.Color.MediumBlue
        Me.lblEmailTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmailTo.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailTo.LinkColor = System.Drawing.Color.MediumBlue
        Me.lblEmailTo.Location = New System.Drawing.Point(23, 205)
        Me.lblEmailTo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 20)
        Me.lblEmailTo.Name = "lblEmailTo"
        Me.lblEmailTo.Size = New System.Drawing.Size(454, 20)
        Me.lblEmailTo.TabIndex = 7
        Me.lblEmailTo.TabStop = True
        Me.lblEmailTo.Text = "info@softwarehaus.example"
        Me.lblEmailTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butAktivieren
        '
        Me.butAktivieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAktivieren.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAktivieren.Location = New System.Drawing.Point(23, 255)
        Me.butAktivieren.Name = "butAktivieren"
        Me.butAktivieren.Size = New System.Drawing.Size(130, 36)
        Me.butAktivieren.TabIndex = 8
        Me.butAktivieren.Text = "Aktivieren"
        Me.butAktivieren.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Image = My.Resources.Resources.Logo
        Me.picLogo.Location = New System.Drawing.Point(160, 23)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(317, 50)
        Me.picLogo.TabIndex = 9
        Me.picLogo.TabStop = False
        '
        'frmRegUnlizensiert
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 314)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.butAktivieren)
        Me.Controls.Add(Me.lblEmailTo)
        Me.Controls.Add(Me.butSchließen)
        Me.Controls.Add(Me.lblInfo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegUnlizensiert"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrierung"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblInfo As System.Windows.Forms.Label
    Private WithEvents butSchließen As System.Windows.Forms.Button
    Friend WithEvents lblEmailTo As System.Windows.Forms.LinkLabel
    Private WithEvents butAktivieren As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
End Class
