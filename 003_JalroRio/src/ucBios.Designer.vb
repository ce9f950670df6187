<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBios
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
        Me.txtManufacturer = New System.Windows.Forms.TextBox()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.txtSMBiosVersion = New System.Windows.Forms.TextBox()
        Me.lblSMBiosVersion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtManufacturer
        '
        Me.txtManufacturer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtManufacturer.Location = New System.Drawing.Point(96, 3)
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.ReadOnly = True
        Me.txtManufacturer.Size = New System.Drawing.Size(301, 22)
        Me.txtManufacturer.TabIndex = 41
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.Location = New System.Drawing.Point(3, 6)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(80, 13)
        Me.lblManufacturer.TabIndex = 42
        Me.lblManufacturer.Text = "Manufacturer:"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSerialNumber.Location = New System.Drawing.Point(96, 29)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.ReadOnly = True
        Me.txtSerialNumber.Size = New System.Drawing.Size(301, 22)
        Me.txtSerialNumber.TabIndex = 37
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(3, 32)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(79, 13)
        Me.lblSerialNumber.TabIndex = 38
        Me.lblSerialNumber.Text = "SerialNumber:"
        '
        'txtSMBiosVersion
        '
        Me.txtSMBiosVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMBiosVersion.Location = New System.Drawing.Point(96, 55)
        Me.txtSMBiosVersion.Name = "txtSMBiosVersion"
        Me.txtSMBiosVersion.ReadOnly = True
        Me.txtSMBiosVersion.Size = New System.Drawing.Size(301, 22)
        Me.txtSMBiosVersion.TabIndex = 39
        '
        'lblSMBiosVersion
        '
        Me.lblSMBiosVersion.AutoSize = True
        Me.lblSMBiosVersion.Location = New System.Drawing.Point(3, 58)
        Me.lblSMBiosVersion.Name = "lblSMBiosVersion"
        Me.lblSMBiosVersion.Size = New System.Drawing.Size(87, 13)
        Me.lblSMBiosVersion.TabIndex = 40
        Me.lblSMBiosVersion.Text = "SMBiosVersion:"
        '
        'ucBios
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.txtManufacturer)
        Me.Controls.Add(Me.lblManufacturer)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.Controls.Add(Me.lblSerialNumber)
        Me.Controls.Add(Me.txtSMBiosVersion)
        Me.Controls.Add(Me.lblSMBiosVersion)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucBios"
        Me.Size = New System.Drawing.Size(400, 77)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtManufacturer As System.Windows.Forms.TextBox
    Private WithEvents lblManufacturer As System.Windows.Forms.Label
    Private WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Private WithEvents lblSerialNumber As System.Windows.Forms.Label
    Private WithEvents txtSMBiosVersion As System.Windows.Forms.TextBox
    Private WithEvents lblSMBiosVersion As System.Windows.Forms.Label

End Class
