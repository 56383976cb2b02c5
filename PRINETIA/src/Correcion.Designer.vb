<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Correcion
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Correcion))
    Me.GrupoDeImagenes = New System.Windows.Forms.GroupBox()
    Me.Texto5 = New System.Windows.Forms.Label()
    Me.imagenFotoDeEntrada = New System.Windows.Forms.PictureBox()
    Me.ImagenPlacaDeEntrada = New System.Windows.Forms.PictureBox()
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.GroupoListadoPorCategorizar = New System.Windows.Forms.GroupBox()
    Me.DataGridView1 = New System.Windows.Forms.DataGridView()
    Me.Texto14 = New System.Windows.Forms.Label()
    Me.SelectFiltroPorCamara = New System.Windows.Forms.ComboBox()
    Me.ImagenGuardar = New System.Windows.Forms.PictureBox()
    Me.ImagenSiguienteRegistro = New System.Windows.Forms.PictureBox()
    Me.ImagenAnteriorRegistro = New System.Windows.Forms.PictureBox()
    Me.GrupoDeImagenes.SuspendLayout()
    CType(Me.imagenFotoDeEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImagenPlacaDeEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupoListadoPorCategorizar.SuspendLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImagenGuardar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImagenSiguienteRegistro, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImagenAnteriorRegistro, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GrupoDeImagenes
    '
    Me.GrupoDeImagenes.Controls.Add(Me.ImagenPlacaDeEntrada)
    Me.GrupoDeImagenes.Controls.Add(Me.Texto5)
    Me.GrupoDeImagenes.Controls.Add(Me.TextBox1)
    Me.GrupoDeImagenes.Controls.Add(Me.imagenFotoDeEntrada)
    Me.GrupoDeImagenes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GrupoDeImagenes.Location = New System.Drawing.Point(12, 30)
    Me.GrupoDeImagenes.Name = "GrupoDeImagenes"
    Me.GrupoDeImagenes.Size = New System.Drawing.Size(591, 595)
    Me.GrupoDeImagenes.TabIndex = 4
    Me.GrupoDeImagenes.TabStop = False
    Me.GrupoDeImagenes.Text = "Registro Fotografico"
    '
    'Texto5
    '
    Me.Texto5.AutoSize = True
    Me.Texto5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Texto5.Location = New System.Drawing.Point(315, 459)
    Me.Texto5.Name = "Texto5"
    Me.Texto5.Size = New System.Drawing.Size(140, 31)
    Me.Texto5.TabIndex = 4
    Me.Texto5.Text = "Puerta 1-1"
    '
    'imagenFotoDeEntrada
    '
    Me.imagenFotoDeEntrada.BackColor = System.Drawing.SystemColors.Window
    Me.imagenFotoDeEntrada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.imagenFotoDeEntrada.Location = New System.Drawing.Point(6, 27)
    Me.imagenFotoDeEntrada.Name = "imagenFotoDeEntrada"
    Me.imagenFotoDeEntrada.Size = New System.Drawing.Size(563, 426)
    Me.imagenFotoDeEntrada.TabIndex = 1
    Me.imagenFotoDeEntrada.TabStop = False
    '
    'ImagenPlacaDeEntrada
    '
    Me.ImagenPlacaDeEntrada.BackColor = System.Drawing.Color.White
    Me.ImagenPlacaDeEntrada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.ImagenPlacaDeEntrada.Location = New System.Drawing.Point(6, 459)
    Me.ImagenPlacaDeEntrada.Name = "ImagenPlacaDeEntrada"
    Me.ImagenPlacaDeEntrada.Size = New System.Drawing.Size(176, 119)
    Me.ImagenPlacaDeEntrada.TabIndex = 4
    Me.ImagenPlacaDeEntrada.TabStop = False
    '
    'TextBox1
    '
    Me.TextBox1.BackColor = System.Drawing.Color.GreenYellow
    Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox1.Location = New System.Drawing.Point(239, 495)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(282, 80)
    Me.TextBox1.TabIndex = 7
    Me.TextBox1.Text = "BRJ765"
    '
    'GroupoListadoPorCategorizar
    '
    Me.GroupoListadoPorCategorizar.Controls.Add(Me.DataGridView1)
    Me.GroupoListadoPorCategorizar.Controls.Add(Me.Texto14)
    Me.GroupoListadoPorCategorizar.Controls.Add(Me.SelectFiltroPorCamara)
    Me.GroupoListadoPorCategorizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupoListadoPorCategorizar.Location = New System.Drawing.Point(609, 30)
    Me.GroupoListadoPorCategorizar.Name = "GroupoListadoPorCategorizar"
    Me.GroupoListadoPorCategorizar.Size = New System.Drawing.Size(296, 476)
    Me.GroupoListadoPorCategorizar.TabIndex = 31
    Me.GroupoListadoPorCategorizar.TabStop = False
    Me.GroupoListadoPorCategorizar.Text = "Placas por Corregir"
    '
    'DataGridView1
    '
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView1.Location = New System.Drawing.Point(14, 48)
    Me.DataGridView1.Name = "DataGridView1"
    Me.DataGridView1.Size = New System.Drawing.Size(270, 416)
    Me.DataGridView1.TabIndex = 15
    '
    'Texto14
    '
    Me.Texto14.AutoSize = True
    Me.Texto14.Location = New System.Drawing.Point(25, 24)
    Me.Texto14.Name = "Texto14"
    Me.Texto14.Size = New System.Drawing.Size(66, 16)
    Me.Texto14.TabIndex = 14
    Me.Texto14.Text = "Cámaras:"
    '
    'SelectFiltroPorCamara
    '
    Me.SelectFiltroPorCamara.FormattingEnabled = True
    Me.SelectFiltroPorCamara.Items.AddRange(New Object() {"Todas las camaras"})
    Me.SelectFiltroPorCamara.Location = New System.Drawing.Point(97, 21)
    Me.SelectFiltroPorCamara.Name = "SelectFiltroPorCamara"
    Me.SelectFiltroPorCamara.Size = New System.Drawing.Size(121, 24)
    Me.SelectFiltroPorCamara.TabIndex = 0
    '
    'ImagenGuardar
    '
    Me.ImagenGuardar.Location = New System.Drawing.Point(785, 546)
    Me.ImagenGuardar.Name = "ImagenGuardar"
    Me.ImagenGuardar.Size = New System.Drawing.Size(52, 49)
    Me.ImagenGuardar.TabIndex = 34
    Me.ImagenGuardar.TabStop = False
    '
    'ImagenSiguienteRegistro
    '
    Me.ImagenSiguienteRegistro.Location = New System.Drawing.Point(725, 546)
    Me.ImagenSiguienteRegistro.Name = "ImagenSiguienteRegistro"
    Me.ImagenSiguienteRegistro.Size = New System.Drawing.Size(52, 49)
    Me.ImagenSiguienteRegistro.TabIndex = 33
    Me.ImagenSiguienteRegistro.TabStop = False
    '
    'ImagenAnteriorRegistro
    '
    Me.ImagenAnteriorRegistro.Location = New System.Drawing.Point(664, 546)
    Me.ImagenAnteriorRegistro.Name = "ImagenAnteriorRegistro"
    Me.ImagenAnteriorRegistro.Size = New System.Drawing.Size(52, 49)
    Me.ImagenAnteriorRegistro.TabIndex = 32
    Me.ImagenAnteriorRegistro.TabStop = False
    '
    'Correcion
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1030, 676)
    Me.Controls.Add(Me.ImagenGuardar)
    Me.Controls.Add(Me.ImagenSiguienteRegistro)
    Me.Controls.Add(Me.ImagenAnteriorRegistro)
    Me.Controls.Add(Me.GroupoListadoPorCategorizar)
    Me.Controls.Add(Me.GrupoDeImagenes)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "Correcion"
    Me.Text = "Correcion de Placas"
    Me.GrupoDeImagenes.ResumeLayout(False)
    Me.GrupoDeImagenes.PerformLayout()
    CType(Me.imagenFotoDeEntrada, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImagenPlacaDeEntrada, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupoListadoPorCategorizar.ResumeLayout(False)
    Me.GroupoListadoPorCategorizar.PerformLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImagenGuardar, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImagenSiguienteRegistro, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImagenAnteriorRegistro, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GrupoDeImagenes As System.Windows.Forms.GroupBox
  Friend WithEvents Texto5 As System.Windows.Forms.Label
  Friend WithEvents imagenFotoDeEntrada As System.Windows.Forms.PictureBox
  Friend WithEvents ImagenPlacaDeEntrada As System.Windows.Forms.PictureBox
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents GroupoListadoPorCategorizar As System.Windows.Forms.GroupBox
  Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
  Friend WithEvents Texto14 As System.Windows.Forms.Label
  Friend WithEvents SelectFiltroPorCamara As System.Windows.Forms.ComboBox
  Friend WithEvents ImagenGuardar As System.Windows.Forms.PictureBox
  Friend WithEvents ImagenSiguienteRegistro As System.Windows.Forms.PictureBox
  Friend WithEvents ImagenAnteriorRegistro As System.Windows.Forms.PictureBox
End Class
