<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductos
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
        Me.dgPrincipal = New System.Windows.Forms.DataGridView
        Me.SuspendLayout()
        CType(Me.dgPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dgPrincipal
        '
        Me.dgPrincipal.AllowUserToAddRows = False
        Me.dgPrincipal.AllowUserToDeleteRows = False
        Me.dgPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPrincipal.MultiSelect = False
        Me.dgPrincipal.Name = "dgPrincipal"
        Me.dgPrincipal.ReadOnly = True
        Me.dgPrincipal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        CType(Me.dgPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        '
        'frmProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.dgPrincipal)
        Me.Name = "frmProductos"
        Me.Text = "Productos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgPrincipal As System.Windows.Forms.DataGridView
End Class
