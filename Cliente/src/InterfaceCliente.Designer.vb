<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InterfaceCliente
  Inherits System.Windows.Forms.Form

  'Form reemplaza a Dispose para limpiar la lista de componentes.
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

  'Requerido por el Diseñador de Windows Forms
  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InterfaceCliente))
    Me.Inicio = New System.Windows.Forms.Timer(Me.components)
    Me.LogTextBox = New System.Windows.Forms.TextBox()
    Me.LabelEstado = New System.Windows.Forms.Label()
    Me.ConectarSocket = New System.Windows.Forms.Timer(Me.components)
    Me.Inicial2 = New System.Windows.Forms.Timer(Me.components)
    Me.WebCam = New System.Windows.Forms.Timer(Me.components)
    Me.GuardarConfiguracion = New System.Windows.Forms.Button()
    Me.BotonInterfaceGrafica = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'Inicio
    '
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
    Me.LabelEstado.Size = New System.Drawing.Size(129, 20)
    Me.LabelEstado.TabIndex = 1
    Me.LabelEstado.Text = "Interface Grafica"
    '
    'ConectarSocket
    '
    Me.ConectarSocket.Interval = 10000
    '
    'Inicial2
    '
    '
    'WebCam
    '
    Me.WebCam.Interval = 1000
    '
    'GuardarConfiguracion
    '
    Me.GuardarConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GuardarConfiguracion.Location = New System.Drawing.Point(32, 276)
    Me.GuardarConfiguracion.Name = "GuardarConfiguracion"
    Me.GuardarConfiguracion.Size = New System.Drawing.Size(182, 58)
    Me.GuardarConfiguracion.TabIndex = 20
    Me.GuardarConfiguracion.Text = "Configuracion"
    Me.GuardarConfiguracion.UseVisualStyleBackColor = True
    '
    'BotonInterfaceGrafica
    '
    Me.BotonInterfaceGrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BotonInterfaceGrafica.Location = New System.Drawing.Point(220, 276)
    Me.BotonInterfaceGrafica.Name = "BotonInterfaceGrafica"
    Me.BotonInterfaceGrafica.Size = New System.Drawing.Size(202, 58)
    Me.BotonInterfaceGrafica.TabIndex = 21
    Me.BotonInterfaceGrafica.Text = "Interface Grafica"
    Me.BotonInterfaceGrafica.UseVisualStyleBackColor = True
    '
    'InterfaceCliente
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(483, 352)
    Me.Controls.Add(Me.BotonInterfaceGrafica)
    Me.Controls.Add(Me.GuardarConfiguracion)
    Me.Controls.Add(Me.LabelEstado)
    Me.Controls.Add(Me.LogTextBox)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "InterfaceCliente"
    Me.ShowInTaskbar = False
    Me.Text = "Interface Grafica"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents Inicio As Timer
  Friend WithEvents LogTextBox As TextBox
  Friend WithEvents LabelEstado As Label
  Friend WithEvents ConectarSocket As Timer
  Friend WithEvents Inicial2 As Timer
    Friend WithEvents WebCam As Timer
    Friend WithEvents GuardarConfiguracion As Button
    Friend WithEvents BotonInterfaceGrafica As Button
End Class
