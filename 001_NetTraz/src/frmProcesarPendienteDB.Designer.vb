<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcesarPendienteDB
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcesarPendienteDB))
        Me.listEstado = New System.Windows.Forms.ListView
        Me.Estado = New System.Windows.Forms.ColumnHeader
        Me.Descripcion = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.listArchivos = New System.Windows.Forms.ListView
        Me.Archivo = New System.Windows.Forms.ColumnHeader
        Me.Fecha = New System.Windows.Forms.ColumnHeader
        Me.btnProcesar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'listArchivos
        '
        Me.listArchivos.CheckBoxes = True
        Me.listArchivos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Archivo, Me.Fecha})
        Me.listArchivos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listArchivos.FullRowSelect = True
        Me.listArchivos.MultiSelect = False
        Me.listArchivos.Name = "listArchivos"
        Me.listArchivos.View = System.Windows.Forms.View.Details
        Me.Archivo.Text = "Archivo"
        Me.Archivo.Width = 350
        Me.Fecha.Text = "Fecha"
        Me.Fecha.Width = 200
        '
        'btnProcesar
        '
        Me.btnProcesar.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnProcesar.Name = "btnProcesar"
        Me.btnProcesar.Size = New System.Drawing.Size(584, 30)
        Me.btnProcesar.Text = "Procesar seleccionados"
        '
        'listEstado
        '
        Me.listEstado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Estado, Me.Descripcion})
        Me.listEstado.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.listEstado.Name = "listEstado"
        Me.listEstado.Size = New System.Drawing.Size(584, 120)
        Me.listEstado.SmallImageList = Me.ImageList1
        Me.listEstado.View = System.Windows.Forms.View.Details
        Me.Estado.Text = "Estado"
        Me.Estado.Width = 50
        Me.Descripcion.Text = "Descripción"
        Me.Descripcion.Width = 520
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
        'frmProcesarPendienteDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.listArchivos)
        Me.Controls.Add(Me.btnProcesar)
        Me.Controls.Add(Me.listEstado)
        Me.Name = "frmProcesarPendienteDB"
        Me.Text = "Procesar pendientes de base de datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents listArchivos As System.Windows.Forms.ListView
    Friend WithEvents Archivo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnProcesar As System.Windows.Forms.Button
    Friend WithEvents listEstado As System.Windows.Forms.ListView
    Friend WithEvents Estado As System.Windows.Forms.ColumnHeader
    Friend WithEvents Descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
