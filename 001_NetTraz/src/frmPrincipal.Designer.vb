<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.toolPrincipal = New System.Windows.Forms.ToolStrip()
        Me.tsbConfigurar = New System.Windows.Forms.ToolStripButton()
        Me.tsdBaseDeDatos = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsBaseDatos = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsProcesarPendientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbReenviar = New System.Windows.Forms.ToolStripButton()
        Me.tsdEventos = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Eventos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Confirmacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsdCancelar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CancelarTicket = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbInstructivo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.TabPrincipal = New System.Windows.Forms.TabControl()
        Me.tbPrincipal = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.listEstado = New System.Windows.Forms.ListView()
        Me.Estado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Descripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.listPrincipal = New System.Windows.Forms.ListView()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.toolPrincipal.SuspendLayout()
        Me.TabPrincipal.SuspendLayout()
        Me.tbPrincipal.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolPrincipal
        '
        Me.toolPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbConfigurar, Me.tsdBaseDeDatos, Me.ToolStripSeparator2, Me.tsbReenviar, Me.tsdEventos, Me.tsbProgressBar, Me.ToolStripSeparator1, Me.tsdCancelar, Me.ToolStripSeparator, Me.tsbInstructivo, Me.ToolStripSeparator3, Me.tsbSalir})
        Me.toolPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.toolPrincipal.Name = "toolPrincipal"
        Me.toolPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolPrincipal.Size = New System.Drawing.Size(652, 52)
        Me.toolPrincipal.TabIndex = 2
        Me.toolPrincipal.Text = "ToolStrip1"
        '
        'tsbConfigurar
        '
        Me.tsbConfigurar.Image = CType(resources.GetObject("tsbConfigurar.Image"), System.Drawing.Image)
        Me.tsbConfigurar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConfigurar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfigurar.Name = "tsbConfigurar"
        Me.tsbConfigurar.Size = New System.Drawing.Size(62, 49)
        Me.tsbConfigurar.Text = "Configurar"
        Me.tsbConfigurar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsdBaseDeDatos
        '
        Me.tsdBaseDeDatos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBaseDatos, Me.tsProcesarPendientes})
        Me.tsdBaseDeDatos.Image = CType(resources.GetObject("tsdBaseDeDatos.Image"), System.Drawing.Image)
        Me.tsdBaseDeDatos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsdBaseDeDatos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdBaseDeDatos.Name = "tsdBaseDeDatos"
        Me.tsdBaseDeDatos.Size = New System.Drawing.Size(88, 49)
        Me.tsdBaseDeDatos.Text = "Base de datos"
        Me.tsdBaseDeDatos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsdBaseDeDatos.ToolTipText = "Base de datos"
        '
        'tsBaseDatos
        '
        Me.tsBaseDatos.Name = "tsBaseDatos"
        Me.tsBaseDatos.Size = New System.Drawing.Size(183, 22)
        Me.tsBaseDatos.Text = "Base de datos"
        '
        'tsProcesarPendientes
        '
        Me.tsProcesarPendientes.Name = "tsProcesarPendientes"
        Me.tsProcesarPendientes.Size = New System.Drawing.Size(183, 22)
        Me.tsProcesarPendientes.Text = "Procesar Pendientes"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'tsbReenviar
        '
        Me.tsbReenviar.Image = CType(resources.GetObject("tsbReenviar.Image"), System.Drawing.Image)
        Me.tsbReenviar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReenviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReenviar.Name = "tsbReenviar"
        Me.tsbReenviar.Size = New System.Drawing.Size(54, 49)
        Me.tsbReenviar.Text = "Reenviar"
        Me.tsbReenviar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbReenviar.ToolTipText = "Reenviar"
        '
        'tsdEventos
        '
        Me.tsdEventos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Eventos, Me.Confirmacion})
        Me.tsdEventos.Image = CType(resources.GetObject("tsdEventos.Image"), System.Drawing.Image)
        Me.tsdEventos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsdEventos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdEventos.Name = "tsdEventos"
        Me.tsdEventos.Size = New System.Drawing.Size(59, 49)
        Me.tsdEventos.Text = "Eventos"
        Me.tsdEventos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsdEventos.ToolTipText = "Eventos"
        '
        'Eventos
        '
        Me.Eventos.Name = "Eventos"
        Me.Eventos.Size = New System.Drawing.Size(186, 22)
        Me.Eventos.Text = "Eventos"
        '
        'Confirmacion
        '
        Me.Confirmacion.Name = "Confirmacion"
        Me.Confirmacion.Size = New System.Drawing.Size(186, 22)
        Me.Confirmacion.Text = "Confirmación / Alerta"
        '
        'tsbProgressBar
        '
        Me.tsbProgressBar.Name = "tsbProgressBar"
        Me.tsbProgressBar.Size = New System.Drawing.Size(100, 49)
        Me.tsbProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tsbProgressBar.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'tsdCancelar
        '
        Me.tsdCancelar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelarTicket})
        Me.tsdCancelar.Image = CType(resources.GetObject("tsdCancelar.Image"), System.Drawing.Image)
        Me.tsdCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsdCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdCancelar.Name = "tsdCancelar"
        Me.tsdCancelar.Size = New System.Drawing.Size(62, 49)
        Me.tsdCancelar.Text = "Cancelar"
        Me.tsdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsdCancelar.ToolTipText = "Cancelar"
        '
        'CancelarTicket
        '
        Me.CancelarTicket.Name = "CancelarTicket"
        Me.CancelarTicket.Size = New System.Drawing.Size(201, 22)
        Me.CancelarTicket.Text = "Cancelar Cpbt. - Evento"
        '
        'ToolStripSeparator
        '
        Me.ToolStripSeparator.Name = "ToolStripSeparator"
        Me.ToolStripSeparator.Size = New System.Drawing.Size(6, 52)
        '
        'tsbInstructivo
        '
        Me.tsbInstructivo.Image = CType(resources.GetObject("tsbInstructivo.Image"), System.Drawing.Image)
        Me.tsbInstructivo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbInstructivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInstructivo.Name = "tsbInstructivo"
        Me.tsbInstructivo.Size = New System.Drawing.Size(100, 49)
        Me.tsbInstructivo.Text = "Manual del usuario"
        Me.tsbInstructivo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbInstructivo.ToolTipText = "Manual del usuario"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(36, 49)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabPrincipal
        '
        Me.TabPrincipal.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabPrincipal.Controls.Add(Me.tbPrincipal)
        Me.TabPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPrincipal.Location = New System.Drawing.Point(0, 52)
        Me.TabPrincipal.Name = "TabPrincipal"
        Me.TabPrincipal.SelectedIndex = 0
        Me.TabPrincipal.Size = New System.Drawing.Size(652, 452)
        Me.TabPrincipal.TabIndex = 3
        '
        'tbPrincipal
        '
        Me.tbPrincipal.Controls.Add(Me.TableLayoutPanel1)
        Me.tbPrincipal.Location = New System.Drawing.Point(4, 25)
        Me.tbPrincipal.Name = "tbPrincipal"
        Me.tbPrincipal.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPrincipal.Size = New System.Drawing.Size(644, 423)
        Me.tbPrincipal.TabIndex = 1
        Me.tbPrincipal.Text = "Validación"
        Me.tbPrincipal.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.listEstado, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.listPrincipal, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(638, 417)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'listEstado
        '
        Me.listEstado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Estado, Me.Descripcion})
        Me.listEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listEstado.LargeImageList = Me.ImageList1
        Me.listEstado.Location = New System.Drawing.Point(3, 211)
        Me.listEstado.Name = "listEstado"
        Me.listEstado.Size = New System.Drawing.Size(632, 203)
        Me.listEstado.SmallImageList = Me.ImageList1
        Me.listEstado.TabIndex = 11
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
        'listPrincipal
        '
        Me.listPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listPrincipal.Location = New System.Drawing.Point(3, 3)
        Me.listPrincipal.Name = "listPrincipal"
        Me.listPrincipal.Size = New System.Drawing.Size(632, 202)
        Me.listPrincipal.TabIndex = 12
        Me.listPrincipal.UseCompatibleStateImageBehavior = False
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 526)
        Me.Controls.Add(Me.TabPrincipal)
        Me.Controls.Add(Me.toolPrincipal)
        Me.Name = "frmPrincipal"
        Me.Text = "frmPrincipal"
        Me.Controls.SetChildIndex(Me.toolPrincipal, 0)
        Me.Controls.SetChildIndex(Me.TabPrincipal, 0)
        Me.toolPrincipal.ResumeLayout(False)
        Me.toolPrincipal.PerformLayout()
        Me.TabPrincipal.ResumeLayout(False)
        Me.tbPrincipal.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbConfigurar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents tbPrincipal As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents listEstado As System.Windows.Forms.ListView
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents listPrincipal As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents tsbReenviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsdCancelar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CancelarTicket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbInstructivo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsdBaseDeDatos As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsBaseDatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsProcesarPendientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsdEventos As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Eventos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Confirmacion As System.Windows.Forms.ToolStripMenuItem
End Class
