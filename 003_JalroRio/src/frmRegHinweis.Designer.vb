<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegHinweis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private WithEvents lblInfo As System.Windows.Forms.Label
    Private WithEvents butSchließen As System.Windows.Forms.Button
    'Shift+F2 to switch between Designer and Code window/class
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInfo = New System.Windows.Forms.Label
        Me.butSchließen = New System.Windows.Forms.Button
        Me.lblEmailTo = New System.Windows.Forms.LinkLabel
        Me.picLogo = New System.Windows.Forms.PictureBox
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
        Me.lblInfo.Size = New System.Drawing.Size(452, 56)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Senden Sie die Lizenz-Datei bitte an die folgende Email-Adresse:"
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
        Me.lblEmailTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailTo.LinkColor = System.Drawing.Color.MediumBlue
        Me.lblEmailTo.Location = New System.Drawing.Point(23, 181)
        Me.lblEmailTo.Margin = New System.Windows.Forms.Padding(3, 0, 3, 20)
        Me.lblEmailTo.Name = "lblEmailTo"
        Me.lblEmailTo.Size = New System.Drawing.Size(454, 51)
        Me.lblEmailTo.TabIndex = 7
        Me.lblEmailTo.TabStop = True
        Me.lblEmailTo.Text = "info@lizenzdienst.example"
        Me.lblEmailTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'frmRegHinweis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 314)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblEmailTo)
        Me.Controls.Add(Me.butSchließen)
        Me.Controls.Add(Me.lblInfo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegHinweis"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrierung"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblEmailTo As System.Windows.Forms.LinkLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
End Class
