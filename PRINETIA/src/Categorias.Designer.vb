<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Categorias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Categorias))
        Me.dataGriew = New System.Windows.Forms.DataGridView()
        Me.BotonBuscar = New System.Windows.Forms.Button()
        Me.InputBuscar = New System.Windows.Forms.TextBox()
        Me.BotonAgregar = New System.Windows.Forms.Button()
        CType(Me.dataGriew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dataGriew
        '
        Me.dataGriew.AllowUserToAddRows = False
        Me.dataGriew.AllowUserToDeleteRows = False
        Me.dataGriew.AllowUserToResizeColumns = False
        Me.dataGriew.AllowUserToResizeRows = False
        Me.dataGriew.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGriew.Location = New System.Drawing.Point(12, 59)
        Me.dataGriew.MultiSelect = False
        Me.dataGriew.Name = "dataGriew"
        Me.dataGriew.ReadOnly = True
        Me.dataGriew.Size = New System.Drawing.Size(654, 316)
        Me.dataGriew.TabIndex = 21
        '
        'BotonBuscar
        '
        Me.BotonBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BotonBuscar.Location = New System.Drawing.Point(270, 19)
        Me.BotonBuscar.Name = "BotonBuscar"
        Me.BotonBuscar.Size = New System.Drawing.Size(113, 31)
        Me.BotonBuscar.TabIndex = 19
        Me.BotonBuscar.Text = "Buscar"
        Me.BotonBuscar.UseVisualStyleBackColor = True
        '
        'InputBuscar
        '
        Me.InputBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputBuscar.Location = New System.Drawing.Point(12, 19)
        Me.InputBuscar.Name = "InputBuscar"
        Me.InputBuscar.Size = New System.Drawing.Size(252, 26)
        Me.InputBuscar.TabIndex = 18
        '
        'BotonAgregar
        '
        Me.BotonAgregar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BotonAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BotonAgregar.Location = New System.Drawing.Point(543, 16)
        Me.BotonAgregar.Name = "BotonAgregar"
        Me.BotonAgregar.Size = New System.Drawing.Size(123, 37)
        Me.BotonAgregar.TabIndex = 20
        Me.BotonAgregar.Text = "+ Agregar"
        Me.BotonAgregar.UseVisualStyleBackColor = False
        '
        'Categorias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 389)
        Me.Controls.Add(Me.dataGriew)
        Me.Controls.Add(Me.BotonBuscar)
        Me.Controls.Add(Me.InputBuscar)
        Me.Controls.Add(Me.BotonAgregar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Categorias"
        Me.Text = "Categorias"
        CType(Me.dataGriew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dataGriew As DataGridView
    Friend WithEvents BotonBuscar As Button
    Friend WithEvents InputBuscar As TextBox
    Friend WithEvents BotonAgregar As Button
End Class
