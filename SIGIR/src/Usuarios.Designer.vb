<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usuarios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usuarios))
        Me.InputBuscarUsuarios = New System.Windows.Forms.TextBox()
        Me.BotonBuscar = New System.Windows.Forms.Button()
        Me.dataGriewUsuarios = New System.Windows.Forms.DataGridView()
        Me.BotonAgregar = New System.Windows.Forms.Button()
        CType(Me.dataGriewUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InputBuscarUsuarios
        '
        Me.InputBuscarUsuarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputBuscarUsuarios.Location = New System.Drawing.Point(12, 35)
        Me.InputBuscarUsuarios.Name = "InputBuscarUsuarios"
        Me.InputBuscarUsuarios.Size = New System.Drawing.Size(252, 26)
        Me.InputBuscarUsuarios.TabIndex = 9
        '
        'BotonBuscar
        '
        Me.BotonBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BotonBuscar.Location = New System.Drawing.Point(270, 34)
        Me.BotonBuscar.Name = "BotonBuscar"
        Me.BotonBuscar.Size = New System.Drawing.Size(113, 31)
        Me.BotonBuscar.TabIndex = 10
        Me.BotonBuscar.Text = "Buscar"
        Me.BotonBuscar.UseVisualStyleBackColor = True
        '
        'dataGriewUsuarios
        '
        Me.dataGriewUsuarios.AllowUserToAddRows = False
        Me.dataGriewUsuarios.AllowUserToDeleteRows = False
        Me.dataGriewUsuarios.AllowUserToResizeColumns = False
        Me.dataGriewUsuarios.AllowUserToResizeRows = False
        Me.dataGriewUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGriewUsuarios.Location = New System.Drawing.Point(12, 74)
        Me.dataGriewUsuarios.MultiSelect = False
        Me.dataGriewUsuarios.Name = "dataGriewUsuarios"
        Me.dataGriewUsuarios.ReadOnly = True
        Me.dataGriewUsuarios.Size = New System.Drawing.Size(752, 409)
        Me.dataGriewUsuarios.TabIndex = 11
        '
        'BotonAgregar
        '
        Me.BotonAgregar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BotonAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BotonAgregar.Location = New System.Drawing.Point(641, 31)
        Me.BotonAgregar.Name = "BotonAgregar"
        Me.BotonAgregar.Size = New System.Drawing.Size(123, 37)
        Me.BotonAgregar.TabIndex = 13
        Me.BotonAgregar.Text = "+ Agregar"
        Me.BotonAgregar.UseVisualStyleBackColor = False
        '
        'Usuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 495)
        Me.Controls.Add(Me.dataGriewUsuarios)
        Me.Controls.Add(Me.BotonBuscar)
        Me.Controls.Add(Me.InputBuscarUsuarios)
        Me.Controls.Add(Me.BotonAgregar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Usuarios"
        Me.Text = "Usuarios"
        CType(Me.dataGriewUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputBuscarUsuarios As System.Windows.Forms.TextBox
    Friend WithEvents BotonBuscar As System.Windows.Forms.Button
    Friend WithEvents dataGriewUsuarios As System.Windows.Forms.DataGridView
    Friend WithEvents BotonAgregar As System.Windows.Forms.Button
End Class
