<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DispensadorForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DispensadorForm))
        Me.TEXTO = New System.Windows.Forms.Label()
        Me.ObtenerModulo = New System.Windows.Forms.Timer(Me.components)
        Me.LOGO = New System.Windows.Forms.PictureBox()
        Me.PlacaText = New System.Windows.Forms.Label()
        Me.VIDEO = New AxWMPLib.AxWindowsMediaPlayer()
        Me.codigoDeBarras = New System.Windows.Forms.TextBox()
        CType(Me.LOGO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VIDEO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TEXTO
        '
        Me.TEXTO.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TEXTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TEXTO.ForeColor = System.Drawing.Color.LimeGreen
        Me.TEXTO.Location = New System.Drawing.Point(12, 649)
        Me.TEXTO.Name = "TEXTO"
        Me.TEXTO.Size = New System.Drawing.Size(971, 76)
        Me.TEXTO.TabIndex = 1
        Me.TEXTO.Text = "....."
        Me.TEXTO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ObtenerModulo
        '
        Me.ObtenerModulo.Interval = 1000
        '
        'LOGO
        '
        Me.LOGO.Location = New System.Drawing.Point(613, 203)
        Me.LOGO.Name = "LOGO"
        Me.LOGO.Size = New System.Drawing.Size(276, 137)
        Me.LOGO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LOGO.TabIndex = 35
        Me.LOGO.TabStop = False
        '
        'PlacaText
        '
        Me.PlacaText.AutoSize = True
        Me.PlacaText.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlacaText.ForeColor = System.Drawing.Color.Chartreuse
        Me.PlacaText.Location = New System.Drawing.Point(725, 424)
        Me.PlacaText.Name = "PlacaText"
        Me.PlacaText.Size = New System.Drawing.Size(73, 29)
        Me.PlacaText.TabIndex = 36
        Me.PlacaText.Text = "Placa"
        '
        'VIDEO
        '
        Me.VIDEO.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VIDEO.Enabled = True
        Me.VIDEO.Location = New System.Drawing.Point(12, 16)
        Me.VIDEO.Name = "VIDEO"
        Me.VIDEO.OcxState = CType(resources.GetObject("VIDEO.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VIDEO.Size = New System.Drawing.Size(1128, 618)
        Me.VIDEO.TabIndex = 0
        '
        'codigoDeBarras
        '
        Me.codigoDeBarras.BackColor = System.Drawing.SystemColors.InfoText
        Me.codigoDeBarras.ForeColor = System.Drawing.SystemColors.Info
        Me.codigoDeBarras.Location = New System.Drawing.Point(489, 717)
        Me.codigoDeBarras.Name = "codigoDeBarras"
        Me.codigoDeBarras.Size = New System.Drawing.Size(15, 20)
        Me.codigoDeBarras.TabIndex = 37
        '
        'DispensadorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(1234, 749)
        Me.Controls.Add(Me.codigoDeBarras)
        Me.Controls.Add(Me.PlacaText)
        Me.Controls.Add(Me.LOGO)
        Me.Controls.Add(Me.TEXTO)
        Me.Controls.Add(Me.VIDEO)
        Me.Cursor = System.Windows.Forms.Cursors.PanNW
        Me.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DispensadorForm"
        Me.Text = "Dispensador"
        Me.TopMost = True
        CType(Me.LOGO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VIDEO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VIDEO As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents TEXTO As Label
    Friend WithEvents ObtenerModulo As Timer
    Friend WithEvents logoD As PictureBox
    Friend WithEvents LOGO As PictureBox
    Friend WithEvents PlacaText As Label
    Friend WithEvents codigoDeBarras As TextBox
End Class
