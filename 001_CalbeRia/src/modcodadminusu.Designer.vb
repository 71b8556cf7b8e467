<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class modcodadminusu
    Inherits codadminusu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'modcodadminusu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "modcodadminusu"
        Me.Text = "     Modificar codigo de Administrador / Usuario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
