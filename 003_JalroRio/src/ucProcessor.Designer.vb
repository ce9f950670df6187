<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProcessor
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblUUID = New System.Windows.Forms.Label()
        Me.lblProcessorID = New System.Windows.Forms.Label()
        Me.txtUUID = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtProcessorID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(3, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(39, 13)
        Me.lblName.TabIndex = 38
        Me.lblName.Text = "Name:"
        '
        'lblUUID
        '
        Me.lblUUID.AutoSize = True
        Me.lblUUID.Location = New System.Drawing.Point(3, 58)
        Me.lblUUID.Name = "lblUUID"
        Me.lblUUID.Size = New System.Drawing.Size(37, 13)
        Me.lblUUID.TabIndex = 37
        Me.lblUUID.Text = "UUID:"
        '
        'lblProcessorID
        '
        Me.lblProcessorID.AutoSize = True
        Me.lblProcessorID.Location = New System.Drawing.Point(3, 6)
        Me.lblProcessorID.Name = "lblProcessorID"
        Me.lblProcessorID.Size = New System.Drawing.Size(70, 13)
        Me.lblProcessorID.TabIndex = 36
        Me.lblProcessorID.Text = "ProcessorID:"
        '
        'txtUUID
        '
        Me.txtUUID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUUID.Location = New System.Drawing.Point(79, 55)
        Me.txtUUID.Name = "txtUUID"
        Me.txtUUID.ReadOnly = True
        Me.txtUUID.Size = New System.Drawing.Size(318, 22)
        Me.txtUUID.TabIndex = 35
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(79, 29)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(318, 22)
        Me.txtName.TabIndex = 34
        '
        'txtProcessorID
        '
        Me.txtProcessorID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProcessorID.Location = New System.Drawing.Point(79, 3)
        Me.txtProcessorID.Name = "txtProcessorID"
        Me.txtProcessorID.ReadOnly = True
        Me.txtProcessorID.Size = New System.Drawing.Size(318, 22)
        Me.txtProcessorID.TabIndex = 33
        '
        'ucProcessor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblUUID)
        Me.Controls.Add(Me.lblProcessorID)
        Me.Controls.Add(Me.txtUUID)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtProcessorID)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucProcessor"
        Me.Size = New System.Drawing.Size(400, 77)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents lblUUID As System.Windows.Forms.Label
    Private WithEvents lblProcessorID As System.Windows.Forms.Label
    Private WithEvents txtUUID As System.Windows.Forms.TextBox
    Private WithEvents txtName As System.Windows.Forms.TextBox
    Private WithEvents txtProcessorID As System.Windows.Forms.TextBox

End Class
