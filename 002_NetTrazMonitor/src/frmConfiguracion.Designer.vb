<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits NetTrazMonitor.frmPlantillaBase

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
        Me.tsPrincipal = New System.Windows.Forms.ToolStrip
        Me.tsbotonGuardar = New System.Windows.Forms.ToolStripButton
        Me.tsbotonSalir = New System.Windows.Forms.ToolStripButton
        Me.folderPrincipal = New System.Windows.Forms.FolderBrowserDialog
        Me.tabPrincipal = New System.Windows.Forms.TabControl
        Me.tabCarpetas = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnAdicionales = New System.Windows.Forms.Button
        Me.txtCarpetaAdicionales = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnComprasBKP = New System.Windows.Forms.Button
        Me.btnComprasOUT = New System.Windows.Forms.Button
        Me.txtCarpetaComprasBKP = New System.Windows.Forms.TextBox
        Me.txtCarpetaComprasOUT = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnVentasRDO = New System.Windows.Forms.Button
        Me.txtCarpetaVentasRDO = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnVentasBKP = New System.Windows.Forms.Button
        Me.btnVentasOUT = New System.Windows.Forms.Button
        Me.btnVentasIN = New System.Windows.Forms.Button
        Me.txtCarpetaVentasBKP = New System.Windows.Forms.TextBox
        Me.txtCarpetaVentasOUT = New System.Windows.Forms.TextBox
        Me.txtCarpetaVentasIN = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tsPrincipal.SuspendLayout()
        Me.tabPrincipal.SuspendLayout()
        Me.tabCarpetas.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsPrincipal
        '
        Me.tsPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbotonGuardar, Me.tsbotonSalir})
        Me.tsPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsPrincipal.Name = "tsPrincipal"
        Me.tsPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsPrincipal.Size = New System.Drawing.Size(439, 39)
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
        Me.tabPrincipal.Controls.Add(Me.tabCarpetas)
        Me.tabPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPrincipal.Location = New System.Drawing.Point(0, 39)
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tabPrincipal.SelectedIndex = 0
        Me.tabPrincipal.Size = New System.Drawing.Size(439, 374)
        Me.tabPrincipal.TabIndex = 3
        '
        'tabCarpetas
        '
        Me.tabCarpetas.Controls.Add(Me.GroupBox3)
        Me.tabCarpetas.Controls.Add(Me.GroupBox2)
        Me.tabCarpetas.Controls.Add(Me.GroupBox1)
        Me.tabCarpetas.Location = New System.Drawing.Point(4, 22)
        Me.tabCarpetas.Name = "tabCarpetas"
        Me.tabCarpetas.Size = New System.Drawing.Size(431, 348)
        Me.tabCarpetas.TabIndex = 2
        Me.tabCarpetas.Text = "Carpetas"
        Me.tabCarpetas.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnAdicionales)
        Me.GroupBox3.Controls.Add(Me.txtCarpetaAdicionales)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 240)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(404, 98)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Adicionales"
        '
        'btnAdicionales
        '
        Me.btnAdicionales.Location = New System.Drawing.Point(373, 28)
        Me.btnAdicionales.Name = "btnAdicionales"
        Me.btnAdicionales.Size = New System.Drawing.Size(25, 20)
        Me.btnAdicionales.TabIndex = 14
        Me.btnAdicionales.Text = "..."
        Me.btnAdicionales.UseVisualStyleBackColor = True
        '
        'txtCarpetaAdicionales
        '
        Me.txtCarpetaAdicionales.Location = New System.Drawing.Point(90, 29)
        Me.txtCarpetaAdicionales.Name = "txtCarpetaAdicionales"
        Me.txtCarpetaAdicionales.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaAdicionales.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(39, 32)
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
        Me.GroupBox2.Size = New System.Drawing.Size(407, 86)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Eventos"
        '
        'btnComprasBKP
        '
        Me.btnComprasBKP.Location = New System.Drawing.Point(376, 53)
        Me.btnComprasBKP.Name = "btnComprasBKP"
        Me.btnComprasBKP.Size = New System.Drawing.Size(25, 20)
        Me.btnComprasBKP.TabIndex = 15
        Me.btnComprasBKP.Text = "..."
        Me.btnComprasBKP.UseVisualStyleBackColor = True
        '
        'btnComprasOUT
        '
        Me.btnComprasOUT.Location = New System.Drawing.Point(376, 24)
        Me.btnComprasOUT.Name = "btnComprasOUT"
        Me.btnComprasOUT.Size = New System.Drawing.Size(25, 20)
        Me.btnComprasOUT.TabIndex = 14
        Me.btnComprasOUT.Text = "..."
        Me.btnComprasOUT.UseVisualStyleBackColor = True
        '
        'txtCarpetaComprasBKP
        '
        Me.txtCarpetaComprasBKP.Location = New System.Drawing.Point(92, 53)
        Me.txtCarpetaComprasBKP.Name = "txtCarpetaComprasBKP"
        Me.txtCarpetaComprasBKP.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaComprasBKP.TabIndex = 13
        '
        'txtCarpetaComprasOUT
        '
        Me.txtCarpetaComprasOUT.Location = New System.Drawing.Point(92, 24)
        Me.txtCarpetaComprasOUT.Name = "txtCarpetaComprasOUT"
        Me.txtCarpetaComprasOUT.Size = New System.Drawing.Size(278, 20)
        Me.txtCarpetaComprasOUT.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Carpeta BKP:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 27)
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
        Me.Label16.Location = New System.Drawing.Point(16, 104)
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
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 435)
        Me.Controls.Add(Me.tabPrincipal)
        Me.Controls.Add(Me.tsPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfiguracion"
        Me.Text = "frmConfiguracion"
        Me.Controls.SetChildIndex(Me.tsPrincipal, 0)
        Me.Controls.SetChildIndex(Me.tabPrincipal, 0)
        Me.tsPrincipal.ResumeLayout(False)
        Me.tsPrincipal.PerformLayout()
        Me.tabPrincipal.ResumeLayout(False)
        Me.tabCarpetas.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbotonGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbotonSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents folderPrincipal As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents tabCarpetas As System.Windows.Forms.TabPage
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
    Friend WithEvents btnVentasRDO As System.Windows.Forms.Button
    Friend WithEvents txtCarpetaVentasRDO As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
