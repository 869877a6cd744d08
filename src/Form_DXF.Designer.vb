<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DXF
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
        Me.txtFicheroDXF = New System.Windows.Forms.TextBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.eligeNom = New System.Windows.Forms.Button()
        Me.Button_generar = New System.Windows.Forms.Button()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.dialogoDXF = New System.Windows.Forms.OpenFileDialog()
        Me.txtTamañoTexto = New System.Windows.Forms.NumericUpDown()
        Me.grupoTrack = New System.Windows.Forms.GroupBox()
        Me.punto_aspa = New System.Windows.Forms.RadioButton()
        Me.punto_cruz = New System.Windows.Forms.RadioButton()
        Me.punto_circulo = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.txtTamañoTexto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupoTrack.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(378, 125)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Cancelar.TabIndex = 15
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'txtFicheroDXF
        '
        Me.txtFicheroDXF.BackColor = System.Drawing.Color.White
        Me.txtFicheroDXF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFicheroDXF.ForeColor = System.Drawing.Color.Black
        Me.txtFicheroDXF.Location = New System.Drawing.Point(88, 21)
        Me.txtFicheroDXF.Name = "txtFicheroDXF"
        Me.txtFicheroDXF.ReadOnly = True
        Me.txtFicheroDXF.Size = New System.Drawing.Size(329, 20)
        Me.txtFicheroDXF.TabIndex = 13
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(14, 24)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(68, 17)
        Me.lab1.TabIndex = 12
        Me.lab1.Text = "Nombre :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.eligeNom.Location = New System.Drawing.Point(424, 21)
        Me.eligeNom.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeNom.Name = "eligeNom"
        Me.eligeNom.Size = New System.Drawing.Size(20, 20)
        Me.eligeNom.TabIndex = 14
        Me.eligeNom.TabStop = False
        Me.eligeNom.UseVisualStyleBackColor = False
        '
        'Button_generar
        '
        Me.Button_generar.Location = New System.Drawing.Point(269, 125)
        Me.Button_generar.Name = "Button_generar"
        Me.Button_generar.Size = New System.Drawing.Size(79, 22)
        Me.Button_generar.TabIndex = 16
        Me.Button_generar.Text = "Generar"
        Me.Button_generar.UseVisualStyleBackColor = True
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.Location = New System.Drawing.Point(263, 31)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(74, 13)
        Me.lab2.TabIndex = 17
        Me.lab2.Text = "tamaño texto :"
        '
        'dialogoDXF
        '
        Me.dialogoDXF.CheckFileExists = False
        Me.dialogoDXF.CheckPathExists = False
        '
        'txtTamañoTexto
        '
        Me.txtTamañoTexto.Location = New System.Drawing.Point(343, 31)
        Me.txtTamañoTexto.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.txtTamañoTexto.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTamañoTexto.Name = "txtTamañoTexto"
        Me.txtTamañoTexto.Size = New System.Drawing.Size(40, 20)
        Me.txtTamañoTexto.TabIndex = 19
        Me.txtTamañoTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTamañoTexto.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'grupoTrack
        '
        Me.grupoTrack.Controls.Add(Me.punto_aspa)
        Me.grupoTrack.Controls.Add(Me.txtTamañoTexto)
        Me.grupoTrack.Controls.Add(Me.punto_cruz)
        Me.grupoTrack.Controls.Add(Me.lab2)
        Me.grupoTrack.Controls.Add(Me.punto_circulo)
        Me.grupoTrack.Controls.Add(Me.Label2)
        Me.grupoTrack.Location = New System.Drawing.Point(12, 48)
        Me.grupoTrack.Name = "grupoTrack"
        Me.grupoTrack.Size = New System.Drawing.Size(445, 61)
        Me.grupoTrack.TabIndex = 20
        Me.grupoTrack.TabStop = False
        Me.grupoTrack.Text = "Track"
        '
        'punto_aspa
        '
        Me.punto_aspa.AutoSize = True
        Me.punto_aspa.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.punto_aspa.Location = New System.Drawing.Point(173, 25)
        Me.punto_aspa.Name = "punto_aspa"
        Me.punto_aspa.Size = New System.Drawing.Size(33, 22)
        Me.punto_aspa.TabIndex = 5
        Me.punto_aspa.Text = "x"
        Me.punto_aspa.UseVisualStyleBackColor = True
        '
        'punto_cruz
        '
        Me.punto_cruz.AutoSize = True
        Me.punto_cruz.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.punto_cruz.Location = New System.Drawing.Point(119, 25)
        Me.punto_cruz.Name = "punto_cruz"
        Me.punto_cruz.Size = New System.Drawing.Size(36, 24)
        Me.punto_cruz.TabIndex = 4
        Me.punto_cruz.Text = "+"
        Me.punto_cruz.UseVisualStyleBackColor = True
        '
        'punto_circulo
        '
        Me.punto_circulo.AutoSize = True
        Me.punto_circulo.Checked = True
        Me.punto_circulo.Location = New System.Drawing.Point(67, 29)
        Me.punto_circulo.Name = "punto_circulo"
        Me.punto_circulo.Size = New System.Drawing.Size(31, 17)
        Me.punto_circulo.TabIndex = 3
        Me.punto_circulo.TabStop = True
        Me.punto_circulo.Text = "o"
        Me.punto_circulo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(20, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ver  :"
        '
        'Form_DXF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(465, 155)
        Me.ControlBox = False
        Me.Controls.Add(Me.grupoTrack)
        Me.Controls.Add(Me.Button_generar)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.txtFicheroDXF)
        Me.Controls.Add(Me.lab1)
        Me.Controls.Add(Me.eligeNom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DXF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Exportación DXF"
        CType(Me.txtTamañoTexto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupoTrack.ResumeLayout(False)
        Me.grupoTrack.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents txtFicheroDXF As System.Windows.Forms.TextBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents eligeNom As System.Windows.Forms.Button
    Friend WithEvents Button_generar As System.Windows.Forms.Button
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents dialogoDXF As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtTamañoTexto As System.Windows.Forms.NumericUpDown
    Friend WithEvents grupoTrack As System.Windows.Forms.GroupBox
    Friend WithEvents punto_aspa As System.Windows.Forms.RadioButton
    Friend WithEvents punto_cruz As System.Windows.Forms.RadioButton
    Friend WithEvents punto_circulo As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
