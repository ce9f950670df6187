<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucIDEController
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
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.lblDeviceID = New System.Windows.Forms.Label()
        Me.txtDeviceID = New System.Windows.Forms.TextBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(63, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(334, 22)
        Me.txtName.TabIndex = 45
        '
        'txtCaption
        '
        Me.txtCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.Location = New System.Drawing.Point(63, 29)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.ReadOnly = True
        Me.txtCaption.Size = New System.Drawing.Size(334, 22)
        Me.txtCaption.TabIndex = 47
        '
        'lblDeviceID
        '
        Me.lblDeviceID.AutoSize = True
        Me.lblDeviceID.Location = New System.Drawing.Point(3, 58)
        Me.lblDeviceID.Name = "lblDeviceID"
        Me.lblDeviceID.Size = New System.Drawing.Size(54, 13)
        Me.lblDeviceID.TabIndex = 50
        Me.lblDeviceID.Text = "DeviceID:"
        '
        'txtDeviceID
        '
        Me.txtDeviceID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeviceID.Location = New System.Drawing.Point(63, 55)
        Me.txtDeviceID.Name = "txtDeviceID"
        Me.txtDeviceID.ReadOnly = True
        Me.txtDeviceID.Size = New System.Drawing.Size(334, 22)
        Me.txtDeviceID.TabIndex = 49
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Location = New System.Drawing.Point(3, 32)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(51, 13)
        Me.lblCaption.TabIndex = 48
        Me.lblCaption.Text = "Caption:"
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
        'ucIDEController
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.lblDeviceID)
        Me.Controls.Add(Me.txtDeviceID)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucIDEController"
        Me.Size = New System.Drawing.Size(400, 77)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtName As System.Windows.Forms.TextBox
    Private WithEvents txtCaption As System.Windows.Forms.TextBox
    Private WithEvents lblDeviceID As System.Windows.Forms.Label
    Private WithEvents txtDeviceID As System.Windows.Forms.TextBox
    Private WithEvents lblCaption As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label

End Class
