Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ZoomControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Gibt die verwendeten Ressourcen frei.
    ''' </summary>
    ''' <param name="disposing">Verwaltete Ressourcen freigeben oder nicht.</param>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                If _Cursor IsNot Nothing Then
                    _Cursor.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'ucZoomControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Global.MideNo.My.Resources.Resources.imgBackground
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DoubleBuffered = True
        Me.Name = "ucZoomControl"
        Me.Size = New System.Drawing.Size(447, 381)
        Me.ResumeLayout(False)

    End Sub

End Class
