<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArchivosConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArchivosConfig))
        Me.codigo = New System.Windows.Forms.TextBox()
        Me.Encriptar = New System.Windows.Forms.Button()
        Me.Desencriptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'codigo
        '
        Me.codigo.Location = New System.Drawing.Point(12, 23)
        Me.codigo.Multiline = True
        Me.codigo.Name = "codigo"
        Me.codigo.Size = New System.Drawing.Size(432, 186)
        Me.codigo.TabIndex = 0
        '
        'Encriptar
        '
        Me.Encriptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Encriptar.Location = New System.Drawing.Point(36, 225)
        Me.Encriptar.Name = "Encriptar"
        Me.Encriptar.Size = New System.Drawing.Size(166, 47)
        Me.Encriptar.TabIndex = 1
        Me.Encriptar.Text = "Encriptar"
        Me.Encriptar.UseVisualStyleBackColor = True
        '
        'Desencriptar
        '
        Me.Desencriptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Desencriptar.Location = New System.Drawing.Point(225, 225)
        Me.Desencriptar.Name = "Desencriptar"
        Me.Desencriptar.Size = New System.Drawing.Size(166, 47)
        Me.Desencriptar.TabIndex = 2
        Me.Desencriptar.Text = "Desencriptar"
        Me.Desencriptar.UseVisualStyleBackColor = True
        '
        'ArchivosConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 296)
        Me.Controls.Add(Me.Desencriptar)
        Me.Controls.Add(Me.Encriptar)
        Me.Controls.Add(Me.codigo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ArchivosConfig"
        Me.Text = "Archivos de Configuración"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents codigo As TextBox
    Friend WithEvents Encriptar As Button
    Friend WithEvents Desencriptar As Button
End Class
