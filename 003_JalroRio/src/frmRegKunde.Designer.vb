<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegKunde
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
        Me.lblFirma = New System.Windows.Forms.Label()
        Me.txtFirma = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.butÜbernehmen = New System.Windows.Forms.Button()
        Me.butAbbrechen = New System.Windows.Forms.Button()
        Me.lblVersionText = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFirma
        '
        Me.lblFirma.AutoSize = True
        Me.lblFirma.BackColor = System.Drawing.Color.Transparent
        Me.lblFirma.Location = New System.Drawing.Point(24, 173)
        Me.lblFirma.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFirma.Name = "lblFirma"
        Me.lblFirma.Size = New System.Drawing.Size(53, 20)
        Me.lblFirma.TabIndex = 0
        Me.lblFirma.Text = "Firma:"
        '
        'txtFirma
        '
        Me.txtFirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirma.Location = New System.Drawing.Point(148, 170)
        Me.txtFirma.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFirma.MaxLength = 100
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(328, 26)
        Me.txtFirma.TabIndex = 1
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.Location = New System.Drawing.Point(148, 206)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 20)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(328, 26)
        Me.txtEmail.TabIndex = 2
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Location = New System.Drawing.Point(24, 209)
        Me.lblEmail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(116, 20)
        Me.lblEmail.TabIndex = 3
        Me.lblEmail.Text = "Email-Adresse:"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(24, 125)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 20)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(372, 20)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Geben Sie bitte die notwendigen Informationen ein:"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butÜbernehmen
        '
        Me.butÜbernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butÜbernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butÜbernehmen.Location = New System.Drawing.Point(347, 255)
        Me.butÜbernehmen.Name = "butÜbernehmen"
        Me.butÜbernehmen.Size = New System.Drawing.Size(130, 36)
        Me.butÜbernehmen.TabIndex = 5
        Me.butÜbernehmen.Text = "Übernehmen"
        Me.butÜbernehmen.UseVisualStyleBackColor = True
        '
        'butAbbrechen
        '
        Me.butAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAbbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAbbrechen.Location = New System.Drawing.Point(211, 255)
        Me.butAbbrechen.Name = "butAbbrechen"
        Me.butAbbrechen.Size = New System.Drawing.Size(130, 36)
        Me.butAbbrechen.TabIndex = 6
        Me.butAbbrechen.Text = "Abbrechen"
        Me.butAbbrechen.UseVisualStyleBackColor = True
        '
        'lblVersionText
        '
        Me.lblVersionText.BackColor = System.Drawing.Color.Transparent
        Me.lblVersionText.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionText.ForeColor = System.Drawing.Color.Gray
        Me.lblVersionText.Location = New System.Drawing.Point(23, 297)
        Me.lblVersionText.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVersionText.Name = "lblVersionText"
        Me.lblVersionText.Size = New System.Drawing.Size(454, 13)
        Me.lblVersionText.TabIndex = 7
        Me.lblVersionText.Text = "Version"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Image = My.Resources.Resources.Logo
        Me.picLogo.Location = New System.Drawing.Point(160, 23)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(317, 50)
        Me.picLogo.TabIndex = 10
        Me.picLogo.TabStop = False
        '
        'frmRegKunde
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 314)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblVersionText)
        Me.Controls.Add(Me.butAbbrechen)
        Me.Controls.Add(Me.butÜbernehmen)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtFirma)
        Me.Controls.Add(Me.lblFirma)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegKunde"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrierung"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblFirma As System.Windows.Forms.Label
    Private WithEvents txtFirma As System.Windows.Forms.TextBox
    Private WithEvents txtEmail As System.Windows.Forms.TextBox
    Private WithEvents lblEmail As System.Windows.Forms.Label
    Private WithEvents lblInfo As System.Windows.Forms.Label
    Private WithEvents butÜbernehmen As System.Windows.Forms.Button
    Private WithEvents butAbbrechen As System.Windows.Forms.Button
    Friend WithEvents lblVersionText As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
End Class
