<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Splash
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_SoftwareVersion = New System.Windows.Forms.Label()
        Me.LabelDemo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_SoftwareVersion
        '
        Me.Label_SoftwareVersion.AutoSize = True
        Me.Label_SoftwareVersion.BackColor = System.Drawing.Color.Transparent
        Me.Label_SoftwareVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SoftwareVersion.ForeColor = System.Drawing.Color.Black
        Me.Label_SoftwareVersion.Location = New System.Drawing.Point(48, 299)
        Me.Label_SoftwareVersion.Name = "Label_SoftwareVersion"
        Me.Label_SoftwareVersion.Size = New System.Drawing.Size(64, 16)
        Me.Label_SoftwareVersion.TabIndex = 18
        Me.Label_SoftwareVersion.Text = "1.0.0.0.0"
        '
        'LabelDemo
        '
        Me.LabelDemo.AutoSize = True
        Me.LabelDemo.BackColor = System.Drawing.Color.Transparent
        Me.LabelDemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDemo.ForeColor = System.Drawing.Color.Red
        Me.LabelDemo.Location = New System.Drawing.Point(541, -1)
        Me.LabelDemo.Name = "LabelDemo"
        Me.LabelDemo.Size = New System.Drawing.Size(99, 31)
        Me.LabelDemo.TabIndex = 19
        Me.LabelDemo.Text = "DEMO"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(50, 388)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(352, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Advanced technology in surveying communication"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(48, 374)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 14)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "NORLETO"
        '
        'Form_Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightCyan
        Me.BackgroundImage = My.Resources.Resources.splash_netune_tracker
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(640, 477)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelDemo)
        Me.Controls.Add(Me.Label_SoftwareVersion)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Splash"
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_SoftwareVersion As System.Windows.Forms.Label
    Friend WithEvents LabelDemo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
