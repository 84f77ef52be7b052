<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEventos
    Inherits frmPlantillaBase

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEventos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.toolPrincipal = New System.Windows.Forms.ToolStrip()
        Me.tsbEnviar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.listEstado = New System.Windows.Forms.ListView()
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgPrincipal = New System.Windows.Forms.DataGridView()
        Me.cod_alfabeta = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.descripcionproducto = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.NumeroSerial = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.FechaVencimiento = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.Gtin = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.Lote = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboxEventos = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gboxComprobante = New System.Windows.Forms.GroupBox()
        Me.txtNroRemito = New System.Windows.Forms.NumericUpDown()
        Me.txtNroFactura = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gboxDestino = New System.Windows.Forms.GroupBox()
        Me.txtGLNDestino = New System.Windows.Forms.TextBox()
        Me.txtCUITDestino = New System.Windows.Forms.TextBox()
        Me.cbxProveedores = New System.Windows.Forms.ComboBox()
        Me.toolPrincipal.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gboxComprobante.SuspendLayout()
        CType(Me.txtNroRemito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNroFactura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxDestino.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolPrincipal
        '
        Me.toolPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEnviar, Me.ToolStripSeparator1, Me.tsbSalir})
        Me.toolPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.toolPrincipal.Name = "toolPrincipal"
        Me.toolPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolPrincipal.Size = New System.Drawing.Size(652, 39)
        Me.toolPrincipal.TabIndex = 4
        Me.toolPrincipal.Text = "ToolStrip1"
        '
        'tsbEnviar
        '
        Me.tsbEnviar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEnviar.Image = CType(resources.GetObject("tsbEnviar.Image"), System.Drawing.Image)
        Me.tsbEnviar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEnviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEnviar.Name = "tsbEnviar"
        Me.tsbEnviar.Size = New System.Drawing.Size(36, 36)
        Me.tsbEnviar.Text = "Enviar a validar"
        Me.tsbEnviar.ToolTipText = "Enviar a validar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.listEstado, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 39)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 78.41727!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.58273!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(652, 556)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'listEstado
        '
        Me.listEstado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Estado, Me.Descripcion})
        Me.listEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listEstado.LargeImageList = Me.ImageList1
        Me.listEstado.Location = New System.Drawing.Point(3, 439)
        Me.listEstado.Name = "listEstado"
        Me.listEstado.Size = New System.Drawing.Size(646, 114)
        Me.listEstado.SmallImageList = Me.ImageList1
        Me.listEstado.TabIndex = 12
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
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgPrincipal, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 58.60465!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.39535!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(646, 430)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'dgPrincipal
        '
        Me.dgPrincipal.AllowUserToAddRows = False
        Me.dgPrincipal.AllowUserToOrderColumns = True
        Me.dgPrincipal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrincipal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cod_alfabeta, Me.descripcionproducto, Me.NumeroSerial, Me.FechaVencimiento, Me.Gtin, Me.Lote})
        Me.dgPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPrincipal.Location = New System.Drawing.Point(3, 254)
        Me.dgPrincipal.Name = "dgPrincipal"
        Me.dgPrincipal.Size = New System.Drawing.Size(640, 173)
        Me.dgPrincipal.TabIndex = 8
        '
        'cod_alfabeta
        '
        Me.cod_alfabeta.HeaderText = "Código"
        Me.cod_alfabeta.Name = "cod_alfabeta"
        Me.cod_alfabeta.ReadOnly = True
        Me.cod_alfabeta.Width = 80
        '
        'descripcionproducto
        '
        Me.descripcionproducto.HeaderText = "Descripción"
        Me.descripcionproducto.Name = "descripcionproducto"
        Me.descripcionproducto.ReadOnly = True
        '
        'NumeroSerial
        '
        Me.NumeroSerial.HeaderText = "Número Serial"
        Me.NumeroSerial.Name = "NumeroSerial"
        '
        'FechaVencimiento
        '
        DataGridViewCellStyle1.Format = "d"
        Me.FechaVencimiento.DefaultCellStyle = DataGridViewCellStyle1
        Me.FechaVencimiento.HeaderText = "Fecha Vencimiento"
        Me.FechaVencimiento.MaxInputLength = 10
        Me.FechaVencimiento.Name = "FechaVencimiento"
        '
        'Gtin
        '
        Me.Gtin.HeaderText = "GTIN"
        Me.Gtin.Name = "Gtin"
        '
        'Lote
        '
        Me.Lote.HeaderText = "Lote"
        Me.Lote.Name = "Lote"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.gboxComprobante)
        Me.Panel1.Controls.Add(Me.gboxDestino)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 245)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboxEventos)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(614, 43)
        Me.GroupBox2.TabIndex = 48
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "EVENTO:"
        '
        'cboxEventos
        '
        Me.cboxEventos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxEventos.FormattingEnabled = True
        Me.cboxEventos.Location = New System.Drawing.Point(67, 16)
        Me.cboxEventos.Name = "cboxEventos"
        Me.cboxEventos.Size = New System.Drawing.Size(482, 21)
        Me.cboxEventos.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Evento:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtProducto)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 189)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(615, 52)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PRODUCTO: "
        '
        'txtProducto
        '
        Me.txtProducto.Location = New System.Drawing.Point(67, 19)
        Me.txtProducto.MaxLength = 100
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(483, 20)
        Me.txtProducto.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Producto:"
        '
        'gboxComprobante
        '
        Me.gboxComprobante.Controls.Add(Me.txtNroRemito)
        Me.gboxComprobante.Controls.Add(Me.txtNroFactura)
        Me.gboxComprobante.Controls.Add(Me.Label9)
        Me.gboxComprobante.Controls.Add(Me.Label10)
        Me.gboxComprobante.Location = New System.Drawing.Point(7, 134)
        Me.gboxComprobante.Name = "gboxComprobante"
        Me.gboxComprobante.Size = New System.Drawing.Size(615, 49)
        Me.gboxComprobante.TabIndex = 43
        Me.gboxComprobante.TabStop = False
        Me.gboxComprobante.Text = "COMPROBANTE:"
        '
        'txtNroRemito
        '
        Me.txtNroRemito.Location = New System.Drawing.Point(240, 21)
        Me.txtNroRemito.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.txtNroRemito.Name = "txtNroRemito"
        Me.txtNroRemito.Size = New System.Drawing.Size(118, 20)
        Me.txtNroRemito.TabIndex = 5
        '
        'txtNroFactura
        '
        Me.txtNroFactura.Location = New System.Drawing.Point(51, 20)
        Me.txtNroFactura.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.txtNroFactura.Name = "txtNroFactura"
        Me.txtNroFactura.Size = New System.Drawing.Size(141, 20)
        Me.txtNroFactura.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Factura:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(198, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Remito:"
        '
        'gboxDestino
        '
        Me.gboxDestino.Controls.Add(Me.txtGLNDestino)
        Me.gboxDestino.Controls.Add(Me.txtCUITDestino)
        Me.gboxDestino.Controls.Add(Me.cbxProveedores)
        Me.gboxDestino.Location = New System.Drawing.Point(7, 53)
        Me.gboxDestino.Name = "gboxDestino"
        Me.gboxDestino.Size = New System.Drawing.Size(615, 75)
        Me.gboxDestino.TabIndex = 42
        Me.gboxDestino.TabStop = False
        Me.gboxDestino.Text = "DESTINO:"
        '
        'txtGLNDestino
        '
        Me.txtGLNDestino.Location = New System.Drawing.Point(7, 21)
        Me.txtGLNDestino.Name = "txtGLNDestino"
        Me.txtGLNDestino.Size = New System.Drawing.Size(154, 20)
        Me.txtGLNDestino.TabIndex = 55
        '
        'txtCUITDestino
        '
        Me.txtCUITDestino.Location = New System.Drawing.Point(7, 46)
        Me.txtCUITDestino.Name = "txtCUITDestino"
        Me.txtCUITDestino.Size = New System.Drawing.Size(154, 20)
        Me.txtCUITDestino.TabIndex = 53
        '
        'cbxProveedores
        '
        Me.cbxProveedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProveedores.FormattingEnabled = True
        Me.cbxProveedores.Location = New System.Drawing.Point(167, 21)
        Me.cbxProveedores.Name = "cbxProveedores"
        Me.cbxProveedores.Size = New System.Drawing.Size(383, 21)
        Me.cbxProveedores.TabIndex = 2
        '
        'frmEventos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 617)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.toolPrincipal)
        Me.Name = "frmEventos"
        Me.Text = "frmEventos"
        Me.Controls.SetChildIndex(Me.toolPrincipal, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.toolPrincipal.ResumeLayout(False)
        Me.toolPrincipal.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gboxComprobante.ResumeLayout(False)
        Me.gboxComprobante.PerformLayout()
        CType(Me.txtNroRemito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNroFactura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxDestino.ResumeLayout(False)
        Me.gboxDestino.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEnviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboxEventos As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgPrincipal As System.Windows.Forms.DataGridView
    Friend WithEvents listEstado As System.Windows.Forms.ListView
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cbxProveedores As System.Windows.Forms.ComboBox
    Friend WithEvents gboxComprobante As System.Windows.Forms.GroupBox
    Friend WithEvents gboxDestino As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProducto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCUITDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtGLNDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtNroFactura As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNroRemito As System.Windows.Forms.NumericUpDown
    Friend WithEvents cod_alfabeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcionproducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroSerial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FechaVencimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lote As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
