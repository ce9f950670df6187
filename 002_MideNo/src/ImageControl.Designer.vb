<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageControl
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then components.Dispose()
                If _Cursor IsNot Nothing Then _Cursor.Dispose()
                If _DrawContext IsNot Nothing Then _DrawContext.Dispose()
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
        Me.Status = New System.Windows.Forms.StatusStrip()
        Me.lblDatei = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMillimeter = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDIN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblDPI = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblPixel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblBitsPerPixel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblFormatDescription = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCompression = New System.Windows.Forms.ToolStripStatusLabel()
        Me.listViewDetails = New System.Windows.Forms.ListView()
        Me.Status.SuspendLayout()
        Me.SuspendLayout()
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.SystemColors.Menu
        Me.Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.GripMargin = New System.Windows.Forms.Padding(0)
        Me.Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblDatei, Me.lblMillimeter, Me.lblDIN, Me.lblDPI, Me.lblPixel, Me.lblBitsPerPixel, Me.lblFormatDescription, Me.lblCompression})
        Me.Status.Location = New System.Drawing.Point(0, 374)
        Me.Status.Name = "Status"
        Me.Status.ShowItemToolTips = True
        Me.Status.Size = New System.Drawing.Size(609, 22)
        Me.Status.SizingGrip = False
        Me.Status.TabIndex = 1
        Me.Status.Text = "StatusStrip1"
        '
        'lblDatei
        '
        Me.lblDatei.BackColor = System.Drawing.Color.White
        Me.lblDatei.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblDatei.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblDatei.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDatei.Name = "lblDatei"
        Me.lblDatei.Size = New System.Drawing.Size(30, 18)
        Me.lblDatei.Text = "File:"
        Me.lblDatei.ToolTipText = "Der Dateiname des angezeigten Bildes"
        '
        'lblMillimeter
        '
        Me.lblMillimeter.BackColor = System.Drawing.Color.White
        Me.lblMillimeter.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblMillimeter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblMillimeter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblMillimeter.Name = "lblMillimeter"
        Me.lblMillimeter.Size = New System.Drawing.Size(30, 18)
        Me.lblMillimeter.Text = "mm:"
        Me.lblMillimeter.ToolTipText = "Die Maße des angezeigten Bildes in Millimeter"
        '
        'lblDIN
        '
        Me.lblDIN.BackColor = System.Drawing.Color.White
        Me.lblDIN.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblDIN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblDIN.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDIN.Name = "lblDIN"
        Me.lblDIN.Size = New System.Drawing.Size(33, 18)
        Me.lblDIN.Text = "DIN:"
        Me.lblDIN.ToolTipText = "Das erkannte DIN-Format des angezeigten Bildes"
        '
        'lblDPI
        '
        Me.lblDPI.BackColor = System.Drawing.Color.White
        Me.lblDPI.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblDPI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblDPI.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDPI.Name = "lblDPI"
        Me.lblDPI.Size = New System.Drawing.Size(32, 18)
        Me.lblDPI.Text = "DPI:"
        Me.lblDPI.ToolTipText = "Die Auflösung des angezeigten Bildes in der Horizontalen und Vertikalen in DPI"
        '
        'lblPixel
        '
        Me.lblPixel.BackColor = System.Drawing.Color.White
        Me.lblPixel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblPixel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblPixel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblPixel.Name = "lblPixel"
        Me.lblPixel.Size = New System.Drawing.Size(36, 18)
        Me.lblPixel.Text = "Pixel:"
        Me.lblPixel.ToolTipText = "Die Maße des angezeigten Bildes in der Horizontalen und Vertikalen in Pixeln"
        '
        'lblBitsPerPixel
        '
        Me.lblBitsPerPixel.BackColor = System.Drawing.Color.White
        Me.lblBitsPerPixel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblBitsPerPixel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblBitsPerPixel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBitsPerPixel.Name = "lblBitsPerPixel"
        Me.lblBitsPerPixel.Size = New System.Drawing.Size(69, 18)
        Me.lblBitsPerPixel.Text = "BitsPerPixel:"
        Me.lblBitsPerPixel.ToolTipText = "Die Farbtiefe des angezeigten Bildes"
        '
        'lblFormatDescription
        '
        Me.lblFormatDescription.BackColor = System.Drawing.Color.White
        Me.lblFormatDescription.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblFormatDescription.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblFormatDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFormatDescription.Name = "lblFormatDescription"
        Me.lblFormatDescription.Size = New System.Drawing.Size(46, 18)
        Me.lblFormatDescription.Text = "Format:"
        Me.lblFormatDescription.ToolTipText = "Das Imageformat des angezeigten Bildes"
        '
        'lblCompression
        '
        Me.lblCompression.BackColor = System.Drawing.Color.White
        Me.lblCompression.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblCompression.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblCompression.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCompression.Name = "lblCompression"
        Me.lblCompression.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCompression.Size = New System.Drawing.Size(71, 18)
        Me.lblCompression.Text = "Kompression"
        Me.lblCompression.ToolTipText = "Die Art der Speicherkompression des angezeigten Bildes"
        '
        'listViewDetails
        '
        Me.listViewDetails.BackColor = System.Drawing.SystemColors.Control
        Me.listViewDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listViewDetails.Dock = System.Windows.Forms.DockStyle.Right
        Me.listViewDetails.HideSelection = False
        Me.listViewDetails.Location = New System.Drawing.Point(519, 0)
        Me.listViewDetails.MultiSelect = False
        Me.listViewDetails.Name = "listViewDetails"
        Me.listViewDetails.Size = New System.Drawing.Size(90, 374)
        Me.listViewDetails.TabIndex = 3
        Me.listViewDetails.UseCompatibleStateImageBehavior = False
        '
        'ucImageControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.listViewDetails)
        Me.Controls.Add(Me.Status)
        Me.DoubleBuffered = True
        Me.Name = "ucImageControl"
        Me.Size = New System.Drawing.Size(609, 396)
        Me.Status.ResumeLayout(False)
        Me.Status.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Status As System.Windows.Forms.StatusStrip
    Friend WithEvents lblDatei As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblPixel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblDPI As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblFormatDescription As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblMillimeter As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblDIN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents listViewDetails As System.Windows.Forms.ListView
    Friend WithEvents lblBitsPerPixel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblCompression As System.Windows.Forms.ToolStripStatusLabel

End Class
