<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_nomTrack
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtFicheroTrack = New System.Windows.Forms.TextBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.eligeTrack = New System.Windows.Forms.Button()
        Me.Button_Salir = New System.Windows.Forms.Button()
        Me.dialogoascTrack = New System.Windows.Forms.OpenFileDialog()
        Me.gridMediciones = New System.Windows.Forms.DataGridView()
        Me.columna0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_generarDXF = New System.Windows.Forms.Button()
        Me.Button_generarDoc = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.gridMediciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFicheroTrack
        '
        Me.txtFicheroTrack.BackColor = System.Drawing.Color.White
        Me.txtFicheroTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFicheroTrack.ForeColor = System.Drawing.Color.Black
        Me.txtFicheroTrack.Location = New System.Drawing.Point(86, 21)
        Me.txtFicheroTrack.Name = "txtFicheroTrack"
        Me.txtFicheroTrack.ReadOnly = True
        Me.txtFicheroTrack.Size = New System.Drawing.Size(303, 20)
        Me.txtFicheroTrack.TabIndex = 4
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(12, 24)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(68, 17)
        Me.lab1.TabIndex = 3
        Me.lab1.Text = "Nombre :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'eligeTrack
        '
        Me.eligeTrack.BackColor = System.Drawing.Color.Transparent
        Me.eligeTrack.BackgroundImage = Global.NeptuneTracker.My.Resources.Resources.carpeta_OK_OEM
        Me.eligeTrack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeTrack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeTrack.FlatAppearance.BorderSize = 0
        Me.eligeTrack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeTrack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeTrack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeTrack.Location = New System.Drawing.Point(396, 20)
        Me.eligeTrack.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeTrack.Name = "eligeTrack"
        Me.eligeTrack.Size = New System.Drawing.Size(20, 20)
        Me.eligeTrack.TabIndex = 5
        Me.eligeTrack.TabStop = False
        Me.eligeTrack.UseVisualStyleBackColor = False
        '
        'Button_Salir
        '
        Me.Button_Salir.Location = New System.Drawing.Point(363, 214)
        Me.Button_Salir.Name = "Button_Salir"
        Me.Button_Salir.Size = New System.Drawing.Size(79, 22)
        Me.Button_Salir.TabIndex = 7
        Me.Button_Salir.Text = "Salir"
        Me.Button_Salir.UseVisualStyleBackColor = True
        '
        'dialogoascTrack
        '
        Me.dialogoascTrack.CheckFileExists = False
        Me.dialogoascTrack.CheckPathExists = False
        '
        'gridMediciones
        '
        Me.gridMediciones.AllowUserToAddRows = False
        Me.gridMediciones.AllowUserToDeleteRows = False
        Me.gridMediciones.AllowUserToResizeColumns = False
        Me.gridMediciones.AllowUserToResizeRows = False
        Me.gridMediciones.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.gridMediciones.CausesValidation = False
        Me.gridMediciones.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridMediciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.gridMediciones.ColumnHeadersHeight = 20
        Me.gridMediciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridMediciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.columna0, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridMediciones.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridMediciones.Location = New System.Drawing.Point(30, 60)
        Me.gridMediciones.Margin = New System.Windows.Forms.Padding(4)
        Me.gridMediciones.MultiSelect = False
        Me.gridMediciones.Name = "gridMediciones"
        Me.gridMediciones.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridMediciones.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.gridMediciones.RowHeadersVisible = False
        Me.gridMediciones.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridMediciones.RowTemplate.Height = 18
        Me.gridMediciones.RowTemplate.ReadOnly = True
        Me.gridMediciones.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridMediciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridMediciones.ShowCellToolTips = False
        Me.gridMediciones.Size = New System.Drawing.Size(255, 176)
        Me.gridMediciones.TabIndex = 183
        '
        'columna0
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.columna0.DefaultCellStyle = DataGridViewCellStyle1
        Me.columna0.Frozen = True
        Me.columna0.HeaderText = "Definición"
        Me.columna0.Name = "columna0"
        Me.columna0.ReadOnly = True
        Me.columna0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.columna0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.columna0.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn9.HeaderText = "Valor"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button_generarDXF
        '
        Me.Button_generarDXF.Location = New System.Drawing.Point(324, 75)
        Me.Button_generarDXF.Name = "Button_generarDXF"
        Me.Button_generarDXF.Size = New System.Drawing.Size(118, 22)
        Me.Button_generarDXF.TabIndex = 184
        Me.Button_generarDXF.Text = "Exportar DXF"
        Me.Button_generarDXF.UseVisualStyleBackColor = True
        '
        'Button_generarDoc
        '
        Me.Button_generarDoc.Location = New System.Drawing.Point(324, 117)
        Me.Button_generarDoc.Name = "Button_generarDoc"
        Me.Button_generarDoc.Size = New System.Drawing.Size(118, 22)
        Me.Button_generarDoc.TabIndex = 185
        Me.Button_generarDoc.Text = "Exportar Resultados"
        Me.Button_generarDoc.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.NeptuneTracker.My.Resources.Resources.editor_creu_OEM
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(422, 20)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 186
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Form_nomTrack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(461, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button_generarDoc)
        Me.Controls.Add(Me.Button_generarDXF)
        Me.Controls.Add(Me.gridMediciones)
        Me.Controls.Add(Me.Button_Salir)
        Me.Controls.Add(Me.txtFicheroTrack)
        Me.Controls.Add(Me.lab1)
        Me.Controls.Add(Me.eligeTrack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_nomTrack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fichero Track"
        CType(Me.gridMediciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtFicheroTrack As System.Windows.Forms.TextBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents eligeTrack As System.Windows.Forms.Button
    Friend WithEvents Button_Salir As System.Windows.Forms.Button
    Friend WithEvents dialogoascTrack As System.Windows.Forms.OpenFileDialog
    Friend WithEvents gridMediciones As System.Windows.Forms.DataGridView
    Friend WithEvents columna0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_generarDXF As System.Windows.Forms.Button
    Friend WithEvents Button_generarDoc As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
