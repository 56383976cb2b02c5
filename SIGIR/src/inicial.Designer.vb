<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class inicial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(inicial))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.InicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategorizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorreccionDePlacasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonitorTiempoRealToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlertasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AperturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategorizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguracionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutorizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CamarasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivosConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlarmasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InicioToolStripMenuItem, Me.ReportesToolStripMenuItem, Me.ConfiguracionToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(773, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuPrincipal"
        '
        'InicioToolStripMenuItem
        '
        Me.InicioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuditarToolStripMenuItem, Me.CategorizarToolStripMenuItem, Me.CorreccionDePlacasToolStripMenuItem, Me.MonitorTiempoRealToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.InicioToolStripMenuItem.Name = "InicioToolStripMenuItem"
        Me.InicioToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.InicioToolStripMenuItem.Text = "Operación"
        '
        'AuditarToolStripMenuItem
        '
        Me.AuditarToolStripMenuItem.Name = "AuditarToolStripMenuItem"
        Me.AuditarToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AuditarToolStripMenuItem.Text = "Auditar"
        '
        'CategorizarToolStripMenuItem
        '
        Me.CategorizarToolStripMenuItem.Name = "CategorizarToolStripMenuItem"
        Me.CategorizarToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CategorizarToolStripMenuItem.Text = "Categorizar"
        '
        'CorreccionDePlacasToolStripMenuItem
        '
        Me.CorreccionDePlacasToolStripMenuItem.Name = "CorreccionDePlacasToolStripMenuItem"
        Me.CorreccionDePlacasToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CorreccionDePlacasToolStripMenuItem.Text = "Correcion de Placas"
        '
        'MonitorTiempoRealToolStripMenuItem
        '
        Me.MonitorTiempoRealToolStripMenuItem.Name = "MonitorTiempoRealToolStripMenuItem"
        Me.MonitorTiempoRealToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.MonitorTiempoRealToolStripMenuItem.Text = "Monitoreo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlertasToolStripMenuItem, Me.AperturaToolStripMenuItem, Me.InventarioToolStripMenuItem, Me.MovimientosToolStripMenuItem, Me.CategorizacionesToolStripMenuItem})
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ReportesToolStripMenuItem.Text = "Reportes"
        '
        'AlertasToolStripMenuItem
        '
        Me.AlertasToolStripMenuItem.Name = "AlertasToolStripMenuItem"
        Me.AlertasToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.AlertasToolStripMenuItem.Text = "Alertas"
        '
        'AperturaToolStripMenuItem
        '
        Me.AperturaToolStripMenuItem.Name = "AperturaToolStripMenuItem"
        Me.AperturaToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.AperturaToolStripMenuItem.Text = "Aperturas"
        '
        'InventarioToolStripMenuItem
        '
        Me.InventarioToolStripMenuItem.Name = "InventarioToolStripMenuItem"
        Me.InventarioToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.InventarioToolStripMenuItem.Text = "Inventario"
        '
        'MovimientosToolStripMenuItem
        '
        Me.MovimientosToolStripMenuItem.Name = "MovimientosToolStripMenuItem"
        Me.MovimientosToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.MovimientosToolStripMenuItem.Text = "Movimientos"
        '
        'CategorizacionesToolStripMenuItem
        '
        Me.CategorizacionesToolStripMenuItem.Name = "CategorizacionesToolStripMenuItem"
        Me.CategorizacionesToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CategorizacionesToolStripMenuItem.Text = "Operacional"
        '
        'ConfiguracionToolStripMenuItem
        '
        Me.ConfiguracionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlarmasToolStripMenuItem, Me.AutorizacionesToolStripMenuItem, Me.CategoriasToolStripMenuItem, Me.CamarasToolStripMenuItem, Me.UsuariosToolStripMenuItem, Me.HerramientasToolStripMenuItem})
        Me.ConfiguracionToolStripMenuItem.Name = "ConfiguracionToolStripMenuItem"
        Me.ConfiguracionToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.ConfiguracionToolStripMenuItem.Text = "Configuración"
        '
        'AutorizacionesToolStripMenuItem
        '
        Me.AutorizacionesToolStripMenuItem.Name = "AutorizacionesToolStripMenuItem"
        Me.AutorizacionesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AutorizacionesToolStripMenuItem.Text = "Autorizaciones"
        '
        'CategoriasToolStripMenuItem
        '
        Me.CategoriasToolStripMenuItem.Name = "CategoriasToolStripMenuItem"
        Me.CategoriasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CategoriasToolStripMenuItem.Text = "Categorias"
        '
        'CamarasToolStripMenuItem
        '
        Me.CamarasToolStripMenuItem.Name = "CamarasToolStripMenuItem"
        Me.CamarasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CamarasToolStripMenuItem.Text = "Cámaras"
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UsuariosToolStripMenuItem.Text = "Usuarios"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivosConfigToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HerramientasToolStripMenuItem.Text = "Herramientas"
        '
        'ArchivosConfigToolStripMenuItem
        '
        Me.ArchivosConfigToolStripMenuItem.Name = "ArchivosConfigToolStripMenuItem"
        Me.ArchivosConfigToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ArchivosConfigToolStripMenuItem.Text = "Encoder/Decoder"
        '
        'AlarmasToolStripMenuItem
        '
        Me.AlarmasToolStripMenuItem.Name = "AlarmasToolStripMenuItem"
        Me.AlarmasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AlarmasToolStripMenuItem.Text = "Alarmas"
        '
        'inicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 586)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "inicial"
        Me.Text = "SIGIR - Gestion"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents InicioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AuditarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CategorizarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AperturaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CategorizacionesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MovimientosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InventarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfiguracionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutorizacionesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CategoriasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CamarasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsuariosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CorreccionDePlacasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArchivosConfigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MonitorTiempoRealToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlertasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlarmasToolStripMenuItem As ToolStripMenuItem
End Class
