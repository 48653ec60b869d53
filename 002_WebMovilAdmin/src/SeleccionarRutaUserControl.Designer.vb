<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SeleccionarRutaUserControl
    Inherits WebMovilAdmin.BaseDialogoUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvRutas = New System.Windows.Forms.DataGridView()
        Me.IdEmpresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdDispositivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdRuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NombreRuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EsDeCobranza = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EsDePedidos = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EsDeGestion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvRutas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRutas
        '
        Me.dgvRutas.AllowUserToAddRows = False
        Me.dgvRutas.AllowUserToDeleteRows = False
        Me.dgvRutas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRutas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdEmpresa, Me.IdDispositivo, Me.IdRuta, Me.NombreRuta, Me.EsDeCobranza, Me.EsDePedidos, Me.EsDeGestion})
        Me.dgvRutas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRutas.Location = New System.Drawing.Point(0, 0)
        Me.dgvRutas.Name = "dgvRutas"
        Me.dgvRutas.ReadOnly = True
        Me.dgvRutas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRutas.Size = New System.Drawing.Size(463, 370)
        Me.dgvRutas.TabIndex = 1
        '
        'IdEmpresa
        '
        Me.IdEmpresa.DataPropertyName = "IdEmpresa"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IdEmpresa.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IdRuta.DefaultCellStyle = DataGridViewCellStyle5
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
        'SeleccionarRuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvRutas)
        Me.Name = "SeleccionarRuta"
        Me.Size = New System.Drawing.Size(463, 370)
        CType(Me.dgvRutas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvRutas As System.Windows.Forms.DataGridView
    Friend WithEvents IdEmpresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdDispositivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdRuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NombreRuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EsDeCobranza As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents EsDePedidos As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents EsDeGestion As System.Windows.Forms.DataGridViewCheckBoxColumn

End Class
