<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOperatingSystem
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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtInstallDate = New System.Windows.Forms.TextBox()
        Me.lblCountryCode = New System.Windows.Forms.Label()
        Me.txtCountryCode = New System.Windows.Forms.TextBox()
        Me.lblInstallDate = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(91, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(306, 22)
        Me.txtName.TabIndex = 45
        '
        'txtInstallDate
        '
        Me.txtInstallDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInstallDate.Location = New System.Drawing.Point(91, 29)
        Me.txtInstallDate.Name = "txtInstallDate"
        Me.txtInstallDate.ReadOnly = True
        Me.txtInstallDate.Size = New System.Drawing.Size(306, 22)
        Me.txtInstallDate.TabIndex = 47
        '
        'lblCountryCode
        '
        Me.lblCountryCode.AutoSize = True
        Me.lblCountryCode.Location = New System.Drawing.Point(3, 58)
        Me.lblCountryCode.Name = "lblCountryCode"
        Me.lblCountryCode.Size = New System.Drawing.Size(82, 13)
        Me.lblCountryCode.TabIndex = 50
        Me.lblCountryCode.Text = "Country-Code:"
        '
        'txtCountryCode
        '
        Me.txtCountryCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCountryCode.Location = New System.Drawing.Point(91, 55)
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.ReadOnly = True
        Me.txtCountryCode.Size = New System.Drawing.Size(306, 22)
        Me.txtCountryCode.TabIndex = 49
        '
        'lblInstallDate
        '
        Me.lblInstallDate.AutoSize = True
        Me.lblInstallDate.Location = New System.Drawing.Point(3, 32)
        Me.lblInstallDate.Name = "lblInstallDate"
        Me.lblInstallDate.Size = New System.Drawing.Size(69, 13)
        Me.lblInstallDate.TabIndex = 48
        Me.lblInstallDate.Text = "Install-Date:"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(3, 6)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(39, 13)
        Me.lblName.TabIndex = 46
        Me.lblName.Text = "Name:"
        '
        'ucOperatingSystem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtInstallDate)
        Me.Controls.Add(Me.lblCountryCode)
        Me.Controls.Add(Me.txtCountryCode)
        Me.Controls.Add(Me.lblInstallDate)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucOperatingSystem"
        Me.Size = New System.Drawing.Size(400, 77)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtName As System.Windows.Forms.TextBox
    Private WithEvents txtInstallDate As System.Windows.Forms.TextBox
    Private WithEvents lblCountryCode As System.Windows.Forms.Label
    Private WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Private WithEvents lblInstallDate As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label

End Class
