<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class alta_usuarios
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
        Me.MC2 = New System.Windows.Forms.MonthCalendar
        Me.Label26 = New System.Windows.Forms.Label
        Me.dni = New System.Windows.Forms.TextBox
        Me.Ntarjeta = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.mc1 = New System.Windows.Forms.MonthCalendar
        Me.Button7 = New System.Windows.Forms.Button
        Me.falta = New System.Windows.Forms.TextBox
        Me.CARGO = New System.Windows.Forms.TextBox
        Me.INFOEXTRA = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.fecha_hasta = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.email = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.guar = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.horario = New System.Windows.Forms.ComboBox
        Me.seccion = New System.Windows.Forms.ComboBox
        Me.departamento = New System.Windows.Forms.ComboBox
        Me.telefono = New System.Windows.Forms.TextBox
        Me.nombre = New System.Windows.Forms.TextBox
        Me.cod = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'MC2
        '
        Me.MC2.Location = New System.Drawing.Point(320, 175)
        Me.MC2.Name = "MC2"
        Me.MC2.TabIndex = 151
        Me.MC2.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(13, 305)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 13)
        Me.Label26.TabIndex = 157
        Me.Label26.Text = "DNI / NIF"
        '
        'dni
        '
        Me.dni.Location = New System.Drawing.Point(127, 302)
        Me.dni.Name = "dni"
        Me.dni.Size = New System.Drawing.Size(95, 20)
        Me.dni.TabIndex = 156
        '
        'Ntarjeta
        '
        Me.Ntarjeta.Location = New System.Drawing.Point(127, 277)
        Me.Ntarjeta.Name = "Ntarjeta"
        Me.Ntarjeta.Size = New System.Drawing.Size(95, 20)
        Me.Ntarjeta.TabIndex = 154
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(9, 281)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 155
        Me.Label16.Text = "Tarjeta Prox."
        '
        'mc1
        '
        Me.mc1.Location = New System.Drawing.Point(320, 10)
        Me.mc1.Name = "mc1"
        Me.mc1.TabIndex = 153
        Me.mc1.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(228, 116)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 152
        Me.Button7.Text = "<-- Buscar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'falta
        '
        Me.falta.Location = New System.Drawing.Point(127, 116)
        Me.falta.Name = "falta"
        Me.falta.Size = New System.Drawing.Size(95, 20)
        Me.falta.TabIndex = 142
        '
        'CARGO
        '
        Me.CARGO.Location = New System.Drawing.Point(127, 232)
        Me.CARGO.Name = "CARGO"
        Me.CARGO.Size = New System.Drawing.Size(400, 20)
        Me.CARGO.TabIndex = 143
        '
        'INFOEXTRA
        '
        Me.INFOEXTRA.Location = New System.Drawing.Point(127, 254)
        Me.INFOEXTRA.Name = "INFOEXTRA"
        Me.INFOEXTRA.Size = New System.Drawing.Size(400, 20)
        Me.INFOEXTRA.TabIndex = 144
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(9, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "Fecha Alta"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(9, 232)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 146
        Me.Label8.Text = "Cargo"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 147
        Me.Label9.Text = "Info Extra"
        '
        'fecha_hasta
        '
        Me.fecha_hasta.Location = New System.Drawing.Point(127, 138)
        Me.fecha_hasta.Name = "fecha_hasta"
        Me.fecha_hasta.Size = New System.Drawing.Size(95, 20)
        Me.fecha_hasta.TabIndex = 148
        Me.fecha_hasta.Text = "2099-12-31"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(9, 141)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 149
        Me.Label22.Text = "Fecha Baja"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(228, 139)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 150
        Me.Button6.Text = "<-- Buscar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'email
        '
        Me.email.Location = New System.Drawing.Point(127, 93)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(217, 20)
        Me.email.TabIndex = 141
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(448, 349)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 29)
        Me.Button1.TabIndex = 140
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'guar
        '
        Me.guar.Location = New System.Drawing.Point(12, 349)
        Me.guar.Name = "guar"
        Me.guar.Size = New System.Drawing.Size(100, 29)
        Me.guar.TabIndex = 139
        Me.guar.Text = "Guardar"
        Me.guar.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 209)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 138
        Me.Label12.Text = "Horario"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 185)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 137
        Me.Label11.Text = "Seccion"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 136
        Me.Label10.Text = "Departamento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 135
        Me.Label6.Text = "Email"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 134
        Me.Label4.Text = "Telefono"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 133
        Me.Label2.Text = "Nombre y Apellidos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "Codigo"
        '
        'horario
        '
        Me.horario.FormattingEnabled = True
        Me.horario.Location = New System.Drawing.Point(127, 208)
        Me.horario.Name = "horario"
        Me.horario.Size = New System.Drawing.Size(400, 21)
        Me.horario.TabIndex = 131
        '
        'seccion
        '
        Me.seccion.FormattingEnabled = True
        Me.seccion.Location = New System.Drawing.Point(127, 184)
        Me.seccion.Name = "seccion"
        Me.seccion.Size = New System.Drawing.Size(400, 21)
        Me.seccion.TabIndex = 130
        '
        'departamento
        '
        Me.departamento.FormattingEnabled = True
        Me.departamento.Location = New System.Drawing.Point(127, 161)
        Me.departamento.Name = "departamento"
        Me.departamento.Size = New System.Drawing.Size(400, 21)
        Me.departamento.TabIndex = 129
        '
        'telefono
        '
        Me.telefono.Location = New System.Drawing.Point(127, 70)
        Me.telefono.Name = "telefono"
        Me.telefono.Size = New System.Drawing.Size(95, 20)
        Me.telefono.TabIndex = 128
        '
        'nombre
        '
        Me.nombre.Location = New System.Drawing.Point(127, 47)
        Me.nombre.Name = "nombre"
        Me.nombre.Size = New System.Drawing.Size(217, 20)
        Me.nombre.TabIndex = 127
        '
        'cod
        '
        Me.cod.Enabled = False
        Me.cod.Location = New System.Drawing.Point(127, 23)
        Me.cod.Name = "cod"
        Me.cod.Size = New System.Drawing.Size(95, 20)
        Me.cod.TabIndex = 126
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(228, 275)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 158
        Me.Button10.Text = "Convertir"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'alta_usuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(562, 386)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.MC2)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.dni)
        Me.Controls.Add(Me.Ntarjeta)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.mc1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.falta)
        Me.Controls.Add(Me.CARGO)
        Me.Controls.Add(Me.INFOEXTRA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.fecha_hasta)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.guar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.horario)
        Me.Controls.Add(Me.seccion)
        Me.Controls.Add(Me.departamento)
        Me.Controls.Add(Me.telefono)
        Me.Controls.Add(Me.nombre)
        Me.Controls.Add(Me.cod)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "alta_usuarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "     Alta Usuarios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MC2 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents dni As System.Windows.Forms.TextBox
    Friend WithEvents Ntarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents mc1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents falta As System.Windows.Forms.TextBox
    Friend WithEvents CARGO As System.Windows.Forms.TextBox
    Friend WithEvents INFOEXTRA As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fecha_hasta As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents guar As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents horario As System.Windows.Forms.ComboBox
    Friend WithEvents seccion As System.Windows.Forms.ComboBox
    Friend WithEvents departamento As System.Windows.Forms.ComboBox
    Friend WithEvents telefono As System.Windows.Forms.TextBox
    Friend WithEvents nombre As System.Windows.Forms.TextBox
    Friend WithEvents cod As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
End Class
