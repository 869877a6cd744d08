<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_resumen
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
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.txtFicheroResumen = New System.Windows.Forms.TextBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.dialogoResumen = New System.Windows.Forms.OpenFileDialog()
        Me.eligeNom = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(363, 72)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Cancelar.TabIndex = 11
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'txtFicheroResumen
        '
        Me.txtFicheroResumen.BackColor = System.Drawing.Color.White
        Me.txtFicheroResumen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFicheroResumen.ForeColor = System.Drawing.Color.Black
        Me.txtFicheroResumen.Location = New System.Drawing.Point(86, 18)
        Me.txtFicheroResumen.Name = "txtFicheroResumen"
        Me.txtFicheroResumen.ReadOnly = True
        Me.txtFicheroResumen.Size = New System.Drawing.Size(329, 20)
        Me.txtFicheroResumen.TabIndex = 9
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(12, 21)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(68, 17)
        Me.lab1.TabIndex = 8
        Me.lab1.Text = "Nombre :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dialogoResumen
        '
        Me.dialogoResumen.CheckFileExists = False
        Me.dialogoResumen.CheckPathExists = False
        '
        'eligeNom
        '
        Me.eligeNom.BackColor = System.Drawing.Color.Transparent
        Me.eligeNom.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeNom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeNom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeNom.FlatAppearance.BorderSize = 0
        Me.eligeNom.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeNom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeNom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeNom.Location = New System.Drawing.Point(422, 18)
        Me.eligeNom.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeNom.Name = "eligeNom"
        Me.eligeNom.Size = New System.Drawing.Size(20, 20)
        Me.eligeNom.TabIndex = 10
        Me.eligeNom.TabStop = False
        Me.eligeNom.UseVisualStyleBackColor = False
        '
        'Form_resumen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(454, 107)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.txtFicheroResumen)
        Me.Controls.Add(Me.lab1)
        Me.Controls.Add(Me.eligeNom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_resumen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resumen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents txtFicheroResumen As System.Windows.Forms.TextBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents eligeNom As System.Windows.Forms.Button
    Friend WithEvents dialogoResumen As System.Windows.Forms.OpenFileDialog
End Class
