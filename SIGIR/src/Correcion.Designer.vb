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
        Me.info4 = New System.Windows.Forms.Label()
        Me.ImagenGuardar = New System.Windows.Forms.PictureBox()
        Me.info1 = New System.Windows.Forms.TextBox()
        Me.info3 = New System.Windows.Forms.Label()
        Me.info2 = New System.Windows.Forms.Label()
        Me.placaPB = New System.Windows.Forms.PictureBox()
        Me.PlacaLeida = New System.Windows.Forms.TextBox()
        Me.General = New System.Windows.Forms.PictureBox()
        Me.GroupoListadoPorCategorizar = New System.Windows.Forms.GroupBox()
        Me.Camaras = New System.Windows.Forms.ComboBox()
        Me.dataGriew = New System.Windows.Forms.DataGridView()
        Me.Texto14 = New System.Windows.Forms.Label()
        Me.GrupoDeImagenes.SuspendLayout()
        CType(Me.ImagenGuardar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.placaPB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.General, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupoListadoPorCategorizar.SuspendLayout()
        CType(Me.dataGriew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrupoDeImagenes
        '
        Me.GrupoDeImagenes.Controls.Add(Me.info4)
        Me.GrupoDeImagenes.Controls.Add(Me.ImagenGuardar)
        Me.GrupoDeImagenes.Controls.Add(Me.info1)
        Me.GrupoDeImagenes.Controls.Add(Me.info3)
        Me.GrupoDeImagenes.Controls.Add(Me.info2)
        Me.GrupoDeImagenes.Controls.Add(Me.placaPB)
        Me.GrupoDeImagenes.Controls.Add(Me.PlacaLeida)
        Me.GrupoDeImagenes.Controls.Add(Me.General)
        Me.GrupoDeImagenes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoDeImagenes.Location = New System.Drawing.Point(12, 30)
        Me.GrupoDeImagenes.Name = "GrupoDeImagenes"
        Me.GrupoDeImagenes.Size = New System.Drawing.Size(614, 622)
        Me.GrupoDeImagenes.TabIndex = 4
        Me.GrupoDeImagenes.TabStop = False
        Me.GrupoDeImagenes.Text = "Registro Fotografico"
        '
        'info4
        '
        Me.info4.AutoSize = True
        Me.info4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.info4.Location = New System.Drawing.Point(15, 422)
        Me.info4.Name = "info4"
        Me.info4.Size = New System.Drawing.Size(28, 18)
        Me.info4.TabIndex = 112
        Me.info4.Text = "NA"
        '
        'ImagenGuardar
        '
        Me.ImagenGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImagenGuardar.Image = My.Resources.Resources.guardar
        Me.ImagenGuardar.Location = New System.Drawing.Point(549, 522)
        Me.ImagenGuardar.Name = "ImagenGuardar"
        Me.ImagenGuardar.Size = New System.Drawing.Size(46, 47)
        Me.ImagenGuardar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImagenGuardar.TabIndex = 111
        Me.ImagenGuardar.TabStop = False
        '
        'info1
        '
        Me.info1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.info1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.info1.Location = New System.Drawing.Point(264, 469)
        Me.info1.Name = "info1"
        Me.info1.ReadOnly = True
        Me.info1.Size = New System.Drawing.Size(331, 19)
        Me.info1.TabIndex = 11
        Me.info1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'info3
        '
        Me.info3.AutoSize = True
        Me.info3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.info3.Location = New System.Drawing.Point(15, 363)
        Me.info3.Name = "info3"
        Me.info3.Size = New System.Drawing.Size(28, 18)
        Me.info3.TabIndex = 10
        Me.info3.Text = "NA"
        '
        'info2
        '
        Me.info2.AutoSize = True
        Me.info2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.info2.Location = New System.Drawing.Point(15, 392)
        Me.info2.Name = "info2"
        Me.info2.Size = New System.Drawing.Size(28, 18)
        Me.info2.TabIndex = 9
        Me.info2.Text = "NA"
        '
        'placaPB
        '
        Me.placaPB.BackColor = System.Drawing.Color.White
        Me.placaPB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.placaPB.Location = New System.Drawing.Point(6, 459)
        Me.placaPB.Name = "placaPB"
        Me.placaPB.Size = New System.Drawing.Size(239, 157)
        Me.placaPB.TabIndex = 4
        Me.placaPB.TabStop = False
        '
        'PlacaLeida
        '
        Me.PlacaLeida.BackColor = System.Drawing.Color.White
        Me.PlacaLeida.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlacaLeida.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PlacaLeida.Location = New System.Drawing.Point(251, 494)
        Me.PlacaLeida.Multiline = True
        Me.PlacaLeida.Name = "PlacaLeida"
        Me.PlacaLeida.Size = New System.Drawing.Size(357, 103)
        Me.PlacaLeida.TabIndex = 7
        Me.PlacaLeida.Text = "NA"
        '
        'General
        '
        Me.General.BackColor = System.Drawing.SystemColors.Window
        Me.General.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.General.Location = New System.Drawing.Point(6, 27)
        Me.General.Name = "General"
        Me.General.Size = New System.Drawing.Size(602, 426)
        Me.General.TabIndex = 1
        Me.General.TabStop = False
        '
        'GroupoListadoPorCategorizar
        '
        Me.GroupoListadoPorCategorizar.Controls.Add(Me.Camaras)
        Me.GroupoListadoPorCategorizar.Controls.Add(Me.dataGriew)
        Me.GroupoListadoPorCategorizar.Controls.Add(Me.Texto14)
        Me.GroupoListadoPorCategorizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupoListadoPorCategorizar.Location = New System.Drawing.Point(632, 30)
        Me.GroupoListadoPorCategorizar.Name = "GroupoListadoPorCategorizar"
        Me.GroupoListadoPorCategorizar.Size = New System.Drawing.Size(355, 622)
        Me.GroupoListadoPorCategorizar.TabIndex = 31
        Me.GroupoListadoPorCategorizar.TabStop = False
        Me.GroupoListadoPorCategorizar.Text = "Placas por Corregir"
        '
        'Camaras
        '
        Me.Camaras.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Camaras.FormattingEnabled = True
        Me.Camaras.Location = New System.Drawing.Point(148, 27)
        Me.Camaras.Name = "Camaras"
        Me.Camaras.Size = New System.Drawing.Size(146, 28)
        Me.Camaras.TabIndex = 108
        '
        'dataGriew
        '
        Me.dataGriew.AllowUserToAddRows = False
        Me.dataGriew.AllowUserToDeleteRows = False
        Me.dataGriew.AllowUserToOrderColumns = True
        Me.dataGriew.AllowUserToResizeRows = False
        Me.dataGriew.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGriew.Location = New System.Drawing.Point(6, 63)
        Me.dataGriew.Name = "dataGriew"
        Me.dataGriew.Size = New System.Drawing.Size(343, 553)
        Me.dataGriew.TabIndex = 15
        '
        'Texto14
        '
        Me.Texto14.AutoSize = True
        Me.Texto14.Location = New System.Drawing.Point(62, 33)
        Me.Texto14.Name = "Texto14"
        Me.Texto14.Size = New System.Drawing.Size(66, 16)
        Me.Texto14.TabIndex = 14
        Me.Texto14.Text = "Cámaras:"
        '
        'Correcion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(999, 664)
        Me.Controls.Add(Me.GroupoListadoPorCategorizar)
        Me.Controls.Add(Me.GrupoDeImagenes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Correcion"
        Me.Text = "Correcion de Placas"
        Me.GrupoDeImagenes.ResumeLayout(False)
        Me.GrupoDeImagenes.PerformLayout()
        CType(Me.ImagenGuardar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.placaPB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.General, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupoListadoPorCategorizar.ResumeLayout(False)
        Me.GroupoListadoPorCategorizar.PerformLayout()
        CType(Me.dataGriew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrupoDeImagenes As GroupBox
    Friend WithEvents General As PictureBox
    Friend WithEvents placaPB As PictureBox
    Friend WithEvents PlacaLeida As TextBox
    Friend WithEvents GroupoListadoPorCategorizar As GroupBox
    Friend WithEvents dataGriew As DataGridView
    Friend WithEvents Texto14 As Label
    Friend WithEvents Camaras As ComboBox
    Friend WithEvents info3 As Label
    Friend WithEvents info2 As Label
    Friend WithEvents info1 As TextBox
    Friend WithEvents ImagenGuardar As PictureBox
    Friend WithEvents info4 As Label
End Class
