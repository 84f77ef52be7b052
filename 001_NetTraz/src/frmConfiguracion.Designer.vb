<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.tsPrincipal = New System.Windows.Forms.ToolStrip()
        Me.tsbotonGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbotonSalir = New System.Windows.Forms.ToolStripButton()
        Me.folderPrincipal = New System.Windows.Forms.FolderBrowserDialog()
        Me.tabPrincipal = New System.Windows.Forms.TabControl()
        Me.tabCliente = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkEsTerminal = New System.Windows.Forms.CheckBox()
        Me.chkUsaBaseDatos = New System.Windows.Forms.CheckBox()
        Me.chkUsuarioCorrientes = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkEsSoloValidador = New System.Windows.Forms.CheckBox()
        Me.txtCUITOrigen = New System.Windows.Forms.TextBox()
        Me.txtGLNOrigen = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNombreCliente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigoCliente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabCarpetas = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnAdicionales = New System.Windows.Forms.Button()
        Me.txtCarpetaAdicionales = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnComprasBKP = New System.Windows.Forms.Button()
        Me.btnComprasOUT = New System.Windows.Forms.Button()
        Me.txtCarpetaComprasBKP = New System.Windows.Forms.TextBox()
        Me.txtCarpetaComprasOUT = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnVentasRDO = New System.Windows.Forms.Button()
        Me.txtCarpetaVentasRDO = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnVentasBKP = New System.Windows.Forms.Button()
        Me.btnVentasOUT = New System.Windows.Forms.Button()
        Me.btnVentasIN = New System.Windows.Forms.Button()
        Me.txtCarpetaVentasBKP = New System.Windows.Forms.TextBox()
        Me.txtCarpetaVentasOUT = New System.Windows.Forms.TextBox()
        Me.txtCarpetaVentasIN = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabWebService = New System.Windows.Forms.TabPage()
        Me.txtPasswordAgente = New System.Windows.Forms.TextBox()
        Me.txtUsuarioAgente = New System.Windows.Forms.TextBox()
        Me.txtPasswordWS = New System.Windows.Forms.TextBox()
        Me.txtUsuarioWS = New System.Windows.Forms.TextBox()
        Me.txtWS = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tsPrincipal.SuspendLayout()
        Me.tabPrincipal.SuspendLayout()
        Me.tabCliente.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabCarpetas.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabWebService.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsPrincipal
        '
        Me.tsPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbotonGuardar, Me.tsbotonSalir})
        Me.tsPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsPrincipal.Name = "tsPrincipal"
        Me.tsPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsPrincipal.Size = New System.Drawing.Size(435, 39)
        Me.tsPrincipal.TabIndex = 2
        Me.tsPrincipal.Text = "ToolStrip1"
        '
        'tsbotonGuardar
        '
        Me.tsbotonGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbotonGuardar.Image = CType(resources.GetObject("tsbotonGuardar.Image"), System.Drawing.Image)
        Me.tsbotonGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbotonGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbotonGuardar.Name = "tsbotonGuardar"
        Me.tsbotonGuardar.Size = New System.Drawing.Size(36, 36)
        Me.tsbotonGuardar.Text = "Guardar"
        Me.tsbotonGuardar.ToolTipText = "Guardar Cambios"
        '
        'tsbotonSalir
        '
        Me.tsbotonSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbotonSalir.Image = CType(resources.GetObject("tsbotonSalir.Image"), System.Drawing.Image)
        Me.tsbotonSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbotonSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbotonSalir.Name = "tsbotonSalir"
        Me.tsbotonSalir.Size = New System.Drawing.Size(36, 36)
        Me.tsbotonSalir.Text = "Salir"
        Me.tsbotonSalir.ToolTipText = "Salir"
        '
        'tabPrincipal
        '
        Me.tabPrincipal.Controls.Add(Me.tabCliente)
        Me.tabPrincipal.Controls.Add(Me.tabCarpetas)
        Me.tabPrincipal.Controls.Add(Me.tabWebService)
        Me.tabPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPrincipal.Location = New System.Drawing.Point(0, 39)
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tabPrincipal.SelectedIndex = 0
        Me.tabPrincipal.Size = New System.Drawing.Size(435, 374)
        Me.tabPrincipal.TabIndex = 3
        '
        'tabCliente
        '
        Me.tabCliente.Controls.Add(Me.GroupBox5)
        Me.tabCliente.Controls.Add(Me.GroupBox4)
        Me.tabCliente.Controls.Add(Me.txtCUITOrigen)
        Me.tabCliente.Controls.Add(Me.txtGLNOrigen)
        Me.tabCliente.Controls.Add(Me.Label15)
        Me.tabCliente.Controls.Add(Me.Label14)
        Me.tabCliente.Controls.Add(Me.txtNombreCliente)
        Me.tabCliente.Controls.Add(Me.Label2)
        Me.tabCliente.Controls.Add(Me.txtCodigoCliente)
        Me.tabCliente.Controls.Add(Me.Label1)
        Me.tabCliente.Location = New System.Drawing.Point(4, 22)
        Me.tabCliente.Name = "tabCliente"
        Me.tabCliente.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCliente.Size = New System.Drawing.Size(427, 348)
        Me.tabCliente.TabIndex = 0
        Me.tabCliente.Text = "Cliente"
        Me.tabCliente.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkEsTerminal)
        Me.GroupBox5.Controls.Add(Me.chkUsaBaseDatos)
        Me.GroupBox5.Controls.Add(Me.chkUsuarioCorrientes)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 188)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(410, 73)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        '
        'chkEsTerminal
        '
        Me.chkEsTerminal.AutoSize = True
        Me.chkEsTerminal.Location = New System.Drawing.Point(11, 42)
        Me.chkEsTerminal.Name = "chkEsTerminal"
        Me.chkEsTerminal.Size = New System.Drawing.Size(81, 17)
        Me.chkEsTerminal.TabIndex = 9
        Me.chkEsTerminal.Text = "Es Terminal"
        Me.chkEsTerminal.UseVisualStyleBackColor = True
        '
        'chkUsaBaseDatos
        '
        Me.chkUsaBaseDatos.AutoSize = True
        Me.chkUsaBaseDatos.Location = New System.Drawing.Point(11, 19)
        Me.chkUsaBaseDatos.Name = "chkUsaBaseDatos"
        Me.chkUsaBaseDatos.Size = New System.Drawing.Size(118, 17)
        Me.chkUsaBaseDatos.TabIndex = 7
        Me.chkUsaBaseDatos.Text = "Usa Base de Datos"
        Me.chkUsaBaseDatos.UseVisualStyleBackColor = True
        '
        'chkUsuarioCorrientes
        '
        Me.chkUsuarioCorrientes.AutoSize = True
        Me.chkUsuarioCorrientes.Location = New System.Drawing.Point(262, 19)
        Me.chkUsuarioCorrientes.Name = "chkUsuarioCorrientes"
        Me.chkUsuarioCorrientes.Size = New System.Drawing.Size(140, 17)
        Me.chkUsuarioCorrientes.TabIndex = 8
        Me.chkUsuarioCorrientes.Text = "Es usuario de Corrientes"
        Me.chkUsuarioCorrientes.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.chkEsSoloValidador)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 262)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(409, 61)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(27, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(376, 42)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Seleccione esta opción si desea que NetTraz actue como validador de archivos desd" & _
            "e el sistema de gestión para eventos."
        '
        'chkEsSoloValidador
        '
        Me.chkEsSoloValidador.AutoSize = True
        Me.chkEsSoloValidador.Location = New System.Drawing.Point(10, 18)
        Me.chkEsSoloValidador.Name = "chkEsSoloValidador"
        Me.chkEsSoloValidador.Size = New System.Drawing.Size(15, 14)
        Me.chkEsSoloValidador.TabIndex = 10
        Me.chkEsSoloValidador.UseVisualStyleBackColor = True
        '
        'txtCUITOrigen
        '
        Me.txtCUITOrigen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCUITOrigen.Location = New System.Drawing.Point(15, 162)
        Me.txtCUITOrigen.Name = "txtCUITOrigen"
        Me.txtCUITOrigen.Size = New System.Drawing.Size(396, 20)
        Me.txtCUITOrigen.TabIndex = 6
        '
        'txtGLNOrigen
        '
        Me.txtGLNOrigen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGLNOrigen.Location = New System.Drawing.Point(15, 123)
        Me.txtGLNOrigen.Name = "txtGLNOrigen"
        Me.txtGLNOrigen.Size = New System.Drawing.Size(396, 20)
        Me.txtGLNOrigen.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 146)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "CUIT:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "GLN:"
        '
        'txtNombreCliente
        '
        Me.txtNombreCliente.AcceptsTab = True
        Me.txtNombreCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombreCliente.Location = New System.Drawing.Point(14, 81)
        Me.txtNombreCliente.Name = "txtNombreCliente"
        Me.txtNombreCliente.Size = New System.Drawing.Size(397, 20)
        Me.txtNombreCliente.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nombre:"
        '
        'txtCodigoCliente
        '
        Me.txtCodigoCliente.AcceptsTab = True
        Me.txtCodigoCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigoCliente.Location = New System.Drawing.Point(15, 41)
        Me.txtCodigoCliente.Name = "txtCodigoCliente"
        Me.txtCodigoCliente.Size = New System.Drawing.Size(396, 20)
        Me.txtCodigoCliente.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'tabCarpetas
        '
        Me.tabCarpetas.Controls.Add(Me.GroupBox3)
        Me.tabCarpetas.Controls.Add(Me.GroupBox2)
        Me.tabCarpetas.Controls.Add(Me.GroupBox1)
        Me.tabCarpetas.Location = New System.Drawing.Point(4, 22)
        Me.tabCarpetas.Name = "tabCarpetas"
        Me.tabCarpetas.Size = New System.Drawing.Size(427, 348)
        Me.tabCarpetas.TabIndex = 2
        Me.tabCarpetas.Text = "Carpetas"
        Me.tabCarpetas.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnAdicionales)
        Me.GroupBox3.Controls.Add(Me.txtCarpetaAdicionales)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 239)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(409, 54)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Adicionales"
        '
        'btnAdicionales
        '
        Me.btnAdicionales.Location = New System.Drawing.Point(376, 18)
        Me.btnAdicionales.Name = "btnAdicionales"
        Me.btnAdicionales.Size = New System.Drawing.Size(25, 20)
        Me.btnAdicionales.TabIndex = 14
        Me.btnAdicionales.Text = "..."
        Me.btnAdicionales.UseVisualStyleBackColor = True
        '
        'txtCarpetaAdicionales
        '
        Me.txtCarpetaAdicionales.Location = New System.Drawing.Point(93, 19)
        Me.txtCarpetaAdicionales.Name = "txtCarpetaAdicionales"
        Me.txtCarpetaAdicionales.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaAdicionales.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(42, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Carpeta:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnComprasBKP)
        Me.GroupBox2.Controls.Add(Me.btnComprasOUT)
        Me.GroupBox2.Controls.Add(Me.txtCarpetaComprasBKP)
        Me.GroupBox2.Controls.Add(Me.txtCarpetaComprasOUT)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 148)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(407, 85)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Eventos"
        '
        'btnComprasBKP
        '
        Me.btnComprasBKP.Location = New System.Drawing.Point(377, 50)
        Me.btnComprasBKP.Name = "btnComprasBKP"
        Me.btnComprasBKP.Size = New System.Drawing.Size(25, 20)
        Me.btnComprasBKP.TabIndex = 15
        Me.btnComprasBKP.Text = "..."
        Me.btnComprasBKP.UseVisualStyleBackColor = True
        '
        'btnComprasOUT
        '
        Me.btnComprasOUT.Location = New System.Drawing.Point(377, 19)
        Me.btnComprasOUT.Name = "btnComprasOUT"
        Me.btnComprasOUT.Size = New System.Drawing.Size(25, 20)
        Me.btnComprasOUT.TabIndex = 14
        Me.btnComprasOUT.Text = "..."
        Me.btnComprasOUT.UseVisualStyleBackColor = True
        '
        'txtCarpetaComprasBKP
        '
        Me.txtCarpetaComprasBKP.Location = New System.Drawing.Point(93, 50)
        Me.txtCarpetaComprasBKP.Name = "txtCarpetaComprasBKP"
        Me.txtCarpetaComprasBKP.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaComprasBKP.TabIndex = 13
        '
        'txtCarpetaComprasOUT
        '
        Me.txtCarpetaComprasOUT.Location = New System.Drawing.Point(93, 19)
        Me.txtCarpetaComprasOUT.Name = "txtCarpetaComprasOUT"
        Me.txtCarpetaComprasOUT.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaComprasOUT.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Carpeta BKP:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Carpeta RTA:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnVentasRDO)
        Me.GroupBox1.Controls.Add(Me.txtCarpetaVentasRDO)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.btnVentasBKP)
        Me.GroupBox1.Controls.Add(Me.btnVentasOUT)
        Me.GroupBox1.Controls.Add(Me.btnVentasIN)
        Me.GroupBox1.Controls.Add(Me.txtCarpetaVentasBKP)
        Me.GroupBox1.Controls.Add(Me.txtCarpetaVentasOUT)
        Me.GroupBox1.Controls.Add(Me.txtCarpetaVentasIN)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 127)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ventas "
        '
        'btnVentasRDO
        '
        Me.btnVentasRDO.Location = New System.Drawing.Point(379, 104)
        Me.btnVentasRDO.Name = "btnVentasRDO"
        Me.btnVentasRDO.Size = New System.Drawing.Size(25, 20)
        Me.btnVentasRDO.TabIndex = 17
        Me.btnVentasRDO.Text = "..."
        Me.btnVentasRDO.UseVisualStyleBackColor = True
        '
        'txtCarpetaVentasRDO
        '
        Me.txtCarpetaVentasRDO.Location = New System.Drawing.Point(95, 104)
        Me.txtCarpetaVentasRDO.Name = "txtCarpetaVentasRDO"
        Me.txtCarpetaVentasRDO.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaVentasRDO.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Carpeta RDO:"
        '
        'btnVentasBKP
        '
        Me.btnVentasBKP.Location = New System.Drawing.Point(379, 78)
        Me.btnVentasBKP.Name = "btnVentasBKP"
        Me.btnVentasBKP.Size = New System.Drawing.Size(25, 20)
        Me.btnVentasBKP.TabIndex = 14
        Me.btnVentasBKP.Text = "..."
        Me.btnVentasBKP.UseVisualStyleBackColor = True
        '
        'btnVentasOUT
        '
        Me.btnVentasOUT.Location = New System.Drawing.Point(379, 51)
        Me.btnVentasOUT.Name = "btnVentasOUT"
        Me.btnVentasOUT.Size = New System.Drawing.Size(25, 20)
        Me.btnVentasOUT.TabIndex = 13
        Me.btnVentasOUT.Text = "..."
        Me.btnVentasOUT.UseVisualStyleBackColor = True
        '
        'btnVentasIN
        '
        Me.btnVentasIN.Location = New System.Drawing.Point(379, 24)
        Me.btnVentasIN.Name = "btnVentasIN"
        Me.btnVentasIN.Size = New System.Drawing.Size(25, 20)
        Me.btnVentasIN.TabIndex = 12
        Me.btnVentasIN.Text = "..."
        Me.btnVentasIN.UseVisualStyleBackColor = True
        '
        'txtCarpetaVentasBKP
        '
        Me.txtCarpetaVentasBKP.Location = New System.Drawing.Point(95, 78)
        Me.txtCarpetaVentasBKP.Name = "txtCarpetaVentasBKP"
        Me.txtCarpetaVentasBKP.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaVentasBKP.TabIndex = 11
        '
        'txtCarpetaVentasOUT
        '
        Me.txtCarpetaVentasOUT.Location = New System.Drawing.Point(95, 52)
        Me.txtCarpetaVentasOUT.Name = "txtCarpetaVentasOUT"
        Me.txtCarpetaVentasOUT.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaVentasOUT.TabIndex = 10
        '
        'txtCarpetaVentasIN
        '
        Me.txtCarpetaVentasIN.Location = New System.Drawing.Point(95, 24)
        Me.txtCarpetaVentasIN.Name = "txtCarpetaVentasIN"
        Me.txtCarpetaVentasIN.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaVentasIN.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Carpeta IN:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Carpeta BKP:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Carpeta RTA:"
        '
        'tabWebService
        '
        Me.tabWebService.Controls.Add(Me.txtPasswordAgente)
        Me.tabWebService.Controls.Add(Me.txtUsuarioAgente)
        Me.tabWebService.Controls.Add(Me.txtPasswordWS)
        Me.tabWebService.Controls.Add(Me.txtUsuarioWS)
        Me.tabWebService.Controls.Add(Me.txtWS)
        Me.tabWebService.Controls.Add(Me.Label13)
        Me.tabWebService.Controls.Add(Me.Label12)
        Me.tabWebService.Controls.Add(Me.Label11)
        Me.tabWebService.Controls.Add(Me.Label10)
        Me.tabWebService.Controls.Add(Me.Label9)
        Me.tabWebService.Location = New System.Drawing.Point(4, 22)
        Me.tabWebService.Name = "tabWebService"
        Me.tabWebService.Size = New System.Drawing.Size(427, 348)
        Me.tabWebService.TabIndex = 5
        Me.tabWebService.Text = "WebService"
        Me.tabWebService.UseVisualStyleBackColor = True
        '
        'txtPasswordAgente
        '
        Me.txtPasswordAgente.Location = New System.Drawing.Point(94, 142)
        Me.txtPasswordAgente.Name = "txtPasswordAgente"
        Me.txtPasswordAgente.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordAgente.Size = New System.Drawing.Size(326, 20)
        Me.txtPasswordAgente.TabIndex = 9
        '
        'txtUsuarioAgente
        '
        Me.txtUsuarioAgente.Location = New System.Drawing.Point(94, 113)
        Me.txtUsuarioAgente.Name = "txtUsuarioAgente"
        Me.txtUsuarioAgente.Size = New System.Drawing.Size(326, 20)
        Me.txtUsuarioAgente.TabIndex = 8
        '
        'txtPasswordWS
        '
        Me.txtPasswordWS.Location = New System.Drawing.Point(94, 85)
        Me.txtPasswordWS.Name = "txtPasswordWS"
        Me.txtPasswordWS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordWS.Size = New System.Drawing.Size(326, 20)
        Me.txtPasswordWS.TabIndex = 7
        '
        'txtUsuarioWS
        '
        Me.txtUsuarioWS.Location = New System.Drawing.Point(94, 57)
        Me.txtUsuarioWS.Name = "txtUsuarioWS"
        Me.txtUsuarioWS.Size = New System.Drawing.Size(326, 20)
        Me.txtUsuarioWS.TabIndex = 6
        '
        'txtWS
        '
        Me.txtWS.Location = New System.Drawing.Point(94, 30)
        Me.txtWS.Name = "txtWS"
        Me.txtWS.Size = New System.Drawing.Size(326, 20)
        Me.txtWS.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Password WS:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Usuario WS:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1, 145)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Pasword Agente:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Usuario Agente:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(63, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "WS:"
        '
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 435)
        Me.Controls.Add(Me.tabPrincipal)
        Me.Controls.Add(Me.tsPrincipal)
        Me.MaximizeBox = False
        Me.Name = "frmConfiguracion"
        Me.Text = "frmConfiguracion"
        Me.Controls.SetChildIndex(Me.tsPrincipal, 0)
        Me.Controls.SetChildIndex(Me.tabPrincipal, 0)
        Me.tsPrincipal.ResumeLayout(False)
        Me.tsPrincipal.PerformLayout()
        Me.tabPrincipal.ResumeLayout(False)
        Me.tabCliente.ResumeLayout(False)
        Me.tabCliente.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabCarpetas.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabWebService.ResumeLayout(False)
        Me.tabWebService.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbotonGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbotonSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents folderPrincipal As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents tabCliente As System.Windows.Forms.TabPage
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabCarpetas As System.Windows.Forms.TabPage
    Friend WithEvents tabWebService As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCarpetaAdicionales As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaComprasBKP As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaComprasOUT As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaVentasBKP As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaVentasOUT As System.Windows.Forms.TextBox
    Friend WithEvents txtCarpetaVentasIN As System.Windows.Forms.TextBox
    Friend WithEvents btnVentasOUT As System.Windows.Forms.Button
    Friend WithEvents btnVentasIN As System.Windows.Forms.Button
    Friend WithEvents btnAdicionales As System.Windows.Forms.Button
    Friend WithEvents btnComprasBKP As System.Windows.Forms.Button
    Friend WithEvents btnComprasOUT As System.Windows.Forms.Button
    Friend WithEvents btnVentasBKP As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtWS As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPasswordAgente As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuarioAgente As System.Windows.Forms.TextBox
    Friend WithEvents txtPasswordWS As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuarioWS As System.Windows.Forms.TextBox
    Friend WithEvents txtCUITOrigen As System.Windows.Forms.TextBox
    Friend WithEvents txtGLNOrigen As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnVentasRDO As System.Windows.Forms.Button
    Friend WithEvents txtCarpetaVentasRDO As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkUsaBaseDatos As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsuarioCorrientes As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsTerminal As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkEsSoloValidador As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
End Class
