<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucLizenz
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDatumGültigkeit = New System.Windows.Forms.Label()
        Me.lblDatumRegistrierung = New System.Windows.Forms.Label()
        Me.dtpDatumGültigkeit = New System.Windows.Forms.DateTimePicker()
        Me.dtpDatumRegistrierung = New System.Windows.Forms.DateTimePicker()
        Me.lblVersionKurz = New System.Windows.Forms.Label()
        Me.txtVersionKurz = New System.Windows.Forms.TextBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.txtProdukt = New System.Windows.Forms.TextBox()
        Me.lblProdukt = New System.Windows.Forms.Label()
        Me.chkTestversion = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblDatumGültigkeit
        '
        Me.lblDatumGültigkeit.AutoSize = True
        Me.lblDatumGültigkeit.Location = New System.Drawing.Point(3, 58)
        Me.lblDatumGültigkeit.Name = "lblDatumGültigkeit"
        Me.lblDatumGültigkeit.Size = New System.Drawing.Size(79, 13)
        Me.lblDatumGültigkeit.TabIndex = 31
        Me.lblDatumGültigkeit.Text = "Gültigkeit bis:"
        '
        'lblDatumRegistrierung
        '
        Me.lblDatumRegistrierung.AutoSize = True
        Me.lblDatumRegistrierung.Location = New System.Drawing.Point(3, 32)
        Me.lblDatumRegistrierung.Name = "lblDatumRegistrierung"
        Me.lblDatumRegistrierung.Size = New System.Drawing.Size(98, 13)
        Me.lblDatumRegistrierung.TabIndex = 30
        Me.lblDatumRegistrierung.Text = "Registrierung am:"
        '
        'dtpDatumGültigkeit
        '
        Me.dtpDatumGültigkeit.Enabled = False
        Me.dtpDatumGültigkeit.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumGültigkeit.Location = New System.Drawing.Point(107, 52)
        Me.dtpDatumGültigkeit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 20)
        Me.dtpDatumGültigkeit.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpDatumGültigkeit.MinDate = New Date(2013, 1, 1, 0, 0, 0, 0)
        Me.dtpDatumGültigkeit.Name = "dtpDatumGültigkeit"
        Me.dtpDatumGültigkeit.Size = New System.Drawing.Size(103, 22)
        Me.dtpDatumGültigkeit.TabIndex = 29
        '
        'dtpDatumRegistrierung
        '
        Me.dtpDatumRegistrierung.Enabled = False
        Me.dtpDatumRegistrierung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumRegistrierung.Location = New System.Drawing.Point(107, 29)
        Me.dtpDatumRegistrierung.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpDatumRegistrierung.MinDate = New Date(2013, 1, 1, 0, 0, 0, 0)
        Me.dtpDatumRegistrierung.Name = "dtpDatumRegistrierung"
        Me.dtpDatumRegistrierung.Size = New System.Drawing.Size(103, 22)
        Me.dtpDatumRegistrierung.TabIndex = 28
        '
        'lblVersionKurz
        '
        Me.lblVersionKurz.AutoSize = True
        Me.lblVersionKurz.Location = New System.Drawing.Point(299, 32)
        Me.lblVersionKurz.Name = "lblVersionKurz"
        Me.lblVersionKurz.Size = New System.Drawing.Size(23, 13)
        Me.lblVersionKurz.TabIndex = 27
        Me.lblVersionKurz.Text = "Vk:"
        '
        'txtVersionKurz
        '
        Me.txtVersionKurz.Location = New System.Drawing.Point(328, 29)
        Me.txtVersionKurz.Name = "txtVersionKurz"
        Me.txtVersionKurz.ReadOnly = True
        Me.txtVersionKurz.Size = New System.Drawing.Size(30, 22)
        Me.txtVersionKurz.TabIndex = 26
        '
        'txtVersion
        '
        Me.txtVersion.Location = New System.Drawing.Point(239, 29)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(54, 22)
        Me.txtVersion.TabIndex = 25
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(216, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(17, 13)
        Me.lblVersion.TabIndex = 24
        Me.lblVersion.Text = "V:"
        '
        'txtProdukt
        '
        Me.txtProdukt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProdukt.Location = New System.Drawing.Point(60, 3)
        Me.txtProdukt.Name = "txtProdukt"
        Me.txtProdukt.ReadOnly = True
        Me.txtProdukt.Size = New System.Drawing.Size(337, 22)
        Me.txtProdukt.TabIndex = 23
        '
        'lblProdukt
        '
        Me.lblProdukt.AutoSize = True
        Me.lblProdukt.Location = New System.Drawing.Point(3, 6)
        Me.lblProdukt.Name = "lblProdukt"
        Me.lblProdukt.Size = New System.Drawing.Size(51, 13)
        Me.lblProdukt.TabIndex = 22
        Me.lblProdukt.Text = "Produkt:"
        '
        'chkTestversion
        '
        Me.chkTestversion.AutoSize = True
        Me.chkTestversion.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTestversion.Checked = True
        Me.chkTestversion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTestversion.Location = New System.Drawing.Point(219, 57)
        Me.chkTestversion.Name = "chkTestversion"
        Me.chkTestversion.Size = New System.Drawing.Size(83, 17)
        Me.chkTestversion.TabIndex = 32
        Me.chkTestversion.Text = "Testversion"
        Me.chkTestversion.UseVisualStyleBackColor = True
        '
        'ucLizenz
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.chkTestversion)
        Me.Controls.Add(Me.lblDatumGültigkeit)
        Me.Controls.Add(Me.lblDatumRegistrierung)
        Me.Controls.Add(Me.dtpDatumGültigkeit)
        Me.Controls.Add(Me.dtpDatumRegistrierung)
        Me.Controls.Add(Me.lblVersionKurz)
        Me.Controls.Add(Me.txtVersionKurz)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtProdukt)
        Me.Controls.Add(Me.lblProdukt)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucLizenz"
        Me.Size = New System.Drawing.Size(400, 77)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblDatumGültigkeit As System.Windows.Forms.Label
    Private WithEvents lblDatumRegistrierung As System.Windows.Forms.Label
    Private WithEvents dtpDatumGültigkeit As System.Windows.Forms.DateTimePicker
    Private WithEvents dtpDatumRegistrierung As System.Windows.Forms.DateTimePicker
    Private WithEvents lblVersionKurz As System.Windows.Forms.Label
    Private WithEvents txtVersionKurz As System.Windows.Forms.TextBox
    Private WithEvents txtVersion As System.Windows.Forms.TextBox
    Private WithEvents lblVersion As System.Windows.Forms.Label
    Private WithEvents txtProdukt As System.Windows.Forms.TextBox
    Private WithEvents lblProdukt As System.Windows.Forms.Label
    Friend WithEvents chkTestversion As System.Windows.Forms.CheckBox

End Class
