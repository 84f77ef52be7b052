<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecepcion
    Inherits NetTraz.frmPlantillaBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecepcion))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dtFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtFechaOpeHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtFechaOpeDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbAlertada = New System.Windows.Forms.RadioButton()
        Me.rbInformada = New System.Windows.Forms.RadioButton()
        Me.txtGLNDestino = New System.Windows.Forms.TextBox()
        Me.cbxProveedores = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtFechaTransHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtFechaTransDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNroFactura = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNroRemito = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnAlertar = New System.Windows.Forms.Button()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSeleccionar = New System.Windows.Forms.Button()
        Me.btnDesSeleccionar = New System.Windows.Forms.Button()
        Me.lbTotal = New System.Windows.Forms.Label()
        Me.dgPrincipal = New System.Windows.Forms.DataGridView()
        Me.check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.id_transaccion_global = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_transaccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_transaccion_validada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f_evento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f_transaccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gtin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nro_serial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_detalle_evento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gln_origen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.razon_social_origen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.n_factura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.n_remito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f_vencimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cod_alfabeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechavencimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TablaNoConfirmadasBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtNoConfirmadosBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtNoConfirmados = New NetTraz.dtNoConfirmados()
        Me.DtNoConfirmadosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaNoConfirmadasBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtNoConfirmadosBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtNoConfirmados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtNoConfirmadosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtFecha)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtFechaOpeHasta)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtFechaOpeDesde)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbAlertada)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbInformada)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtGLNDestino)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cbxProveedores)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtFechaTransHasta)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtFechaTransDesde)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNroFactura)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnBuscar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNroRemito)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(778, 504)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.TabIndex = 1
        '
        'dtFecha
        '
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha.Location = New System.Drawing.Point(588, 93)
        Me.dtFecha.MinDate = New Date(2013, 4, 25, 0, 0, 0, 0)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.ShowCheckBox = True
        Me.dtFecha.Size = New System.Drawing.Size(108, 20)
        Me.dtFecha.TabIndex = 65
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(585, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 13)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Fecha de Transacción:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Fecha de Operación:"
        '
        'dtFechaOpeHasta
        '
        Me.dtFechaOpeHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaOpeHasta.Location = New System.Drawing.Point(250, 134)
        Me.dtFechaOpeHasta.Name = "dtFechaOpeHasta"
        Me.dtFechaOpeHasta.ShowCheckBox = True
        Me.dtFechaOpeHasta.Size = New System.Drawing.Size(108, 20)
        Me.dtFechaOpeHasta.TabIndex = 62
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(212, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Hasta:"
        '
        'dtFechaOpeDesde
        '
        Me.dtFechaOpeDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaOpeDesde.Location = New System.Drawing.Point(83, 134)
        Me.dtFechaOpeDesde.Name = "dtFechaOpeDesde"
        Me.dtFechaOpeDesde.ShowCheckBox = True
        Me.dtFechaOpeDesde.Size = New System.Drawing.Size(108, 20)
        Me.dtFechaOpeDesde.TabIndex = 60
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(40, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Desde:"
        '
        'rbAlertada
        '
        Me.rbAlertada.AutoSize = True
        Me.rbAlertada.Location = New System.Drawing.Point(428, 66)
        Me.rbAlertada.Name = "rbAlertada"
        Me.rbAlertada.Size = New System.Drawing.Size(64, 17)
        Me.rbAlertada.TabIndex = 58
        Me.rbAlertada.TabStop = True
        Me.rbAlertada.Text = "Alertada"
        Me.rbAlertada.UseVisualStyleBackColor = True
        '
        'rbInformada
        '
        Me.rbInformada.AutoSize = True
        Me.rbInformada.Checked = True
        Me.rbInformada.Location = New System.Drawing.Point(428, 42)
        Me.rbInformada.Name = "rbInformada"
        Me.rbInformada.Size = New System.Drawing.Size(72, 17)
        Me.rbInformada.TabIndex = 57
        Me.rbInformada.TabStop = True
        Me.rbInformada.Text = "Informada"
        Me.rbInformada.UseVisualStyleBackColor = True
        '
        'txtGLNDestino
        '
        Me.txtGLNDestino.Location = New System.Drawing.Point(83, 12)
        Me.txtGLNDestino.Name = "txtGLNDestino"
        Me.txtGLNDestino.Size = New System.Drawing.Size(127, 20)
        Me.txtGLNDestino.TabIndex = 56
        '
        'cbxProveedores
        '
        Me.cbxProveedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProveedores.FormattingEnabled = True
        Me.cbxProveedores.Location = New System.Drawing.Point(214, 12)
        Me.cbxProveedores.Name = "cbxProveedores"
        Me.cbxProveedores.Size = New System.Drawing.Size(286, 21)
        Me.cbxProveedores.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Fecha de Transacción:"
        '
        'dtFechaTransHasta
        '
        Me.dtFechaTransHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaTransHasta.Location = New System.Drawing.Point(250, 89)
        Me.dtFechaTransHasta.Name = "dtFechaTransHasta"
        Me.dtFechaTransHasta.ShowCheckBox = True
        Me.dtFechaTransHasta.Size = New System.Drawing.Size(108, 20)
        Me.dtFechaTransHasta.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(213, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Hasta:"
        '
        'dtFechaTransDesde
        '
        Me.dtFechaTransDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaTransDesde.Location = New System.Drawing.Point(83, 89)
        Me.dtFechaTransDesde.Name = "dtFechaTransDesde"
        Me.dtFechaTransDesde.ShowCheckBox = True
        Me.dtFechaTransDesde.Size = New System.Drawing.Size(108, 20)
        Me.dtFechaTransDesde.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Desde:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Origen:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Nº Factura:"
        '
        'txtNroFactura
        '
        Me.txtNroFactura.Location = New System.Drawing.Point(83, 39)
        Me.txtNroFactura.Name = "txtNroFactura"
        Me.txtNroFactura.Size = New System.Drawing.Size(127, 20)
        Me.txtNroFactura.TabIndex = 4
        '
        'btnBuscar
        '
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(508, 11)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(105, 44)
        Me.btnBuscar.TabIndex = 0
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(219, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nº Remito:"
        '
        'txtNroRemito
        '
        Me.txtNroRemito.Location = New System.Drawing.Point(281, 39)
        Me.txtNroRemito.Name = "txtNroRemito"
        Me.txtNroRemito.Size = New System.Drawing.Size(127, 20)
        Me.txtNroRemito.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgPrincipal, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.9242!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.0758!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(778, 320)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.67924!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.32076!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbTotal, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 265)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(772, 52)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnSalir, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnAlertar, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnConfirmar, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(301, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(468, 46)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'btnSalir
        '
        Me.btnSalir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalir.Location = New System.Drawing.Point(354, 3)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(111, 40)
        Me.btnSalir.TabIndex = 3
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnAlertar
        '
        Me.btnAlertar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlertar.Enabled = False
        Me.btnAlertar.Image = CType(resources.GetObject("btnAlertar.Image"), System.Drawing.Image)
        Me.btnAlertar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlertar.Location = New System.Drawing.Point(237, 3)
        Me.btnAlertar.Name = "btnAlertar"
        Me.btnAlertar.Size = New System.Drawing.Size(111, 40)
        Me.btnAlertar.TabIndex = 2
        Me.btnAlertar.Text = "Alertar"
        Me.btnAlertar.UseVisualStyleBackColor = True
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConfirmar.Enabled = False
        Me.btnConfirmar.Image = CType(resources.GetObject("btnConfirmar.Image"), System.Drawing.Image)
        Me.btnConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConfirmar.Location = New System.Drawing.Point(120, 3)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(111, 40)
        Me.btnConfirmar.TabIndex = 1
        Me.btnConfirmar.Text = "Confirmar"
        Me.btnConfirmar.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnSeleccionar, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnDesSeleccionar, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(111, 40)
        Me.TableLayoutPanel4.TabIndex = 4
        '
        'btnSeleccionar
        '
        Me.btnSeleccionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSeleccionar.Enabled = False
        Me.btnSeleccionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleccionar.Image = CType(resources.GetObject("btnSeleccionar.Image"), System.Drawing.Image)
        Me.btnSeleccionar.Location = New System.Drawing.Point(3, 3)
        Me.btnSeleccionar.Name = "btnSeleccionar"
        Me.btnSeleccionar.Size = New System.Drawing.Size(49, 34)
        Me.btnSeleccionar.TabIndex = 0
        Me.btnSeleccionar.UseVisualStyleBackColor = True
        '
        'btnDesSeleccionar
        '
        Me.btnDesSeleccionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDesSeleccionar.Enabled = False
        Me.btnDesSeleccionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesSeleccionar.Image = CType(resources.GetObject("btnDesSeleccionar.Image"), System.Drawing.Image)
        Me.btnDesSeleccionar.Location = New System.Drawing.Point(58, 3)
        Me.btnDesSeleccionar.Name = "btnDesSeleccionar"
        Me.btnDesSeleccionar.Size = New System.Drawing.Size(50, 34)
        Me.btnDesSeleccionar.TabIndex = 1
        Me.btnDesSeleccionar.UseVisualStyleBackColor = True
        '
        'lbTotal
        '
        Me.lbTotal.AutoSize = True
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(3, 0)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(0, 20)
        Me.lbTotal.TabIndex = 3
        '
        'dgPrincipal
        '
        Me.dgPrincipal.AllowUserToAddRows = False
        Me.dgPrincipal.AllowUserToDeleteRows = False
        Me.dgPrincipal.AllowUserToOrderColumns = True
        Me.dgPrincipal.AutoGenerateColumns = False
        Me.dgPrincipal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrincipal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.check, Me.id_transaccion_global, Me.id_transaccion, Me.id_transaccion_validada, Me.observaciones, Me.f_evento, Me.f_transaccion, Me.gtin, Me.lote, Me.nro_serial, Me.nombre, Me.id_detalle_evento, Me.gln_origen, Me.razon_social_origen, Me.n_factura, Me.n_remito, Me.f_vencimiento, Me.estado, Me.cod_alfabeta, Me.NumeroSerial, Me.fechavencimiento})
        Me.dgPrincipal.DataSource = Me.TablaNoConfirmadasBindingSource
        Me.dgPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPrincipal.Location = New System.Drawing.Point(3, 3)
        Me.dgPrincipal.MultiSelect = False
        Me.dgPrincipal.Name = "dgPrincipal"
        Me.dgPrincipal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrincipal.Size = New System.Drawing.Size(772, 256)
        Me.dgPrincipal.TabIndex = 1
        '
        'check
        '
        Me.check.HeaderText = ""
        Me.check.Name = "check"
        Me.check.Width = 25
        '
        'id_transaccion_global
        '
        Me.id_transaccion_global.DataPropertyName = "id_transaccion_global"
        Me.id_transaccion_global.HeaderText = "ID Global"
        Me.id_transaccion_global.Name = "id_transaccion_global"
        Me.id_transaccion_global.ReadOnly = True
        '
        'id_transaccion
        '
        Me.id_transaccion.DataPropertyName = "id_transaccion"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.id_transaccion.DefaultCellStyle = DataGridViewCellStyle1
        Me.id_transaccion.HeaderText = "ID Transacción"
        Me.id_transaccion.Name = "id_transaccion"
        Me.id_transaccion.ReadOnly = True
        '
        'id_transaccion_validada
        '
        Me.id_transaccion_validada.DataPropertyName = "id_transaccion_validada"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.id_transaccion_validada.DefaultCellStyle = DataGridViewCellStyle2
        Me.id_transaccion_validada.HeaderText = "ID Validación"
        Me.id_transaccion_validada.Name = "id_transaccion_validada"
        Me.id_transaccion_validada.ReadOnly = True
        '
        'observaciones
        '
        Me.observaciones.DataPropertyName = "observaciones"
        Me.observaciones.HeaderText = "Observaciones"
        Me.observaciones.Name = "observaciones"
        Me.observaciones.ReadOnly = True
        '
        'f_evento
        '
        Me.f_evento.DataPropertyName = "f_evento"
        Me.f_evento.HeaderText = "Fecha Evento"
        Me.f_evento.Name = "f_evento"
        Me.f_evento.ReadOnly = True
        '
        'f_transaccion
        '
        Me.f_transaccion.DataPropertyName = "f_transaccion"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.f_transaccion.DefaultCellStyle = DataGridViewCellStyle3
        Me.f_transaccion.HeaderText = "Fecha Transacción"
        Me.f_transaccion.Name = "f_transaccion"
        '
        'gtin
        '
        Me.gtin.DataPropertyName = "gtin"
        Me.gtin.HeaderText = "GTIN"
        Me.gtin.Name = "gtin"
        Me.gtin.ReadOnly = True
        '
        'lote
        '
        Me.lote.DataPropertyName = "lote"
        Me.lote.HeaderText = "Lote"
        Me.lote.Name = "lote"
        Me.lote.ReadOnly = True
        '
        'nro_serial
        '
        Me.nro_serial.DataPropertyName = "nro_serial"
        Me.nro_serial.HeaderText = "Nro. Serial"
        Me.nro_serial.Name = "nro_serial"
        Me.nro_serial.ReadOnly = True
        '
        'nombre
        '
        Me.nombre.DataPropertyName = "nombre"
        Me.nombre.HeaderText = "Nombre"
        Me.nombre.Name = "nombre"
        Me.nombre.ReadOnly = True
        '
        'id_detalle_evento
        '
        Me.id_detalle_evento.DataPropertyName = "id_detalle_evento"
        Me.id_detalle_evento.HeaderText = "Detalle Evento"
        Me.id_detalle_evento.Name = "id_detalle_evento"
        Me.id_detalle_evento.ReadOnly = True
        '
        'gln_origen
        '
        Me.gln_origen.DataPropertyName = "gln_origen"
        Me.gln_origen.HeaderText = "GLN Origen"
        Me.gln_origen.Name = "gln_origen"
        Me.gln_origen.ReadOnly = True
        '
        'razon_social_origen
        '
        Me.razon_social_origen.DataPropertyName = "razon_social_origen"
        Me.razon_social_origen.HeaderText = "Razón Social Origen"
        Me.razon_social_origen.Name = "razon_social_origen"
        Me.razon_social_origen.ReadOnly = True
        Me.razon_social_origen.Width = 150
        '
        'n_factura
        '
        Me.n_factura.DataPropertyName = "n_factura"
        Me.n_factura.HeaderText = "Nº Factura"
        Me.n_factura.Name = "n_factura"
        Me.n_factura.ReadOnly = True
        '
        'n_remito
        '
        Me.n_remito.DataPropertyName = "n_remito"
        Me.n_remito.HeaderText = "Nº Remito"
        Me.n_remito.Name = "n_remito"
        Me.n_remito.ReadOnly = True
        '
        'f_vencimiento
        '
        Me.f_vencimiento.DataPropertyName = "f_vencimiento"
        Me.f_vencimiento.HeaderText = "Fecha Vencimiento"
        Me.f_vencimiento.Name = "f_vencimiento"
        Me.f_vencimiento.ReadOnly = True
        Me.f_vencimiento.Visible = False
        '
        'estado
        '
        Me.estado.DataPropertyName = "estado"
        Me.estado.HeaderText = "Estado"
        Me.estado.Name = "estado"
        Me.estado.ReadOnly = True
        '
        '
        'cod_alfabeta, NumeroSerial, fechavencimiento: hidden, under the names that
        'cseSQL.insSQLEventosProductos reads when a confirmed reception is booked.
        '
        Me.cod_alfabeta.DataPropertyName = "cod_alfabeta"
        Me.cod_alfabeta.Name = "cod_alfabeta"
        Me.cod_alfabeta.Visible = False
        Me.NumeroSerial.DataPropertyName = "nro_serial"
        Me.NumeroSerial.Name = "NumeroSerial"
        Me.NumeroSerial.Visible = False
        Me.fechavencimiento.DataPropertyName = "f_vencimiento"
        Me.fechavencimiento.Name = "fechavencimiento"
        Me.fechavencimiento.Visible = False
        'TablaNoConfirmadasBindingSource
        '
        Me.TablaNoConfirmadasBindingSource.DataMember = "tablaNoConfirmadas"
        Me.TablaNoConfirmadasBindingSource.DataSource = Me.DtNoConfirmadosBindingSource1
        '
        'DtNoConfirmadosBindingSource1
        '
        Me.DtNoConfirmadosBindingSource1.DataSource = Me.DtNoConfirmados
        Me.DtNoConfirmadosBindingSource1.Position = 0
        '
        'DtNoConfirmados
        '
        Me.DtNoConfirmados.DataSetName = "dtNoConfirmados"
        Me.DtNoConfirmados.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DtNoConfirmadosBindingSource
        '
        Me.DtNoConfirmadosBindingSource.DataSource = Me.DtNoConfirmados
        Me.DtNoConfirmadosBindingSource.Position = 0
        '
        'frmRecepcion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 526)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmRecepcion"
        Me.Text = "frmRecepcion"
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dgPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaNoConfirmadasBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtNoConfirmadosBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtNoConfirmados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtNoConfirmadosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNroFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNroRemito As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtFechaTransHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtFechaTransDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgPrincipal As System.Windows.Forms.DataGridView
    Friend WithEvents cod_alfabeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroSerial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechavencimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtNoConfirmadosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DtNoConfirmados As NetTraz.dtNoConfirmados
    Friend WithEvents TablaNoConfirmadasBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DtNoConfirmadosBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents btnAlertar As System.Windows.Forms.Button
    Friend WithEvents cbxProveedores As System.Windows.Forms.ComboBox
    Friend WithEvents txtGLNDestino As System.Windows.Forms.TextBox
    Friend WithEvents rbAlertada As System.Windows.Forms.RadioButton
    Friend WithEvents rbInformada As System.Windows.Forms.RadioButton
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtFechaOpeHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtFechaOpeDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents id_transaccion_global As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_transaccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_transaccion_validada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents f_evento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents f_transaccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gtin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nro_serial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_detalle_evento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gln_origen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents razon_social_origen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents n_factura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents n_remito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents f_vencimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSeleccionar As System.Windows.Forms.Button
    Friend WithEvents btnDesSeleccionar As System.Windows.Forms.Button
End Class
