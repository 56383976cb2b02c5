<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.Texto2 = New System.Windows.Forms.Label()
        Me.Texto3 = New System.Windows.Forms.Label()
        Me.InputUsuario = New System.Windows.Forms.TextBox()
        Me.Inicio = New System.Windows.Forms.Button()
        Me.InputClave = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Texto2
        '
        Me.Texto2.AutoSize = True
        Me.Texto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Texto2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Texto2.Location = New System.Drawing.Point(116, 198)
        Me.Texto2.Name = "Texto2"
        Me.Texto2.Size = New System.Drawing.Size(58, 16)
        Me.Texto2.TabIndex = 0
        Me.Texto2.Text = "Usuario:"
        '
        'Texto3
        '
        Me.Texto3.AutoSize = True
        Me.Texto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Texto3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Texto3.Location = New System.Drawing.Point(116, 254)
        Me.Texto3.Name = "Texto3"
        Me.Texto3.Size = New System.Drawing.Size(46, 16)
        Me.Texto3.TabIndex = 1
        Me.Texto3.Text = "Clave:"
        '
        'InputUsuario
        '
        Me.InputUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputUsuario.Location = New System.Drawing.Point(119, 217)
        Me.InputUsuario.Name = "InputUsuario"
        Me.InputUsuario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InputUsuario.Size = New System.Drawing.Size(191, 26)
        Me.InputUsuario.TabIndex = 2
        '
        'Inicio
        '
        Me.Inicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inicio.Location = New System.Drawing.Point(136, 324)
        Me.Inicio.Name = "Inicio"
        Me.Inicio.Size = New System.Drawing.Size(159, 49)
        Me.Inicio.TabIndex = 4
        Me.Inicio.Text = "Iniciar "
        Me.Inicio.UseVisualStyleBackColor = True
        '
        'InputClave
        '
        Me.InputClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputClave.Location = New System.Drawing.Point(119, 273)
        Me.InputClave.Name = "InputClave"
        Me.InputClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.InputClave.Size = New System.Drawing.Size(191, 26)
        Me.InputClave.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo1
        Me.PictureBox1.Location = New System.Drawing.Point(136, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(142, 142)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 428)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Inicio)
        Me.Controls.Add(Me.InputClave)
        Me.Controls.Add(Me.InputUsuario)
        Me.Controls.Add(Me.Texto3)
        Me.Controls.Add(Me.Texto2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Login"
        Me.Text = "SIGIR -Inicio de Sesión"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Texto2 As Label
    Friend WithEvents Texto3 As Label
    Friend WithEvents InputUsuario As TextBox
    Friend WithEvents Inicio As Button
    Friend WithEvents InputClave As TextBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
