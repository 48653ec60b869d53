<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EmpresaUserControl
    Inherits BaseUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.txtCantidadDispositivos = New WebMovilAdmin.Controles.NumericUpDownInteger()
        Me.lblCantidadDispositivos = New WebMovilAdmin.Controles.Label()
        Me.lblNombreEmpresa = New WebMovilAdmin.Controles.Label()
        Me.txtNombreEmpresa = New WebMovilAdmin.Controles.TextBox()
        Me.txtIdEmpresa = New WebMovilAdmin.Controles.NumericUpDownInteger()
        Me.lblIdEmpresa = New WebMovilAdmin.Controles.Label()
        Me.grpVincular = New WebMovilAdmin.Controles.GroupBox()
        Me.pnlVincular = New WebMovilAdmin.Controles.QRViewer()
        Me.Panel1 = New WebMovilAdmin.Controles.Panel()
        Me.btnCopiar = New WebMovilAdmin.Controles.Button()
        Me.chbHabilitadaParaGestion = New WebMovilAdmin.Controles.CheckBox()
        CType(Me.txtCantidadDispositivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIdEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVincular.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCantidadDispositivos
        '
        Me.txtCantidadDispositivos.Enabled = False
        Me.txtCantidadDispositivos.Location = New System.Drawing.Point(72, 80)
        Me.txtCantidadDispositivos.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtCantidadDispositivos.Name = "txtCantidadDispositivos"
        Me.txtCantidadDispositivos.Size = New System.Drawing.Size(60, 20)
        Me.txtCantidadDispositivos.TabIndex = 5
        Me.txtCantidadDispositivos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCantidadDispositivos
        '
        Me.lblCantidadDispositivos.AutoSize = True
        Me.lblCantidadDispositivos.Location = New System.Drawing.Point(5, 82)
        Me.lblCantidadDispositivos.Name = "lblCantidadDispositivos"
        Me.lblCantidadDispositivos.Size = New System.Drawing.Size(63, 13)
        Me.lblCantidadDispositivos.TabIndex = 4
        Me.lblCantidadDispositivos.Text = "Dispositivos"
        '
        'lblNombreEmpresa
        '
        Me.lblNombreEmpresa.AutoSize = True
        Me.lblNombreEmpresa.Location = New System.Drawing.Point(5, 57)
        Me.lblNombreEmpresa.Name = "lblNombreEmpresa"
        Me.lblNombreEmpresa.Size = New System.Drawing.Size(44, 13)
        Me.lblNombreEmpresa.TabIndex = 2
        Me.lblNombreEmpresa.Text = "Nombre"
        '
        'txtNombreEmpresa
        '
        Me.txtNombreEmpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreEmpresa.Location = New System.Drawing.Point(72, 54)
        Me.txtNombreEmpresa.MaxLength = 100
        Me.txtNombreEmpresa.Name = "txtNombreEmpresa"
        Me.txtNombreEmpresa.ReadOnly = True
        Me.txtNombreEmpresa.Size = New System.Drawing.Size(218, 20)
        Me.txtNombreEmpresa.TabIndex = 3
        '
        'txtIdEmpresa
        '
        Me.txtIdEmpresa.Enabled = False
        Me.txtIdEmpresa.Location = New System.Drawing.Point(72, 28)
        Me.txtIdEmpresa.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.txtIdEmpresa.Name = "txtIdEmpresa"
        Me.txtIdEmpresa.Size = New System.Drawing.Size(60, 20)
        Me.txtIdEmpresa.TabIndex = 1
        Me.txtIdEmpresa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIdEmpresa
        '
        Me.lblIdEmpresa.AutoSize = True
        Me.lblIdEmpresa.Location = New System.Drawing.Point(5, 35)
        Me.lblIdEmpresa.Name = "lblIdEmpresa"
        Me.lblIdEmpresa.Size = New System.Drawing.Size(40, 13)
        Me.lblIdEmpresa.TabIndex = 0
        Me.lblIdEmpresa.Text = "Código"
        '
        'grpVincular
        '
        Me.grpVincular.Controls.Add(Me.pnlVincular)
        Me.grpVincular.Location = New System.Drawing.Point(58, 3)
        Me.grpVincular.Name = "grpVincular"
        Me.grpVincular.Size = New System.Drawing.Size(192, 192)
        Me.grpVincular.TabIndex = 0
        Me.grpVincular.TabStop = False
        Me.grpVincular.Text = "Vincular Dispositivo"
        '
        'pnlVincular
        '
        Me.pnlVincular.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlVincular.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVincular.Location = New System.Drawing.Point(3, 16)
        Me.pnlVincular.Name = "pnlVincular"
        Me.pnlVincular.Size = New System.Drawing.Size(186, 173)
        Me.pnlVincular.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grpVincular)
        Me.Panel1.Controls.Add(Me.btnCopiar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 125)
        Me.Panel1.MinimumSize = New System.Drawing.Size(300, 223)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 223)
        Me.Panel1.TabIndex = 7
        '
        'btnCopiar
        '
        Me.btnCopiar.Location = New System.Drawing.Point(58, 198)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.Size = New System.Drawing.Size(192, 23)
        Me.btnCopiar.TabIndex = 1
        Me.btnCopiar.Text = "Copiar Código de Vinculación"
        Me.btnCopiar.UseVisualStyleBackColor = True
        '
        'chbHabilitadaParaGestion
        '
        Me.chbHabilitadaParaGestion.AutoSize = True
        Me.chbHabilitadaParaGestion.Location = New System.Drawing.Point(72, 106)
        Me.chbHabilitadaParaGestion.Name = "chbHabilitadaParaGestion"
        Me.chbHabilitadaParaGestion.Size = New System.Drawing.Size(137, 17)
        Me.chbHabilitadaParaGestion.TabIndex = 6
        Me.chbHabilitadaParaGestion.Text = "Habilitada Para Gestión"
        Me.chbHabilitadaParaGestion.UseVisualStyleBackColor = True
        '
        'EmpresaUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chbHabilitadaParaGestion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtCantidadDispositivos)
        Me.Controls.Add(Me.lblCantidadDispositivos)
        Me.Controls.Add(Me.lblNombreEmpresa)
        Me.Controls.Add(Me.txtNombreEmpresa)
        Me.Controls.Add(Me.txtIdEmpresa)
        Me.Controls.Add(Me.lblIdEmpresa)
        Me.MinimumSize = New System.Drawing.Size(300, 332)
        Me.Name = "EmpresaUserControl"
        Me.Size = New System.Drawing.Size(300, 348)
        Me.Controls.SetChildIndex(Me.lblIdEmpresa, 0)
        Me.Controls.SetChildIndex(Me.txtIdEmpresa, 0)
        Me.Controls.SetChildIndex(Me.txtNombreEmpresa, 0)
        Me.Controls.SetChildIndex(Me.lblNombreEmpresa, 0)
        Me.Controls.SetChildIndex(Me.lblCantidadDispositivos, 0)
        Me.Controls.SetChildIndex(Me.txtCantidadDispositivos, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.chbHabilitadaParaGestion, 0)
        CType(Me.txtCantidadDispositivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVincular.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCantidadDispositivos As Controles.NumericUpDownInteger
    Friend WithEvents lblCantidadDispositivos As Controles.Label
    Friend WithEvents lblNombreEmpresa As Controles.Label
    Friend WithEvents txtNombreEmpresa As Controles.TextBox
    Friend WithEvents txtIdEmpresa As Controles.NumericUpDownInteger
    Friend WithEvents lblIdEmpresa As Controles.Label
    Friend WithEvents grpVincular As Controles.GroupBox
    Friend WithEvents Panel1 As Controles.Panel
    Friend WithEvents pnlVincular As Controles.QRViewer
    Friend WithEvents btnCopiar As Controles.Button
    Friend WithEvents chbHabilitadaParaGestion As Controles.CheckBox
End Class
