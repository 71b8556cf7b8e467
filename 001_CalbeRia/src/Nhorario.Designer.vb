<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Nhorario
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Numnhorario = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ali = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.hentr1_0 = New System.Windows.Forms.TextBox
        Me.hsal1_0 = New System.Windows.Forms.TextBox
        Me.hentr2_0 = New System.Windows.Forms.TextBox
        Me.hsal2_0 = New System.Windows.Forms.TextBox
        Me.labo_0 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.hentr1_1 = New System.Windows.Forms.TextBox
        Me.hsal1_1 = New System.Windows.Forms.TextBox
        Me.hentr2_1 = New System.Windows.Forms.TextBox
        Me.hsal2_1 = New System.Windows.Forms.TextBox
        Me.labo_1 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.hentr1_2 = New System.Windows.Forms.TextBox
        Me.hsal1_2 = New System.Windows.Forms.TextBox
        Me.hentr2_2 = New System.Windows.Forms.TextBox
        Me.hsal2_2 = New System.Windows.Forms.TextBox
        Me.labo_2 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.hentr1_3 = New System.Windows.Forms.TextBox
        Me.hsal1_3 = New System.Windows.Forms.TextBox
        Me.hentr2_3 = New System.Windows.Forms.TextBox
        Me.hsal2_3 = New System.Windows.Forms.TextBox
        Me.labo_3 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.hentr1_4 = New System.Windows.Forms.TextBox
        Me.hsal1_4 = New System.Windows.Forms.TextBox
        Me.hentr2_4 = New System.Windows.Forms.TextBox
        Me.hsal2_4 = New System.Windows.Forms.TextBox
        Me.labo_4 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.hentr1_5 = New System.Windows.Forms.TextBox
        Me.hsal1_5 = New System.Windows.Forms.TextBox
        Me.hentr2_5 = New System.Windows.Forms.TextBox
        Me.hsal2_5 = New System.Windows.Forms.TextBox
        Me.labo_5 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.hentr1_6 = New System.Windows.Forms.TextBox
        Me.hsal1_6 = New System.Windows.Forms.TextBox
        Me.hentr2_6 = New System.Windows.Forms.TextBox
        Me.hsal2_6 = New System.Windows.Forms.TextBox
        Me.labo_6 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Horario Nº:"
        '
        'Numnhorario
        '
        Me.Numnhorario.Enabled = False
        Me.Numnhorario.Location = New System.Drawing.Point(110, 12)
        Me.Numnhorario.Name = "Numnhorario"
        Me.Numnhorario.Size = New System.Drawing.Size(60, 20)
        Me.Numnhorario.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(210, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Alias"
        '
        'ali
        '
        Me.ali.Location = New System.Drawing.Point(250, 12)
        Me.ali.MaxLength = 40
        Me.ali.Name = "ali"
        Me.ali.Size = New System.Drawing.Size(240, 20)
        Me.ali.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = False
        Me.Label9.Location = New System.Drawing.Point(110, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 30)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Hora Entrada 1º Sesion"
        '
        'Label10
        '
        Me.Label10.AutoSize = False
        Me.Label10.Location = New System.Drawing.Point(210, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 30)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Hora Salida 1º Sesion"
        '
        'Label12
        '
        Me.Label12.AutoSize = False
        Me.Label12.Location = New System.Drawing.Point(310, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 30)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Hora Entrada 2º Sesion"
        '
        'Label11
        '
        Me.Label11.AutoSize = False
        Me.Label11.Location = New System.Drawing.Point(410, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 30)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Hora Salida 2º Sesion"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(510, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Laborable"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Lunes"
        '
        'hentr1_0
        '
        Me.hentr1_0.Location = New System.Drawing.Point(110, 90)
        Me.hentr1_0.MaxLength = 10
        Me.hentr1_0.Name = "hentr1_0"
        Me.hentr1_0.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_0.TabIndex = 10
        Me.hentr1_0.Text = "09:00"
        '
        'hsal1_0
        '
        Me.hsal1_0.Location = New System.Drawing.Point(210, 90)
        Me.hsal1_0.MaxLength = 10
        Me.hsal1_0.Name = "hsal1_0"
        Me.hsal1_0.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_0.TabIndex = 11
        Me.hsal1_0.Text = "13:00"
        '
        'hentr2_0
        '
        Me.hentr2_0.Location = New System.Drawing.Point(310, 90)
        Me.hentr2_0.MaxLength = 10
        Me.hentr2_0.Name = "hentr2_0"
        Me.hentr2_0.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_0.TabIndex = 12
        Me.hentr2_0.Text = "15:00"
        '
        'hsal2_0
        '
        Me.hsal2_0.Location = New System.Drawing.Point(410, 90)
        Me.hsal2_0.MaxLength = 10
        Me.hsal2_0.Name = "hsal2_0"
        Me.hsal2_0.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_0.TabIndex = 13
        Me.hsal2_0.Text = "19:00"
        '
        'labo_0
        '
        Me.labo_0.AutoSize = True
        Me.labo_0.Location = New System.Drawing.Point(530, 93)
        Me.labo_0.Name = "labo_0"
        Me.labo_0.Size = New System.Drawing.Size(15, 14)
        Me.labo_0.TabIndex = 14
        Me.labo_0.Checked = True
        Me.labo_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.labo_0.Text = ""
        Me.labo_0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Martes"
        '
        'hentr1_1
        '
        Me.hentr1_1.Location = New System.Drawing.Point(110, 118)
        Me.hentr1_1.MaxLength = 10
        Me.hentr1_1.Name = "hentr1_1"
        Me.hentr1_1.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_1.TabIndex = 16
        Me.hentr1_1.Text = "09:00"
        '
        'hsal1_1
        '
        Me.hsal1_1.Location = New System.Drawing.Point(210, 118)
        Me.hsal1_1.MaxLength = 10
        Me.hsal1_1.Name = "hsal1_1"
        Me.hsal1_1.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_1.TabIndex = 17
        Me.hsal1_1.Text = "13:00"
        '
        'hentr2_1
        '
        Me.hentr2_1.Location = New System.Drawing.Point(310, 118)
        Me.hentr2_1.MaxLength = 10
        Me.hentr2_1.Name = "hentr2_1"
        Me.hentr2_1.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_1.TabIndex = 18
        Me.hentr2_1.Text = "15:00"
        '
        'hsal2_1
        '
        Me.hsal2_1.Location = New System.Drawing.Point(410, 118)
        Me.hsal2_1.MaxLength = 10
        Me.hsal2_1.Name = "hsal2_1"
        Me.hsal2_1.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_1.TabIndex = 19
        Me.hsal2_1.Text = "19:00"
        '
        'labo_1
        '
        Me.labo_1.AutoSize = True
        Me.labo_1.Location = New System.Drawing.Point(530, 121)
        Me.labo_1.Name = "labo_1"
        Me.labo_1.Size = New System.Drawing.Size(15, 14)
        Me.labo_1.TabIndex = 20
        Me.labo_1.Checked = True
        Me.labo_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.labo_1.Text = ""
        Me.labo_1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Miercoles"
        '
        'hentr1_2
        '
        Me.hentr1_2.Location = New System.Drawing.Point(110, 146)
        Me.hentr1_2.MaxLength = 10
        Me.hentr1_2.Name = "hentr1_2"
        Me.hentr1_2.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_2.TabIndex = 22
        Me.hentr1_2.Text = "09:00"
        '
        'hsal1_2
        '
        Me.hsal1_2.Location = New System.Drawing.Point(210, 146)
        Me.hsal1_2.MaxLength = 10
        Me.hsal1_2.Name = "hsal1_2"
        Me.hsal1_2.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_2.TabIndex = 23
        Me.hsal1_2.Text = "13:00"
        '
        'hentr2_2
        '
        Me.hentr2_2.Location = New System.Drawing.Point(310, 146)
        Me.hentr2_2.MaxLength = 10
        Me.hentr2_2.Name = "hentr2_2"
        Me.hentr2_2.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_2.TabIndex = 24
        Me.hentr2_2.Text = "15:00"
        '
        'hsal2_2
        '
        Me.hsal2_2.Location = New System.Drawing.Point(410, 146)
        Me.hsal2_2.MaxLength = 10
        Me.hsal2_2.Name = "hsal2_2"
        Me.hsal2_2.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_2.TabIndex = 25
        Me.hsal2_2.Text = "19:00"
        '
        'labo_2
        '
        Me.labo_2.AutoSize = True
        Me.labo_2.Location = New System.Drawing.Point(530, 149)
        Me.labo_2.Name = "labo_2"
        Me.labo_2.Size = New System.Drawing.Size(15, 14)
        Me.labo_2.TabIndex = 26
        Me.labo_2.Checked = True
        Me.labo_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.labo_2.Text = ""
        Me.labo_2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Jueves"
        '
        'hentr1_3
        '
        Me.hentr1_3.Location = New System.Drawing.Point(110, 174)
        Me.hentr1_3.MaxLength = 10
        Me.hentr1_3.Name = "hentr1_3"
        Me.hentr1_3.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_3.TabIndex = 28
        Me.hentr1_3.Text = "09:00"
        '
        'hsal1_3
        '
        Me.hsal1_3.Location = New System.Drawing.Point(210, 174)
        Me.hsal1_3.MaxLength = 10
        Me.hsal1_3.Name = "hsal1_3"
        Me.hsal1_3.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_3.TabIndex = 29
        Me.hsal1_3.Text = "13:00"
        '
        'hentr2_3
        '
        Me.hentr2_3.Location = New System.Drawing.Point(310, 174)
        Me.hentr2_3.MaxLength = 10
        Me.hentr2_3.Name = "hentr2_3"
        Me.hentr2_3.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_3.TabIndex = 30
        Me.hentr2_3.Text = "15:00"
        '
        'hsal2_3
        '
        Me.hsal2_3.Location = New System.Drawing.Point(410, 174)
        Me.hsal2_3.MaxLength = 10
        Me.hsal2_3.Name = "hsal2_3"
        Me.hsal2_3.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_3.TabIndex = 31
        Me.hsal2_3.Text = "19:00"
        '
        'labo_3
        '
        Me.labo_3.AutoSize = True
        Me.labo_3.Location = New System.Drawing.Point(530, 177)
        Me.labo_3.Name = "labo_3"
        Me.labo_3.Size = New System.Drawing.Size(15, 14)
        Me.labo_3.TabIndex = 32
        Me.labo_3.Checked = True
        Me.labo_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.labo_3.Text = ""
        Me.labo_3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Viernes"
        '
        'hentr1_4
        '
        Me.hentr1_4.Location = New System.Drawing.Point(110, 202)
        Me.hentr1_4.MaxLength = 10
        Me.hentr1_4.Name = "hentr1_4"
        Me.hentr1_4.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_4.TabIndex = 34
        Me.hentr1_4.Text = "09:00"
        '
        'hsal1_4
        '
        Me.hsal1_4.Location = New System.Drawing.Point(210, 202)
        Me.hsal1_4.MaxLength = 10
        Me.hsal1_4.Name = "hsal1_4"
        Me.hsal1_4.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_4.TabIndex = 35
        Me.hsal1_4.Text = "13:00"
        '
        'hentr2_4
        '
        Me.hentr2_4.Location = New System.Drawing.Point(310, 202)
        Me.hentr2_4.MaxLength = 10
        Me.hentr2_4.Name = "hentr2_4"
        Me.hentr2_4.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_4.TabIndex = 36
        Me.hentr2_4.Text = "15:00"
        '
        'hsal2_4
        '
        Me.hsal2_4.Location = New System.Drawing.Point(410, 202)
        Me.hsal2_4.MaxLength = 10
        Me.hsal2_4.Name = "hsal2_4"
        Me.hsal2_4.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_4.TabIndex = 37
        Me.hsal2_4.Text = "19:00"
        '
        'labo_4
        '
        Me.labo_4.AutoSize = True
        Me.labo_4.Location = New System.Drawing.Point(530, 205)
        Me.labo_4.Name = "labo_4"
        Me.labo_4.Size = New System.Drawing.Size(15, 14)
        Me.labo_4.TabIndex = 38
        Me.labo_4.Checked = True
        Me.labo_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.labo_4.Text = ""
        Me.labo_4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 233)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Sabado"
        '
        'hentr1_5
        '
        Me.hentr1_5.Location = New System.Drawing.Point(110, 230)
        Me.hentr1_5.MaxLength = 10
        Me.hentr1_5.Name = "hentr1_5"
        Me.hentr1_5.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_5.TabIndex = 40
        Me.hentr1_5.Text = "09:00"
        '
        'hsal1_5
        '
        Me.hsal1_5.Location = New System.Drawing.Point(210, 230)
        Me.hsal1_5.MaxLength = 10
        Me.hsal1_5.Name = "hsal1_5"
        Me.hsal1_5.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_5.TabIndex = 41
        Me.hsal1_5.Text = "13:00"
        '
        'hentr2_5
        '
        Me.hentr2_5.Location = New System.Drawing.Point(310, 230)
        Me.hentr2_5.MaxLength = 10
        Me.hentr2_5.Name = "hentr2_5"
        Me.hentr2_5.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_5.TabIndex = 42
        Me.hentr2_5.Text = "15:00"
        '
        'hsal2_5
        '
        Me.hsal2_5.Location = New System.Drawing.Point(410, 230)
        Me.hsal2_5.MaxLength = 10
        Me.hsal2_5.Name = "hsal2_5"
        Me.hsal2_5.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_5.TabIndex = 43
        Me.hsal2_5.Text = "19:00"
        '
        'labo_5
        '
        Me.labo_5.AutoSize = True
        Me.labo_5.Location = New System.Drawing.Point(530, 233)
        Me.labo_5.Name = "labo_5"
        Me.labo_5.Size = New System.Drawing.Size(15, 14)
        Me.labo_5.TabIndex = 44
        Me.labo_5.Text = ""
        Me.labo_5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Domingo"
        '
        'hentr1_6
        '
        Me.hentr1_6.Location = New System.Drawing.Point(110, 258)
        Me.hentr1_6.MaxLength = 10
        Me.hentr1_6.Name = "hentr1_6"
        Me.hentr1_6.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_6.TabIndex = 46
        Me.hentr1_6.Text = "09:00"
        '
        'hsal1_6
        '
        Me.hsal1_6.Location = New System.Drawing.Point(210, 258)
        Me.hsal1_6.MaxLength = 10
        Me.hsal1_6.Name = "hsal1_6"
        Me.hsal1_6.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_6.TabIndex = 47
        Me.hsal1_6.Text = "13:00"
        '
        'hentr2_6
        '
        Me.hentr2_6.Location = New System.Drawing.Point(310, 258)
        Me.hentr2_6.MaxLength = 10
        Me.hentr2_6.Name = "hentr2_6"
        Me.hentr2_6.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_6.TabIndex = 48
        Me.hentr2_6.Text = "15:00"
        '
        'hsal2_6
        '
        Me.hsal2_6.Location = New System.Drawing.Point(410, 258)
        Me.hsal2_6.MaxLength = 10
        Me.hsal2_6.Name = "hsal2_6"
        Me.hsal2_6.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_6.TabIndex = 49
        Me.hsal2_6.Text = "19:00"
        '
        'labo_6
        '
        Me.labo_6.AutoSize = True
        Me.labo_6.Location = New System.Drawing.Point(530, 261)
        Me.labo_6.Name = "labo_6"
        Me.labo_6.Size = New System.Drawing.Size(15, 14)
        Me.labo_6.TabIndex = 50
        Me.labo_6.Text = ""
        Me.labo_6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(390, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 26)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(500, 300)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 26)
        Me.Button2.TabIndex = 52
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Nhorario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(620, 340)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.labo_6)
        Me.Controls.Add(Me.hsal2_6)
        Me.Controls.Add(Me.hentr2_6)
        Me.Controls.Add(Me.hsal1_6)
        Me.Controls.Add(Me.hentr1_6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.labo_5)
        Me.Controls.Add(Me.hsal2_5)
        Me.Controls.Add(Me.hentr2_5)
        Me.Controls.Add(Me.hsal1_5)
        Me.Controls.Add(Me.hentr1_5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.labo_4)
        Me.Controls.Add(Me.hsal2_4)
        Me.Controls.Add(Me.hentr2_4)
        Me.Controls.Add(Me.hsal1_4)
        Me.Controls.Add(Me.hentr1_4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.labo_3)
        Me.Controls.Add(Me.hsal2_3)
        Me.Controls.Add(Me.hentr2_3)
        Me.Controls.Add(Me.hsal1_3)
        Me.Controls.Add(Me.hentr1_3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.labo_2)
        Me.Controls.Add(Me.hsal2_2)
        Me.Controls.Add(Me.hentr2_2)
        Me.Controls.Add(Me.hsal1_2)
        Me.Controls.Add(Me.hentr1_2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.labo_1)
        Me.Controls.Add(Me.hsal2_1)
        Me.Controls.Add(Me.hentr2_1)
        Me.Controls.Add(Me.hsal1_1)
        Me.Controls.Add(Me.hentr1_1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.labo_0)
        Me.Controls.Add(Me.hsal2_0)
        Me.Controls.Add(Me.hentr2_0)
        Me.Controls.Add(Me.hsal1_0)
        Me.Controls.Add(Me.hentr1_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ali)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Numnhorario)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Nhorario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "     Nuevo Horario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Numnhorario As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ali As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hentr1_0 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_0 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_0 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_0 As System.Windows.Forms.TextBox
    Friend WithEvents labo_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents hentr1_1 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_1 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_1 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_1 As System.Windows.Forms.TextBox
    Friend WithEvents labo_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents hentr1_2 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_2 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_2 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_2 As System.Windows.Forms.TextBox
    Friend WithEvents labo_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents hentr1_3 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_3 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_3 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_3 As System.Windows.Forms.TextBox
    Friend WithEvents labo_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents hentr1_4 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_4 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_4 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_4 As System.Windows.Forms.TextBox
    Friend WithEvents labo_4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents hentr1_5 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_5 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_5 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_5 As System.Windows.Forms.TextBox
    Friend WithEvents labo_5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents hentr1_6 As System.Windows.Forms.TextBox
    Friend WithEvents hsal1_6 As System.Windows.Forms.TextBox
    Friend WithEvents hentr2_6 As System.Windows.Forms.TextBox
    Friend WithEvents hsal2_6 As System.Windows.Forms.TextBox
    Friend WithEvents labo_6 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
