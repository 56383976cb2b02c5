<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Categorizar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Categorizar))
        Me.dataGriew = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Categoria = New System.Windows.Forms.ComboBox()
        Me.Guardar = New System.Windows.Forms.Button()
        CType(Me.dataGriew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dataGriew
        '
        Me.dataGriew.AllowUserToAddRows = False
        Me.dataGriew.AllowUserToDeleteRows = False
        Me.dataGriew.AllowUserToResizeRows = False
        Me.dataGriew.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGriew.MultiSelect = False
        Me.dataGriew.ReadOnly = True
        Me.dataGriew.Location = New System.Drawing.Point(12, 59)
        Me.dataGriew.Name = "dataGriew"
        Me.dataGriew.Size = New System.Drawing.Size(654, 316)
        Me.dataGriew.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Categoría:"
        '
        'Categoria
        '
        Me.Categoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Categoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Categoria.Location = New System.Drawing.Point(90, 22)
        Me.Categoria.Name = "Categoria"
        Me.Categoria.Size = New System.Drawing.Size(250, 24)
        Me.Categoria.TabIndex = 3
        '
        'Guardar
        '
        Me.Guardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Guardar.Location = New System.Drawing.Point(517, 380)
        Me.Guardar.Name = "Guardar"
        Me.Guardar.Size = New System.Drawing.Size(149, 40)
        Me.Guardar.TabIndex = 4
        Me.Guardar.Text = "Guardar"
        Me.Guardar.UseVisualStyleBackColor = True
        '
        'Categorizar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 430)
        Me.Controls.Add(Me.dataGriew)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Categoria)
        Me.Controls.Add(Me.Guardar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Categorizar"
        Me.Text = "Categorizar"
        CType(Me.dataGriew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dataGriew As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Categoria As ComboBox
    Friend WithEvents Guardar As Button
End Class
