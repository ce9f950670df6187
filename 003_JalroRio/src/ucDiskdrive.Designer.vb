<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDiskdrive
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
        Me.txtSignatur = New System.Windows.Forms.TextBox()
        Me.lblSignature = New System.Windows.Forms.Label()
        Me.lblDeviceID = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.txtDeviceID = New System.Windows.Forms.TextBox()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtSignatur
        '
        Me.txtSignatur.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSignatur.Location = New System.Drawing.Point(69, 3)
        Me.txtSignatur.Name = "txtSignatur"
        Me.txtSignatur.ReadOnly = True
        Me.txtSignatur.Size = New System.Drawing.Size(328, 22)
        Me.txtSignatur.TabIndex = 49
        '
        'lblSignature
        '
        Me.lblSignature.AutoSize = True
        Me.lblSignature.Location = New System.Drawing.Point(3, 6)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.Size = New System.Drawing.Size(60, 13)
        Me.lblSignature.TabIndex = 50
        Me.lblSignature.Text = "Signature:"
        '
        'lblDeviceID
        '
        Me.lblDeviceID.AutoSize = True
        Me.lblDeviceID.Location = New System.Drawing.Point(3, 58)
        Me.lblDeviceID.Name = "lblDeviceID"
        Me.lblDeviceID.Size = New System.Drawing.Size(54, 13)
        Me.lblDeviceID.TabIndex = 52
        Me.lblDeviceID.Text = "DeviceID:"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Location = New System.Drawing.Point(3, 32)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(51, 13)
        Me.lblCaption.TabIndex = 54
        Me.lblCaption.Text = "Caption:"
        '
        'txtDeviceID
        '
        Me.txtDeviceID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeviceID.Location = New System.Drawing.Point(69, 55)
        Me.txtDeviceID.Name = "txtDeviceID"
        Me.txtDeviceID.ReadOnly = True
        Me.txtDeviceID.Size = New System.Drawing.Size(328, 22)
        Me.txtDeviceID.TabIndex = 51
        '
        'txtCaption
        '
        Me.txtCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.Location = New System.Drawing.Point(69, 29)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.ReadOnly = True
        Me.txtCaption.Size = New System.Drawing.Size(328, 22)
        Me.txtCaption.TabIndex = 53
        '
        'ucDiskdrive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.txtSignatur)
        Me.Controls.Add(Me.lblSignature)
        Me.Controls.Add(Me.lblDeviceID)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.txtDeviceID)
        Me.Controls.Add(Me.txtCaption)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucDiskdrive"
        Me.Size = New System.Drawing.Size(400, 77)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtSignatur As System.Windows.Forms.TextBox
    Private WithEvents lblSignature As System.Windows.Forms.Label
    Private WithEvents lblDeviceID As System.Windows.Forms.Label
    Private WithEvents lblCaption As System.Windows.Forms.Label
    Private WithEvents txtDeviceID As System.Windows.Forms.TextBox
    Private WithEvents txtCaption As System.Windows.Forms.TextBox

End Class
