<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Inicial
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Inicial))
        Me.Inicio = New System.Windows.Forms.Timer(Me.components)
        Me.LogTextBox = New System.Windows.Forms.TextBox()
        Me.LabelEstado = New System.Windows.Forms.Label()
        Me.ConectarSocket = New System.Windows.Forms.Timer(Me.components)
        Me.Inicial2 = New System.Windows.Forms.Timer(Me.components)
        Me.GuardarConfiguracion = New System.Windows.Forms.Button()
        Me.WebCam = New System.Windows.Forms.Timer(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LogTextBox
        '
        Me.LogTextBox.Location = New System.Drawing.Point(12, 41)
        Me.LogTextBox.Multiline = True
        Me.LogTextBox.Name = "LogTextBox"
        Me.LogTextBox.ReadOnly = True
        Me.LogTextBox.Size = New System.Drawing.Size(457, 229)
        Me.LogTextBox.TabIndex = 0
        '
        'LabelEstado
        '
        Me.LabelEstado.AutoSize = True
        Me.LabelEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEstado.Location = New System.Drawing.Point(161, 11)
        Me.LabelEstado.Name = "LabelEstado"
        Me.LabelEstado.Size = New System.Drawing.Size(145, 20)
        Me.LabelEstado.TabIndex = 1
        Me.LabelEstado.Text = "Eventos del Cliente"
        '
        'ConectarSocket
        '
        Me.ConectarSocket.Interval = 10000
        '
        'GuardarConfiguracion
        '
        Me.GuardarConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GuardarConfiguracion.Location = New System.Drawing.Point(12, 276)
        Me.GuardarConfiguracion.Name = "GuardarConfiguracion"
        Me.GuardarConfiguracion.Size = New System.Drawing.Size(89, 84)
        Me.GuardarConfiguracion.TabIndex = 20
        Me.GuardarConfiguracion.Text = "Config"
        Me.GuardarConfiguracion.UseVisualStyleBackColor = True
        '
        'WebCam
        '
        Me.WebCam.Interval = 1000
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(107, 276)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 39)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "Iniciar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(180, 276)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(67, 39)
        Me.Button5.TabIndex = 27
        Me.Button5.Text = "RF"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(253, 276)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 39)
        Me.Button6.TabIndex = 28
        Me.Button6.Text = "GT"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(405, 276)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 39)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "GetS"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(323, 276)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(76, 39)
        Me.Button9.TabIndex = 32
        Me.Button9.Text = "Err"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(107, 321)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(67, 39)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = "Iniciar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(183, 321)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(64, 39)
        Me.Button7.TabIndex = 35
        Me.Button7.Text = "Read"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(323, 321)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(76, 39)
        Me.Button8.TabIndex = 36
        Me.Button8.Text = "Dev"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(405, 321)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(64, 39)
        Me.Button10.TabIndex = 37
        Me.Button10.Text = "Trag"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(253, 321)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 39)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "Write"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(12, 366)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(457, 39)
        Me.Button11.TabIndex = 39
        Me.Button11.Text = "GET SENSORES"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Inicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(483, 423)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GuardarConfiguracion)
        Me.Controls.Add(Me.LabelEstado)
        Me.Controls.Add(Me.LogTextBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Inicial"
        Me.ShowInTaskbar = False
        Me.Text = "Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Inicio As Timer
    Friend WithEvents LogTextBox As TextBox
    Friend WithEvents LabelEstado As Label
    Friend WithEvents ConectarSocket As Timer
    Friend WithEvents Inicial2 As Timer
    Friend WithEvents GuardarConfiguracion As Button
    Friend WithEvents WebCam As Timer
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button11 As Button
End Class
