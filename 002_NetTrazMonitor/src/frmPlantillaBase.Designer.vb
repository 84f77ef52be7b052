<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlantillaBase
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlantillaBase))
        Me.sspPrincipal = New System.Windows.Forms.StatusStrip()
        Me.SuspendLayout()
        '
        'sspPrincipal
        '
        Me.sspPrincipal.Location = New System.Drawing.Point(0, 359)
        Me.sspPrincipal.Name = "sspPrincipal"
        Me.sspPrincipal.Size = New System.Drawing.Size(485, 22)
        Me.sspPrincipal.TabIndex = 0
        '
        'frmPlantillaBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 381)
        Me.Controls.Add(Me.sspPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlantillaBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPlantillaBase"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected WithEvents sspPrincipal As System.Windows.Forms.StatusStrip
End Class
