<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DispositivoUserControl
    Inherits BaseUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblIdDispositivo = New WebMovilAdmin.Controles.Label()
        Me.txtIdDispositivo = New WebMovilAdmin.Controles.TextBox()
        Me.lblUsuario = New WebMovilAdmin.Controles.Label()
        Me.txtUsuario = New WebMovilAdmin.Controles.TextBox()
        Me.dgvRutas = New System.Windows.Forms.DataGridView()
        Me.IdEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDispositivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdRuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreRuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EsDeCobranza = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EsDePedidos = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EsDeGestion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlRutas = New System.Windows.Forms.Panel()
        Me.tbrRutas = New System.Windows.Forms.MenuStrip()
        Me.tsbDispositivosAgregarRuta = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbDispositivoEliminarRuta = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvRutas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRutas.SuspendLayout()
        Me.tbrRutas.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblIdDispositivo
        '
        Me.lblIdDispositivo.AutoSize = True
        Me.lblIdDispositivo.Location = New System.Drawing.Point(5, 31)
        Me.lblIdDispositivo.Name = "lblIdDispositivo"
        Me.lblIdDispositivo.Size = New System.Drawing.Size(58, 13)
        Me.lblIdDispositivo.TabIndex = 0
        Me.lblIdDispositivo.Text = "Dispositivo"
        '
        'txtIdDispositivo
        '
        Me.txtIdDispositivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdDispositivo.Location = New System.Drawing.Point(72, 28)
        Me.txtIdDispositivo.MaxLength = 50
        Me.txtIdDispositivo.Name = "txtIdDispositivo"
        Me.txtIdDispositivo.ReadOnly = True
        Me.txtIdDispositivo.Size = New System.Drawing.Size(218, 20)
        Me.txtIdDispositivo.TabIndex = 1
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(5, 57)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(43, 13)
        Me.lblUsuario.TabIndex = 2
        Me.lblUsuario.Text = "Usuario"
        '
        'txtUsuario
        '
        Me.txtUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsuario.Location = New System.Drawing.Point(72, 54)
        Me.txtUsuario.MaxLength = 100
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.ReadOnly = True
        Me.txtUsuario.Size = New System.Drawing.Size(218, 20)
        Me.txtUsuario.TabIndex = 3
        '
        'dgvRutas
        '
        Me.dgvRutas.AllowUserToAddRows = False
        Me.dgvRutas.AllowUserToDeleteRows = False
        Me.dgvRutas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRutas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdEmpresa, Me.IdDispositivo, Me.IdRuta, Me.NombreRuta, Me.EsDeCobranza, Me.EsDePedidos, Me.EsDeGestion})
        Me.dgvRutas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRutas.Location = New System.Drawing.Point(0, 24)
        Me.dgvRutas.Name = "dgvRutas"
        Me.dgvRutas.ReadOnly = True
        Me.dgvRutas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRutas.Size = New System.Drawing.Size(282, 154)
        Me.dgvRutas.TabIndex = 0
        '
        'IdEmpresa
        '
        Me.IdEmpresa.DataPropertyName = "IdEmpresa"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IdEmpresa.DefaultCellStyle = DataGridViewCellStyle5
        Me.IdEmpresa.HeaderText = "Emp."
        Me.IdEmpresa.Name = "IdEmpresa"
        Me.IdEmpresa.ReadOnly = True
        Me.IdEmpresa.Width = 40
        '
        'IdDispositivo
        '
        Me.IdDispositivo.DataPropertyName = "IdDispositivo"
        Me.IdDispositivo.HeaderText = "IdDispositivo"
        Me.IdDispositivo.Name = "IdDispositivo"
        Me.IdDispositivo.ReadOnly = True
        Me.IdDispositivo.Visible = False
        '
        'IdRuta
        '
        Me.IdRuta.DataPropertyName = "IdRuta"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IdRuta.DefaultCellStyle = DataGridViewCellStyle6
        Me.IdRuta.HeaderText = "Id"
        Me.IdRuta.Name = "IdRuta"
        Me.IdRuta.ReadOnly = True
        Me.IdRuta.Width = 50
        '
        'NombreRuta
        '
        Me.NombreRuta.DataPropertyName = "NombreRuta"
        Me.NombreRuta.HeaderText = "Ruta"
        Me.NombreRuta.Name = "NombreRuta"
        Me.NombreRuta.ReadOnly = True
        Me.NombreRuta.Width = 150
        '
        'EsDeCobranza
        '
        Me.EsDeCobranza.DataPropertyName = "EsDeCobranza"
        Me.EsDeCobranza.HeaderText = "Cobranza"
        Me.EsDeCobranza.Name = "EsDeCobranza"
        Me.EsDeCobranza.ReadOnly = True
        Me.EsDeCobranza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EsDeCobranza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.EsDeCobranza.Width = 50
        '
        'EsDePedidos
        '
        Me.EsDePedidos.DataPropertyName = "EsDePedidos"
        Me.EsDePedidos.HeaderText = "Pedidos"
        Me.EsDePedidos.Name = "EsDePedidos"
        Me.EsDePedidos.ReadOnly = True
        Me.EsDePedidos.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EsDePedidos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.EsDePedidos.Width = 50
        '
        'EsDeGestion
        '
        Me.EsDeGestion.DataPropertyName = "EsDeGestion"
        Me.EsDeGestion.HeaderText = "Gestión"
        Me.EsDeGestion.Name = "EsDeGestion"
        Me.EsDeGestion.ReadOnly = True
        Me.EsDeGestion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EsDeGestion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.EsDeGestion.Width = 50
        '
        'pnlRutas
        '
        Me.pnlRutas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRutas.Controls.Add(Me.dgvRutas)
        Me.pnlRutas.Controls.Add(Me.tbrRutas)
        Me.pnlRutas.Location = New System.Drawing.Point(8, 109)
        Me.pnlRutas.Name = "pnlRutas"
        Me.pnlRutas.Size = New System.Drawing.Size(282, 178)
        Me.pnlRutas.TabIndex = 16
        '
        'tbrRutas
        '
        Me.tbrRutas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDispositivosAgregarRuta, Me.tsbDispositivoEliminarRuta})
        Me.tbrRutas.Location = New System.Drawing.Point(0, 0)
        Me.tbrRutas.Name = "tbrRutas"
        Me.tbrRutas.Size = New System.Drawing.Size(282, 24)
        Me.tbrRutas.TabIndex = 16
        Me.tbrRutas.Text = "MenuStrip1"
        '
        'tsbDispositivosAgregarRuta
        '
        Me.tsbDispositivosAgregarRuta.Name = "tsbDispositivosAgregarRuta"
        Me.tsbDispositivosAgregarRuta.Size = New System.Drawing.Size(61, 20)
        Me.tsbDispositivosAgregarRuta.Text = "Agregar"
        '
        'tsbDispositivoEliminarRuta
        '
        Me.tsbDispositivoEliminarRuta.Name = "tsbDispositivoEliminarRuta"
        Me.tsbDispositivoEliminarRuta.Size = New System.Drawing.Size(62, 20)
        Me.tsbDispositivoEliminarRuta.Text = "Eliminar"
        '
        'DispositivoUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlRutas)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lblIdDispositivo)
        Me.Controls.Add(Me.txtIdDispositivo)
        Me.Name = "DispositivoUserControl"
        Me.Controls.SetChildIndex(Me.txtIdDispositivo, 0)
        Me.Controls.SetChildIndex(Me.lblIdDispositivo, 0)
        Me.Controls.SetChildIndex(Me.txtUsuario, 0)
        Me.Controls.SetChildIndex(Me.lblUsuario, 0)
        Me.Controls.SetChildIndex(Me.pnlRutas, 0)
        CType(Me.dgvRutas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRutas.ResumeLayout(False)
        Me.pnlRutas.PerformLayout()
        Me.tbrRutas.ResumeLayout(False)
        Me.tbrRutas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIdDispositivo As WebMovilAdmin.Controles.Label
    Friend WithEvents txtIdDispositivo As WebMovilAdmin.Controles.TextBox
    Friend WithEvents lblUsuario As WebMovilAdmin.Controles.Label
    Friend WithEvents txtUsuario As WebMovilAdmin.Controles.TextBox
    Friend WithEvents dgvRutas As System.Windows.Forms.DataGridView
    Friend WithEvents pnlRutas As System.Windows.Forms.Panel
    Friend WithEvents tbrRutas As System.Windows.Forms.MenuStrip
    Friend WithEvents tsbDispositivosAgregarRuta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDispositivoEliminarRuta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdDispositivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdRuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreRuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EsDeCobranza As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents EsDePedidos As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents EsDeGestion As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
