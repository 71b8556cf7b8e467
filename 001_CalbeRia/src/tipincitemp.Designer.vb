<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tipincitemp
    Inherits System.Windows.Forms.Form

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
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.t1 = New System.Windows.Forms.TextBox
        Me.mi1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.t2 = New System.Windows.Forms.TextBox
        Me.mi2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.t3 = New System.Windows.Forms.TextBox
        Me.mi3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.t4 = New System.Windows.Forms.TextBox
        Me.mi4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.t5 = New System.Windows.Forms.TextBox
        Me.mi5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.t6 = New System.Windows.Forms.TextBox
        Me.mi6 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.t7 = New System.Windows.Forms.TextBox
        Me.mi7 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.t8 = New System.Windows.Forms.TextBox
        Me.mi8 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.t9 = New System.Windows.Forms.TextBox
        Me.mi9 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(110, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Descripción"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(370, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Minutos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Incidencia 1"
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(110, 35)
        Me.t1.MaxLength = 40
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(250, 20)
        Me.t1.TabIndex = 3
        '
        'mi1
        '
        Me.mi1.Location = New System.Drawing.Point(370, 35)
        Me.mi1.MaxLength = 40
        Me.mi1.Name = "mi1"
        Me.mi1.Size = New System.Drawing.Size(60, 20)
        Me.mi1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Incidencia 2"
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(110, 63)
        Me.t2.MaxLength = 40
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(250, 20)
        Me.t2.TabIndex = 6
        '
        'mi2
        '
        Me.mi2.Location = New System.Drawing.Point(370, 63)
        Me.mi2.MaxLength = 40
        Me.mi2.Name = "mi2"
        Me.mi2.Size = New System.Drawing.Size(60, 20)
        Me.mi2.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Incidencia 3"
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(110, 91)
        Me.t3.MaxLength = 40
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(250, 20)
        Me.t3.TabIndex = 9
        '
        'mi3
        '
        Me.mi3.Location = New System.Drawing.Point(370, 91)
        Me.mi3.MaxLength = 40
        Me.mi3.Name = "mi3"
        Me.mi3.Size = New System.Drawing.Size(60, 20)
        Me.mi3.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Incidencia 4"
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(110, 119)
        Me.t4.MaxLength = 40
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(250, 20)
        Me.t4.TabIndex = 12
        '
        'mi4
        '
        Me.mi4.Location = New System.Drawing.Point(370, 119)
        Me.mi4.MaxLength = 40
        Me.mi4.Name = "mi4"
        Me.mi4.Size = New System.Drawing.Size(60, 20)
        Me.mi4.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Incidencia 5"
        '
        't5
        '
        Me.t5.Location = New System.Drawing.Point(110, 147)
        Me.t5.MaxLength = 40
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(250, 20)
        Me.t5.TabIndex = 15
        '
        'mi5
        '
        Me.mi5.Location = New System.Drawing.Point(370, 147)
        Me.mi5.MaxLength = 40
        Me.mi5.Name = "mi5"
        Me.mi5.Size = New System.Drawing.Size(60, 20)
        Me.mi5.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Incidencia 6"
        '
        't6
        '
        Me.t6.Location = New System.Drawing.Point(110, 175)
        Me.t6.MaxLength = 40
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(250, 20)
        Me.t6.TabIndex = 18
        '
        'mi6
        '
        Me.mi6.Location = New System.Drawing.Point(370, 175)
        Me.mi6.MaxLength = 40
        Me.mi6.Name = "mi6"
        Me.mi6.Size = New System.Drawing.Size(60, 20)
        Me.mi6.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Incidencia 7"
        '
        't7
        '
        Me.t7.Location = New System.Drawing.Point(110, 203)
        Me.t7.MaxLength = 40
        Me.t7.Name = "t7"
        Me.t7.Size = New System.Drawing.Size(250, 20)
        Me.t7.TabIndex = 21
        '
        'mi7
        '
        Me.mi7.Location = New System.Drawing.Point(370, 203)
        Me.mi7.MaxLength = 40
        Me.mi7.Name = "mi7"
        Me.mi7.Size = New System.Drawing.Size(60, 20)
        Me.mi7.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 234)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Incidencia 8"
        '
        't8
        '
        Me.t8.Location = New System.Drawing.Point(110, 231)
        Me.t8.MaxLength = 40
        Me.t8.Name = "t8"
        Me.t8.Size = New System.Drawing.Size(250, 20)
        Me.t8.TabIndex = 24
        '
        'mi8
        '
        Me.mi8.Location = New System.Drawing.Point(370, 231)
        Me.mi8.MaxLength = 40
        Me.mi8.Name = "mi8"
        Me.mi8.Size = New System.Drawing.Size(60, 20)
        Me.mi8.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 262)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Incidencia 9"
        '
        't9
        '
        Me.t9.Location = New System.Drawing.Point(110, 259)
        Me.t9.MaxLength = 40
        Me.t9.Name = "t9"
        Me.t9.Size = New System.Drawing.Size(250, 20)
        Me.t9.TabIndex = 27
        '
        'mi9
        '
        Me.mi9.Location = New System.Drawing.Point(370, 259)
        Me.mi9.MaxLength = 40
        Me.mi9.Name = "mi9"
        Me.mi9.Size = New System.Drawing.Size(60, 20)
        Me.mi9.TabIndex = 28
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(224, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 26)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(334, 300)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 26)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tipincitemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(450, 340)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.mi9)
        Me.Controls.Add(Me.t9)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.mi8)
        Me.Controls.Add(Me.t8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.mi7)
        Me.Controls.Add(Me.t7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.mi6)
        Me.Controls.Add(Me.t6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.mi5)
        Me.Controls.Add(Me.t5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.mi4)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mi3)
        Me.Controls.Add(Me.t3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.mi2)
        Me.Controls.Add(Me.t2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mi1)
        Me.Controls.Add(Me.t1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "tipincitemp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "     Tipos de Incidencias Temporizadas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents t1 As System.Windows.Forms.TextBox
    Friend WithEvents mi1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents t2 As System.Windows.Forms.TextBox
    Friend WithEvents mi2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents t3 As System.Windows.Forms.TextBox
    Friend WithEvents mi3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents t4 As System.Windows.Forms.TextBox
    Friend WithEvents mi4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents t5 As System.Windows.Forms.TextBox
    Friend WithEvents mi5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents t6 As System.Windows.Forms.TextBox
    Friend WithEvents mi6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents t7 As System.Windows.Forms.TextBox
    Friend WithEvents mi7 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents t8 As System.Windows.Forms.TextBox
    Friend WithEvents mi8 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents t9 As System.Windows.Forms.TextBox
    Friend WithEvents mi9 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
