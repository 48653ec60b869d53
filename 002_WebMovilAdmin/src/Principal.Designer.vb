<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Principal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbRefrescar = New System.Windows.Forms.ToolStripButton()
        Me.tssRefrescar = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCerrarSesion = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnlComboEmpresa = New System.Windows.Forms.Panel()
        Me.tlpComboEmpresa = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEmpresas = New WebMovilAdmin.Controles.Label()
        Me.lblCantidadDispositivosEmpresaSeleccionada = New WebMovilAdmin.Controles.Label()
        Me.cmbEmpresas = New WebMovilAdmin.Controles.EmpresasComboBox()
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel = New WebMovilAdmin.Controles.Label()
        Me.tbcAdmin = New System.Windows.Forms.TabControl()
        Me.tbpEmpresas = New System.Windows.Forms.TabPage()
        Me.dgvEmpresas = New WebMovilAdmin.Controles.EmpresasDataGridView()
        Me.empresasIdEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empresasNombreEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empresasCantidadDispositivos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlEmpresa = New WebMovilAdmin.EmpresaUserControl()
        Me.tbpDispositivos = New System.Windows.Forms.TabPage()
        Me.dgvDispositivos = New WebMovilAdmin.Controles.DispositivosDataGridView()
        Me.dispositivosIdEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dispositivosIdDispositivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dispositivosUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dispositivosCantidadRutas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdEmpresaNueva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlDispositivo = New WebMovilAdmin.DispositivoUserControl()
        Me.tbpSolicitudes = New System.Windows.Forms.TabPage()
        Me.dgvSolicitudes = New WebMovilAdmin.Controles.SolicitudesDataGridView()
        Me.IdRequest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FechaRequest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDispositivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Solicitante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EsInvalido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Metodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Uri = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFechaHasta = New WebMovilAdmin.Controles.Label()
        Me.lblFechaDesde = New WebMovilAdmin.Controles.Label()
        Me.lblEsInvalido = New WebMovilAdmin.Controles.Label()
        Me.cmbEsInvalido = New WebMovilAdmin.Controles.ComboBox()
        Me.dtpFechaDesde = New WebMovilAdmin.Controles.DateTimePicker()
        Me.dtpFechaHasta = New WebMovilAdmin.Controles.DateTimePicker()
        Me.btnConsultarSolicitudes = New System.Windows.Forms.Button()
        Me.TokenManagerComponent1 = New WebMovilAdmin.Controles.TokenManagerComponent(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.pnlComboEmpresa.SuspendLayout()
        Me.tlpComboEmpresa.SuspendLayout()
        Me.tbcAdmin.SuspendLayout()
        Me.tbpEmpresas.SuspendLayout()
        CType(Me.dgvEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpDispositivos.SuspendLayout()
        CType(Me.dgvDispositivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpSolicitudes.SuspendLayout()
        CType(Me.dgvSolicitudes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRefrescar, Me.tssRefrescar, Me.tsbCerrarSesion, Me.tsbSalir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbRefrescar
        '
        Me.tsbRefrescar.Image = CType(resources.GetObject("tsbRefrescar.Image"), System.Drawing.Image)
        Me.tsbRefrescar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefrescar.Name = "tsbRefrescar"
        Me.tsbRefrescar.Size = New System.Drawing.Size(98, 22)
        Me.tsbRefrescar.Text = "&Refrescar (F5)"
        '
        'tssRefrescar
        '
        Me.tssRefrescar.Name = "tssRefrescar"
        Me.tssRefrescar.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCerrarSesion
        '
        Me.tsbCerrarSesion.Image = CType(resources.GetObject("tsbCerrarSesion.Image"), System.Drawing.Image)
        Me.tsbCerrarSesion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCerrarSesion.Name = "tsbCerrarSesion"
        Me.tsbCerrarSesion.Size = New System.Drawing.Size(96, 22)
        Me.tsbCerrarSesion.Text = "Cerrar Sesión"
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(49, 22)
        Me.tsbSalir.Text = "&Salir"
        '
        'pnlComboEmpresa
        '
        Me.pnlComboEmpresa.Controls.Add(Me.tlpComboEmpresa)
        Me.pnlComboEmpresa.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlComboEmpresa.Location = New System.Drawing.Point(0, 25)
        Me.pnlComboEmpresa.Name = "pnlComboEmpresa"
        Me.pnlComboEmpresa.Size = New System.Drawing.Size(984, 29)
        Me.pnlComboEmpresa.TabIndex = 0
        '
        'tlpComboEmpresa
        '
        Me.tlpComboEmpresa.ColumnCount = 6
        Me.tlpComboEmpresa.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpComboEmpresa.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpComboEmpresa.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpComboEmpresa.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpComboEmpresa.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpComboEmpresa.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpComboEmpresa.Controls.Add(Me.lblEmpresas, 1, 0)
        Me.tlpComboEmpresa.Controls.Add(Me.lblCantidadDispositivosEmpresaSeleccionada, 4, 0)
        Me.tlpComboEmpresa.Controls.Add(Me.cmbEmpresas, 2, 0)
        Me.tlpComboEmpresa.Controls.Add(Me.lblCantidadDispositivosEmpresaSeleccionadaLabel, 3, 0)
        Me.tlpComboEmpresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpComboEmpresa.Location = New System.Drawing.Point(0, 0)
        Me.tlpComboEmpresa.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpComboEmpresa.Name = "tlpComboEmpresa"
        Me.tlpComboEmpresa.RowCount = 1
        Me.tlpComboEmpresa.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpComboEmpresa.Size = New System.Drawing.Size(984, 29)
        Me.tlpComboEmpresa.TabIndex = 4
        '
        'lblEmpresas
        '
        Me.lblEmpresas.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmpresas.AutoSize = True
        Me.lblEmpresas.Location = New System.Drawing.Point(218, 8)
        Me.lblEmpresas.Name = "lblEmpresas"
        Me.lblEmpresas.Size = New System.Drawing.Size(53, 13)
        Me.lblEmpresas.TabIndex = 0
        Me.lblEmpresas.Text = "Empresas"
        '
        'lblCantidadDispositivosEmpresaSeleccionada
        '
        Me.lblCantidadDispositivosEmpresaSeleccionada.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCantidadDispositivosEmpresaSeleccionada.AutoSize = True
        Me.lblCantidadDispositivosEmpresaSeleccionada.Location = New System.Drawing.Point(752, 8)
        Me.lblCantidadDispositivosEmpresaSeleccionada.Name = "lblCantidadDispositivosEmpresaSeleccionada"
        Me.lblCantidadDispositivosEmpresaSeleccionada.Size = New System.Drawing.Size(13, 13)
        Me.lblCantidadDispositivosEmpresaSeleccionada.TabIndex = 3
        Me.lblCantidadDispositivosEmpresaSeleccionada.Text = "0"
        '
        'cmbEmpresas
        '
        Me.cmbEmpresas.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmbEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpresas.FormattingEnabled = True
        Me.cmbEmpresas.LabelAsoc = Me.lblEmpresas
        Me.cmbEmpresas.Location = New System.Drawing.Point(277, 4)
        Me.cmbEmpresas.Name = "cmbEmpresas"
        Me.cmbEmpresas.Size = New System.Drawing.Size(301, 21)
        Me.cmbEmpresas.TabIndex = 1
        '
        'lblCantidadDispositivosEmpresaSeleccionadaLabel
        '
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.AutoSize = True
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.Location = New System.Drawing.Point(584, 8)
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.Name = "lblCantidadDispositivosEmpresaSeleccionadaLabel"
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.Size = New System.Drawing.Size(162, 13)
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.TabIndex = 2
        Me.lblCantidadDispositivosEmpresaSeleccionadaLabel.Text = "Cantidad máxima de dispositivos:"
        '
        'tbcAdmin
        '
        Me.tbcAdmin.Controls.Add(Me.tbpEmpresas)
        Me.tbcAdmin.Controls.Add(Me.tbpDispositivos)
        Me.tbcAdmin.Controls.Add(Me.tbpSolicitudes)
        Me.tbcAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcAdmin.Location = New System.Drawing.Point(0, 54)
        Me.tbcAdmin.Name = "tbcAdmin"
        Me.tbcAdmin.SelectedIndex = 0
        Me.tbcAdmin.Size = New System.Drawing.Size(984, 375)
        Me.tbcAdmin.TabIndex = 1
        '
        'tbpEmpresas
        '
        Me.tbpEmpresas.Controls.Add(Me.dgvEmpresas)
        Me.tbpEmpresas.Controls.Add(Me.pnlEmpresa)
        Me.tbpEmpresas.Location = New System.Drawing.Point(4, 22)
        Me.tbpEmpresas.Name = "tbpEmpresas"
        Me.tbpEmpresas.Size = New System.Drawing.Size(976, 349)
        Me.tbpEmpresas.TabIndex = 2
        Me.tbpEmpresas.Text = "Empresas"
        Me.tbpEmpresas.UseVisualStyleBackColor = True
        '
        'dgvEmpresas
        '
        Me.dgvEmpresas.AllowUserToAddRows = False
        Me.dgvEmpresas.AllowUserToDeleteRows = False
        Me.dgvEmpresas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmpresas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.empresasIdEmpresa, Me.empresasNombreEmpresa, Me.empresasCantidadDispositivos})
        Me.dgvEmpresas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmpresas.EmpresaComboBox = Me.cmbEmpresas
        Me.dgvEmpresas.FormularioActualizacion = Me.pnlEmpresa
        Me.dgvEmpresas.Location = New System.Drawing.Point(0, 0)
        Me.dgvEmpresas.MultiSelect = False
        Me.dgvEmpresas.Name = "dgvEmpresas"
        Me.dgvEmpresas.ReadOnly = True
        Me.dgvEmpresas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmpresas.Size = New System.Drawing.Size(676, 349)
        Me.dgvEmpresas.TabIndex = 0
        '
        'empresasIdEmpresa
        '
        Me.empresasIdEmpresa.DataPropertyName = "IdEmpresa"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.empresasIdEmpresa.DefaultCellStyle = DataGridViewCellStyle1
        Me.empresasIdEmpresa.HeaderText = "Código"
        Me.empresasIdEmpresa.Name = "empresasIdEmpresa"
        Me.empresasIdEmpresa.ReadOnly = True
        Me.empresasIdEmpresa.Width = 60
        '
        'empresasNombreEmpresa
        '
        Me.empresasNombreEmpresa.DataPropertyName = "NombreEmpresa"
        Me.empresasNombreEmpresa.HeaderText = "Empresa"
        Me.empresasNombreEmpresa.Name = "empresasNombreEmpresa"
        Me.empresasNombreEmpresa.ReadOnly = True
        Me.empresasNombreEmpresa.Width = 300
        '
        'empresasCantidadDispositivos
        '
        Me.empresasCantidadDispositivos.DataPropertyName = "CantidadDispositivos"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.empresasCantidadDispositivos.DefaultCellStyle = DataGridViewCellStyle2
        Me.empresasCantidadDispositivos.HeaderText = "Dispositivos Contratados"
        Me.empresasCantidadDispositivos.Name = "empresasCantidadDispositivos"
        Me.empresasCantidadDispositivos.ReadOnly = True
        '
        'pnlEmpresa
        '
        Me.pnlEmpresa.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlEmpresa.Location = New System.Drawing.Point(676, 0)
        Me.pnlEmpresa.MinimumSize = New System.Drawing.Size(300, 332)
        Me.pnlEmpresa.Name = "pnlEmpresa"
        Me.pnlEmpresa.Size = New System.Drawing.Size(300, 349)
        Me.pnlEmpresa.TabIndex = 1
        '
        'tbpDispositivos
        '
        Me.tbpDispositivos.Controls.Add(Me.dgvDispositivos)
        Me.tbpDispositivos.Controls.Add(Me.pnlDispositivo)
        Me.tbpDispositivos.Location = New System.Drawing.Point(4, 22)
        Me.tbpDispositivos.Name = "tbpDispositivos"
        Me.tbpDispositivos.Size = New System.Drawing.Size(976, 349)
        Me.tbpDispositivos.TabIndex = 0
        Me.tbpDispositivos.Text = "Dispositivos"
        Me.tbpDispositivos.UseVisualStyleBackColor = True
        '
        'dgvDispositivos
        '
        Me.dgvDispositivos.AllowUserToAddRows = False
        Me.dgvDispositivos.AllowUserToDeleteRows = False
        Me.dgvDispositivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDispositivos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dispositivosIdEmpresa, Me.dispositivosIdDispositivo, Me.dispositivosUsuario, Me.dispositivosCantidadRutas, Me.IdEmpresaNueva})
        Me.dgvDispositivos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDispositivos.EmpresaComboBox = Me.cmbEmpresas
        Me.dgvDispositivos.FormularioActualizacion = Me.pnlDispositivo
        Me.dgvDispositivos.Location = New System.Drawing.Point(0, 0)
        Me.dgvDispositivos.MultiSelect = False
        Me.dgvDispositivos.Name = "dgvDispositivos"
        Me.dgvDispositivos.ReadOnly = True
        Me.dgvDispositivos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDispositivos.Size = New System.Drawing.Size(530, 349)
        Me.dgvDispositivos.TabIndex = 1
        '
        'dispositivosIdEmpresa
        '
        Me.dispositivosIdEmpresa.DataPropertyName = "IdEmpresa"
        Me.dispositivosIdEmpresa.HeaderText = "Id Empresa"
        Me.dispositivosIdEmpresa.Name = "dispositivosIdEmpresa"
        Me.dispositivosIdEmpresa.ReadOnly = True
        Me.dispositivosIdEmpresa.Visible = False
        '
        'dispositivosIdDispositivo
        '
        Me.dispositivosIdDispositivo.DataPropertyName = "IdDispositivo"
        Me.dispositivosIdDispositivo.HeaderText = "Id Dispositivo"
        Me.dispositivosIdDispositivo.Name = "dispositivosIdDispositivo"
        Me.dispositivosIdDispositivo.ReadOnly = True
        Me.dispositivosIdDispositivo.Width = 150
        '
        'dispositivosUsuario
        '
        Me.dispositivosUsuario.DataPropertyName = "Usuario"
        Me.dispositivosUsuario.HeaderText = "Usuario"
        Me.dispositivosUsuario.Name = "dispositivosUsuario"
        Me.dispositivosUsuario.ReadOnly = True
        Me.dispositivosUsuario.Width = 200
        '
        'dispositivosCantidadRutas
        '
        Me.dispositivosCantidadRutas.DataPropertyName = "CantidadRutas"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dispositivosCantidadRutas.DefaultCellStyle = DataGridViewCellStyle3
        Me.dispositivosCantidadRutas.HeaderText = "Cantidad Rutas"
        Me.dispositivosCantidadRutas.Name = "dispositivosCantidadRutas"
        Me.dispositivosCantidadRutas.ReadOnly = True
        Me.dispositivosCantidadRutas.Width = 80
        '
        'IdEmpresaNueva
        '
        Me.IdEmpresaNueva.DataPropertyName = "IdEmpresaNueva"
        Me.IdEmpresaNueva.HeaderText = "Código Empresa Nueva"
        Me.IdEmpresaNueva.Name = "IdEmpresaNueva"
        Me.IdEmpresaNueva.ReadOnly = True
        Me.IdEmpresaNueva.Visible = False
        '
        'pnlDispositivo
        '
        Me.pnlDispositivo.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDispositivo.Location = New System.Drawing.Point(530, 0)
        Me.pnlDispositivo.Name = "pnlDispositivo"
        Me.pnlDispositivo.Size = New System.Drawing.Size(446, 349)
        Me.pnlDispositivo.TabIndex = 2
        '
        'tbpSolicitudes
        '
        Me.tbpSolicitudes.Controls.Add(Me.dgvSolicitudes)
        Me.tbpSolicitudes.Controls.Add(Me.Panel1)
        Me.tbpSolicitudes.Location = New System.Drawing.Point(4, 22)
        Me.tbpSolicitudes.Name = "tbpSolicitudes"
        Me.tbpSolicitudes.Size = New System.Drawing.Size(976, 331)
        Me.tbpSolicitudes.TabIndex = 1
        Me.tbpSolicitudes.Text = "Solicitudes"
        Me.tbpSolicitudes.UseVisualStyleBackColor = True
        '
        'dgvSolicitudes
        '
        Me.dgvSolicitudes.AllowUserToAddRows = False
        Me.dgvSolicitudes.AllowUserToDeleteRows = False
        Me.dgvSolicitudes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSolicitudes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdRequest, Me.FechaRequest, Me.IdDispositivo, Me.IdEmpresa, Me.Solicitante, Me.EsInvalido, Me.Version, Me.Metodo, Me.Uri})
        Me.dgvSolicitudes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSolicitudes.EmpresaComboBox = Me.cmbEmpresas
        Me.dgvSolicitudes.EsInvalida = CType(0, Global.WebMovilAdmin.Entidades.TodosSiNo)
        Me.dgvSolicitudes.FechaDesde = Nothing
        Me.dgvSolicitudes.FechaHasta = Nothing
        Me.dgvSolicitudes.FormularioActualizacion = Nothing
        Me.dgvSolicitudes.Location = New System.Drawing.Point(0, 31)
        Me.dgvSolicitudes.MultiSelect = False
        Me.dgvSolicitudes.Name = "dgvSolicitudes"
        Me.dgvSolicitudes.ReadOnly = True
        Me.dgvSolicitudes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSolicitudes.Size = New System.Drawing.Size(976, 300)
        Me.dgvSolicitudes.TabIndex = 0
        '
        'IdRequest
        '
        Me.IdRequest.DataPropertyName = "IdRequest"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IdRequest.DefaultCellStyle = DataGridViewCellStyle4
        Me.IdRequest.HeaderText = "Solicitud"
        Me.IdRequest.Name = "IdRequest"
        Me.IdRequest.ReadOnly = True
        Me.IdRequest.Width = 60
        '
        'FechaRequest
        '
        Me.FechaRequest.DataPropertyName = "FechaRequest"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.FechaRequest.DefaultCellStyle = DataGridViewCellStyle5
        Me.FechaRequest.HeaderText = "Fecha"
        Me.FechaRequest.Name = "FechaRequest"
        Me.FechaRequest.ReadOnly = True
        '
        'IdDispositivo
        '
        Me.IdDispositivo.DataPropertyName = "IdDispositivo"
        Me.IdDispositivo.HeaderText = "Id Dispositivo"
        Me.IdDispositivo.Name = "IdDispositivo"
        Me.IdDispositivo.ReadOnly = True
        Me.IdDispositivo.Width = 150
        '
        'IdEmpresa
        '
        Me.IdEmpresa.DataPropertyName = "IdEmpresa"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IdEmpresa.DefaultCellStyle = DataGridViewCellStyle6
        Me.IdEmpresa.HeaderText = "Código Empresa"
        Me.IdEmpresa.Name = "IdEmpresa"
        Me.IdEmpresa.ReadOnly = True
        Me.IdEmpresa.Width = 60
        '
        'Solicitante
        '
        Me.Solicitante.DataPropertyName = "Solicitante"
        Me.Solicitante.HeaderText = "Solicitante"
        Me.Solicitante.Name = "Solicitante"
        Me.Solicitante.ReadOnly = True
        Me.Solicitante.Width = 150
        '
        'EsInvalido
        '
        Me.EsInvalido.DataPropertyName = "EsInvalido"
        Me.EsInvalido.HeaderText = "Es Invalido"
        Me.EsInvalido.Name = "EsInvalido"
        Me.EsInvalido.ReadOnly = True
        Me.EsInvalido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EsInvalido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.EsInvalido.Width = 60
        '
        'Version
        '
        Me.Version.DataPropertyName = "Version"
        Me.Version.HeaderText = "Versión"
        Me.Version.Name = "Version"
        Me.Version.ReadOnly = True
        '
        'Metodo
        '
        Me.Metodo.DataPropertyName = "Metodo"
        Me.Metodo.HeaderText = "Método"
        Me.Metodo.Name = "Metodo"
        Me.Metodo.ReadOnly = True
        Me.Metodo.Width = 60
        '
        'Uri
        '
        Me.Uri.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Uri.DataPropertyName = "Uri"
        Me.Uri.HeaderText = "Uri"
        Me.Uri.Name = "Uri"
        Me.Uri.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(976, 31)
        Me.Panel1.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblFechaHasta, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFechaDesde, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEsInvalido, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbEsInvalido, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpFechaDesde, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpFechaHasta, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnConsultarSolicitudes, 7, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(976, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblFechaHasta
        '
        Me.lblFechaHasta.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFechaHasta.AutoSize = True
        Me.lblFechaHasta.Location = New System.Drawing.Point(548, 8)
        Me.lblFechaHasta.Name = "lblFechaHasta"
        Me.lblFechaHasta.Size = New System.Drawing.Size(68, 13)
        Me.lblFechaHasta.TabIndex = 4
        Me.lblFechaHasta.Text = "Fecha Hasta"
        '
        'lblFechaDesde
        '
        Me.lblFechaDesde.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFechaDesde.AutoSize = True
        Me.lblFechaDesde.Location = New System.Drawing.Point(305, 8)
        Me.lblFechaDesde.Name = "lblFechaDesde"
        Me.lblFechaDesde.Size = New System.Drawing.Size(71, 13)
        Me.lblFechaDesde.TabIndex = 3
        Me.lblFechaDesde.Text = "Fecha Desde"
        '
        'lblEsInvalido
        '
        Me.lblEsInvalido.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEsInvalido.AutoSize = True
        Me.lblEsInvalido.Location = New System.Drawing.Point(113, 8)
        Me.lblEsInvalido.Name = "lblEsInvalido"
        Me.lblEsInvalido.Size = New System.Drawing.Size(59, 13)
        Me.lblEsInvalido.TabIndex = 0
        Me.lblEsInvalido.Text = "Es Invalido"
        '
        'cmbEsInvalido
        '
        Me.cmbEsInvalido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEsInvalido.FormattingEnabled = True
        Me.cmbEsInvalido.LabelAsoc = Me.lblEsInvalido
        Me.cmbEsInvalido.Location = New System.Drawing.Point(178, 3)
        Me.cmbEsInvalido.Name = "cmbEsInvalido"
        Me.cmbEsInvalido.Size = New System.Drawing.Size(121, 21)
        Me.cmbEsInvalido.TabIndex = 1
        '
        'dtpFechaDesde
        '
        Me.dtpFechaDesde.Checked = False
        Me.dtpFechaDesde.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpFechaDesde.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaDesde.LabelAsoc = Me.lblFechaDesde
        Me.dtpFechaDesde.Location = New System.Drawing.Point(382, 3)
        Me.dtpFechaDesde.Name = "dtpFechaDesde"
        Me.dtpFechaDesde.ShowCheckBox = True
        Me.dtpFechaDesde.Size = New System.Drawing.Size(160, 20)
        Me.dtpFechaDesde.TabIndex = 2
        '
        'dtpFechaHasta
        '
        Me.dtpFechaHasta.Checked = False
        Me.dtpFechaHasta.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpFechaHasta.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHasta.LabelAsoc = Me.lblFechaHasta
        Me.dtpFechaHasta.Location = New System.Drawing.Point(622, 3)
        Me.dtpFechaHasta.Name = "dtpFechaHasta"
        Me.dtpFechaHasta.ShowCheckBox = True
        Me.dtpFechaHasta.Size = New System.Drawing.Size(160, 20)
        Me.dtpFechaHasta.TabIndex = 5
        '
        'btnConsultarSolicitudes
        '
        Me.btnConsultarSolicitudes.Location = New System.Drawing.Point(788, 3)
        Me.btnConsultarSolicitudes.Name = "btnConsultarSolicitudes"
        Me.btnConsultarSolicitudes.Size = New System.Drawing.Size(75, 23)
        Me.btnConsultarSolicitudes.TabIndex = 6
        Me.btnConsultarSolicitudes.Text = "Consultar"
        Me.btnConsultarSolicitudes.UseVisualStyleBackColor = True
        '
        'Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 429)
        Me.Controls.Add(Me.tbcAdmin)
        Me.Controls.Add(Me.pnlComboEmpresa)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Principal"
        Me.Text = "SiMovil - Administrador de Dispositivos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlComboEmpresa.ResumeLayout(False)
        Me.tlpComboEmpresa.ResumeLayout(False)
        Me.tlpComboEmpresa.PerformLayout()
        Me.tbcAdmin.ResumeLayout(False)
        Me.tbpEmpresas.ResumeLayout(False)
        CType(Me.dgvEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpDispositivos.ResumeLayout(False)
        CType(Me.dgvDispositivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpSolicitudes.ResumeLayout(False)
        CType(Me.dgvSolicitudes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbRefrescar As ToolStripButton
    Friend WithEvents tssRefrescar As ToolStripSeparator
    Friend WithEvents tsbSalir As ToolStripButton
    Friend WithEvents dgvDispositivos As Controles.DispositivosDataGridView
    Friend WithEvents pnlComboEmpresa As Panel
    Friend WithEvents lblEmpresas As Controles.Label
    Friend WithEvents cmbEmpresas As Controles.EmpresasComboBox
    Friend WithEvents TokenManagerComponent1 As Controles.TokenManagerComponent
    Friend WithEvents tbcAdmin As TabControl
    Friend WithEvents tbpEmpresas As TabPage
    Friend WithEvents dgvEmpresas As Controles.EmpresasDataGridView
    Friend WithEvents tbpDispositivos As TabPage
    Friend WithEvents tbpSolicitudes As TabPage
    Friend WithEvents tsbCerrarSesion As ToolStripButton
    Friend WithEvents lblCantidadDispositivosEmpresaSeleccionada As Controles.Label
    Friend WithEvents lblCantidadDispositivosEmpresaSeleccionadaLabel As Controles.Label
    Friend WithEvents pnlEmpresa As EmpresaUserControl
    Friend WithEvents empresasIdEmpresa As DataGridViewTextBoxColumn
    Friend WithEvents empresasNombreEmpresa As DataGridViewTextBoxColumn
    Friend WithEvents empresasCantidadDispositivos As DataGridViewTextBoxColumn
    Friend WithEvents pnlDispositivo As DispositivoUserControl
    Friend WithEvents dgvSolicitudes As Controles.SolicitudesDataGridView
    Friend WithEvents IdRequest As DataGridViewTextBoxColumn
    Friend WithEvents FechaRequest As DataGridViewTextBoxColumn
    Friend WithEvents IdDispositivo As DataGridViewTextBoxColumn
    Friend WithEvents IdEmpresa As DataGridViewTextBoxColumn
    Friend WithEvents Solicitante As DataGridViewTextBoxColumn
    Friend WithEvents EsInvalido As DataGridViewCheckBoxColumn
    Friend WithEvents Version As DataGridViewTextBoxColumn
    Friend WithEvents Metodo As DataGridViewTextBoxColumn
    Friend WithEvents Uri As DataGridViewTextBoxColumn
    Friend WithEvents dispositivosIdEmpresa As DataGridViewTextBoxColumn
    Friend WithEvents dispositivosIdDispositivo As DataGridViewTextBoxColumn
    Friend WithEvents dispositivosUsuario As DataGridViewTextBoxColumn
    Friend WithEvents dispositivosCantidadRutas As DataGridViewTextBoxColumn
    Friend WithEvents IdEmpresaNueva As DataGridViewTextBoxColumn
    Friend WithEvents tlpComboEmpresa As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblEsInvalido As Controles.Label
    Friend WithEvents cmbEsInvalido As Controles.ComboBox
    Friend WithEvents lblFechaHasta As Controles.Label
    Friend WithEvents lblFechaDesde As Controles.Label
    Friend WithEvents dtpFechaDesde As Controles.DateTimePicker
    Friend WithEvents dtpFechaHasta As Controles.DateTimePicker
    Friend WithEvents btnConsultarSolicitudes As Button
End Class
