<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCancelarEventos
    Inherits NetTraz.frmPlantillaBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCancelarEventos))
        Me.toolPrincipal = New System.Windows.Forms.ToolStrip
        Me.tsbBuscar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbEnviar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.listEstado = New System.Windows.Forms.ListView
        Me.Estado = New System.Windows.Forms.ColumnHeader
        Me.Descripcion = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gboxProveedor = New System.Windows.Forms.GroupBox
        Me.gbVentas = New System.Windows.Forms.GroupBox
        Me.txtNumeroCpbt = New System.Windows.Forms.TextBox
        Me.txtTipoCpbt = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gbEventos = New System.Windows.Forms.GroupBox
        Me.txtGLNDestino = New System.Windows.Forms.TextBox
        Me.cbxProveedores = New System.Windows.Forms.ComboBox
        Me.txtCUITDestino = New System.Windows.Forms.TextBox
        Me.rbEventos = New System.Windows.Forms.RadioButton
        Me.rbVentas = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtFechaHasta = New System.Windows.Forms.DateTimePicker
        Me.dtFechaDesde = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.dgDetalle = New System.Windows.Forms.DataGridView
        Me.dgMaestro = New System.Windows.Forms.DataGridView
        Me.toolPrincipal.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gboxProveedor.SuspendLayout()
        Me.gbVentas.SuspendLayout()
        Me.gbEventos.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMaestro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolPrincipal
        '
        Me.toolPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBuscar, Me.ToolStripSeparator4, Me.tsbEnviar, Me.ToolStripSeparator3, Me.tsbSalir})
        Me.toolPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.toolPrincipal.Name = "toolPrincipal"
        Me.toolPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolPrincipal.Size = New System.Drawing.Size(675, 39)
        Me.toolPrincipal.TabIndex = 18
        Me.toolPrincipal.Text = "ToolStrip1"
        '
        'tsbBuscar
        '
        Me.tsbBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBuscar.Image = CType(resources.GetObject("tsbBuscar.Image"), System.Drawing.Image)
        Me.tsbBuscar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuscar.Name = "tsbBuscar"
        Me.tsbBuscar.Size = New System.Drawing.Size(36, 36)
        Me.tsbBuscar.Text = "Buscar"
        Me.tsbBuscar.ToolTipText = "Buscar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tsbEnviar
        '
        Me.tsbEnviar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEnviar.Image = CType(resources.GetObject("tsbEnviar.Image"), System.Drawing.Image)
        Me.tsbEnviar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEnviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEnviar.Name = "tsbEnviar"
        Me.tsbEnviar.Size = New System.Drawing.Size(36, 36)
        Me.tsbEnviar.Text = "Enviar"
        Me.tsbEnviar.ToolTipText = "Enviar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tsbSalir
        '
        Me.tsbSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(36, 36)
        Me.tsbSalir.Text = "Salir"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(675, 533)
        Me.SplitContainer1.SplitterDistance = 311
        Me.SplitContainer1.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(675, 311)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.listEstado, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.76849!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.23151!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(675, 311)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'listEstado
        '
        Me.listEstado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Estado, Me.Descripcion})
        Me.listEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listEstado.LargeImageList = Me.ImageList1
        Me.listEstado.Location = New System.Drawing.Point(3, 164)
        Me.listEstado.Name = "listEstado"
        Me.listEstado.Size = New System.Drawing.Size(669, 144)
        Me.listEstado.SmallImageList = Me.ImageList1
        Me.listEstado.TabIndex = 13
        Me.listEstado.UseCompatibleStateImageBehavior = False
        Me.listEstado.View = System.Windows.Forms.View.Details
        '
        'Estado
        '
        Me.Estado.Text = "Estado"
        '
        'Descripcion
        '
        Me.Descripcion.Text = "Descripción"
        Me.Descripcion.Width = 500
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "i_guardar.ico")
        Me.ImageList1.Images.SetKeyName(1, "error.ico")
        Me.ImageList1.Images.SetKeyName(2, "about.ico")
        Me.ImageList1.Images.SetKeyName(3, "help.ico")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.gboxProveedor)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(669, 155)
        Me.Panel2.TabIndex = 0
        '
        'gboxProveedor
        '
        Me.gboxProveedor.Controls.Add(Me.gbVentas)
        Me.gboxProveedor.Controls.Add(Me.gbEventos)
        Me.gboxProveedor.Controls.Add(Me.rbEventos)
        Me.gboxProveedor.Controls.Add(Me.rbVentas)
        Me.gboxProveedor.Controls.Add(Me.Label5)
        Me.gboxProveedor.Controls.Add(Me.Label4)
        Me.gboxProveedor.Controls.Add(Me.dtFechaHasta)
        Me.gboxProveedor.Controls.Add(Me.dtFechaDesde)
        Me.gboxProveedor.Location = New System.Drawing.Point(3, 3)
        Me.gboxProveedor.Name = "gboxProveedor"
        Me.gboxProveedor.Size = New System.Drawing.Size(657, 146)
        Me.gboxProveedor.TabIndex = 43
        Me.gboxProveedor.TabStop = False
        Me.gboxProveedor.Text = "Proveedor:"
        '
        'gbVentas
        '
        Me.gbVentas.Controls.Add(Me.txtNumeroCpbt)
        Me.gbVentas.Controls.Add(Me.txtTipoCpbt)
        Me.gbVentas.Controls.Add(Me.Label1)
        Me.gbVentas.Controls.Add(Me.Label2)
        Me.gbVentas.Location = New System.Drawing.Point(6, 19)
        Me.gbVentas.Name = "gbVentas"
        Me.gbVentas.Size = New System.Drawing.Size(161, 76)
        Me.gbVentas.TabIndex = 59
        Me.gbVentas.TabStop = False
        '
        'txtNumeroCpbt
        '
        Me.txtNumeroCpbt.Location = New System.Drawing.Point(63, 45)
        Me.txtNumeroCpbt.Name = "txtNumeroCpbt"
        Me.txtNumeroCpbt.Size = New System.Drawing.Size(92, 20)
        Me.txtNumeroCpbt.TabIndex = 3
        '
        'txtTipoCpbt
        '
        Me.txtTipoCpbt.Location = New System.Drawing.Point(63, 19)
        Me.txtTipoCpbt.MaxLength = 3
        Me.txtTipoCpbt.Name = "txtTipoCpbt"
        Me.txtTipoCpbt.Size = New System.Drawing.Size(92, 20)
        Me.txtTipoCpbt.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tipo Cpbt:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Número:"
        '
        'gbEventos
        '
        Me.gbEventos.Controls.Add(Me.txtGLNDestino)
        Me.gbEventos.Controls.Add(Me.cbxProveedores)
        Me.gbEventos.Controls.Add(Me.txtCUITDestino)
        Me.gbEventos.Location = New System.Drawing.Point(173, 19)
        Me.gbEventos.Name = "gbEventos"
        Me.gbEventos.Size = New System.Drawing.Size(356, 76)
        Me.gbEventos.TabIndex = 58
        Me.gbEventos.TabStop = False
        '
        'txtGLNDestino
        '
        Me.txtGLNDestino.Location = New System.Drawing.Point(6, 44)
        Me.txtGLNDestino.Name = "txtGLNDestino"
        Me.txtGLNDestino.Size = New System.Drawing.Size(111, 20)
        Me.txtGLNDestino.TabIndex = 4
        '
        'cbxProveedores
        '
        Me.cbxProveedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProveedores.FormattingEnabled = True
        Me.cbxProveedores.Location = New System.Drawing.Point(6, 19)
        Me.cbxProveedores.Name = "cbxProveedores"
        Me.cbxProveedores.Size = New System.Drawing.Size(344, 21)
        Me.cbxProveedores.TabIndex = 3
        '
        'txtCUITDestino
        '
        Me.txtCUITDestino.Location = New System.Drawing.Point(123, 44)
        Me.txtCUITDestino.Name = "txtCUITDestino"
        Me.txtCUITDestino.Size = New System.Drawing.Size(111, 20)
        Me.txtCUITDestino.TabIndex = 5
        '
        'rbEventos
        '
        Me.rbEventos.AutoSize = True
        Me.rbEventos.Location = New System.Drawing.Point(535, 61)
        Me.rbEventos.Name = "rbEventos"
        Me.rbEventos.Size = New System.Drawing.Size(109, 17)
        Me.rbEventos.TabIndex = 9
        Me.rbEventos.TabStop = True
        Me.rbEventos.Text = "Cancelar Eventos"
        Me.rbEventos.UseVisualStyleBackColor = True
        '
        'rbVentas
        '
        Me.rbVentas.AutoSize = True
        Me.rbVentas.Checked = True
        Me.rbVentas.Location = New System.Drawing.Point(535, 32)
        Me.rbVentas.Name = "rbVentas"
        Me.rbVentas.Size = New System.Drawing.Size(103, 17)
        Me.rbVentas.TabIndex = 8
        Me.rbVentas.TabStop = True
        Me.rbVentas.Text = "Cancelar Ventas"
        Me.rbVentas.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(264, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Hasta:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Desde:"
        '
        'dtFechaHasta
        '
        Me.dtFechaHasta.Location = New System.Drawing.Point(302, 113)
        Me.dtFechaHasta.Name = "dtFechaHasta"
        Me.dtFechaHasta.Size = New System.Drawing.Size(206, 20)
        Me.dtFechaHasta.TabIndex = 7
        '
        'dtFechaDesde
        '
        Me.dtFechaDesde.Location = New System.Drawing.Point(51, 113)
        Me.dtFechaDesde.Name = "dtFechaDesde"
        Me.dtFechaDesde.Size = New System.Drawing.Size(206, 20)
        Me.dtFechaDesde.TabIndex = 6
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgDetalle, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgMaestro, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.26455!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.73545!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(675, 218)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'dgDetalle
        '
        Me.dgDetalle.AllowUserToAddRows = False
        Me.dgDetalle.AllowUserToDeleteRows = False
        Me.dgDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDetalle.Location = New System.Drawing.Point(3, 112)
        Me.dgDetalle.Name = "dgDetalle"
        Me.dgDetalle.ReadOnly = True
        Me.dgDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDetalle.Size = New System.Drawing.Size(669, 103)
        Me.dgDetalle.TabIndex = 7
        '
        'dgMaestro
        '
        Me.dgMaestro.AllowUserToAddRows = False
        Me.dgMaestro.AllowUserToDeleteRows = False
        Me.dgMaestro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMaestro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMaestro.Location = New System.Drawing.Point(3, 3)
        Me.dgMaestro.Name = "dgMaestro"
        Me.dgMaestro.ReadOnly = True
        Me.dgMaestro.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMaestro.Size = New System.Drawing.Size(669, 103)
        Me.dgMaestro.TabIndex = 6
        '
        'frmCancelarEventos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 594)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.toolPrincipal)
        Me.Name = "frmCancelarEventos"
        Me.Text = "frmCancelarEventos"
        Me.Controls.SetChildIndex(Me.toolPrincipal, 0)
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.toolPrincipal.ResumeLayout(False)
        Me.toolPrincipal.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.gboxProveedor.ResumeLayout(False)
        Me.gboxProveedor.PerformLayout()
        Me.gbVentas.ResumeLayout(False)
        Me.gbVentas.PerformLayout()
        Me.gbEventos.ResumeLayout(False)
        Me.gbEventos.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMaestro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEnviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents dgMaestro As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents listEstado As System.Windows.Forms.ListView
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtFechaHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFechaDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents gboxProveedor As System.Windows.Forms.GroupBox
    Friend WithEvents txtGLNDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtCUITDestino As System.Windows.Forms.TextBox
    Friend WithEvents cbxProveedores As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents rbEventos As System.Windows.Forms.RadioButton
    Friend WithEvents rbVentas As System.Windows.Forms.RadioButton
    Friend WithEvents gbEventos As System.Windows.Forms.GroupBox
    Friend WithEvents gbVentas As System.Windows.Forms.GroupBox
    Friend WithEvents txtTipoCpbt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroCpbt As System.Windows.Forms.TextBox
End Class
