<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listhorarios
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.snhorario = New System.Windows.Forms.ComboBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Numnhorario = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ali = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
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
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.snhorario)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(596, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccione"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Seleccione Horario"
        '
        'snhorario
        '
        Me.snhorario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.snhorario.FormattingEnabled = True
        Me.snhorario.Location = New System.Drawing.Point(130, 27)
        Me.snhorario.Name = "snhorario"
        Me.snhorario.Size = New System.Drawing.Size(250, 21)
        Me.snhorario.TabIndex = 2
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(400, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 26)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Siguiente"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Numnhorario)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ali)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.hentr1_0)
        Me.GroupBox2.Controls.Add(Me.hsal1_0)
        Me.GroupBox2.Controls.Add(Me.hentr2_0)
        Me.GroupBox2.Controls.Add(Me.hsal2_0)
        Me.GroupBox2.Controls.Add(Me.labo_0)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.hentr1_1)
        Me.GroupBox2.Controls.Add(Me.hsal1_1)
        Me.GroupBox2.Controls.Add(Me.hentr2_1)
        Me.GroupBox2.Controls.Add(Me.hsal2_1)
        Me.GroupBox2.Controls.Add(Me.labo_1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.hentr1_2)
        Me.GroupBox2.Controls.Add(Me.hsal1_2)
        Me.GroupBox2.Controls.Add(Me.hentr2_2)
        Me.GroupBox2.Controls.Add(Me.hsal2_2)
        Me.GroupBox2.Controls.Add(Me.labo_2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.hentr1_3)
        Me.GroupBox2.Controls.Add(Me.hsal1_3)
        Me.GroupBox2.Controls.Add(Me.hentr2_3)
        Me.GroupBox2.Controls.Add(Me.hsal2_3)
        Me.GroupBox2.Controls.Add(Me.labo_3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.hentr1_4)
        Me.GroupBox2.Controls.Add(Me.hsal1_4)
        Me.GroupBox2.Controls.Add(Me.hentr2_4)
        Me.GroupBox2.Controls.Add(Me.hsal2_4)
        Me.GroupBox2.Controls.Add(Me.labo_4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.hentr1_5)
        Me.GroupBox2.Controls.Add(Me.hsal1_5)
        Me.GroupBox2.Controls.Add(Me.hentr2_5)
        Me.GroupBox2.Controls.Add(Me.hsal2_5)
        Me.GroupBox2.Controls.Add(Me.labo_5)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.hentr1_6)
        Me.GroupBox2.Controls.Add(Me.hsal1_6)
        Me.GroupBox2.Controls.Add(Me.hentr2_6)
        Me.GroupBox2.Controls.Add(Me.hsal2_6)
        Me.GroupBox2.Controls.Add(Me.labo_6)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(596, 340)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Información del Horario"
        Me.GroupBox2.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Horario Nº"
        '
        'Numnhorario
        '
        Me.Numnhorario.Enabled = False
        Me.Numnhorario.Location = New System.Drawing.Point(100, 22)
        Me.Numnhorario.Name = "Numnhorario"
        Me.Numnhorario.Size = New System.Drawing.Size(60, 20)
        Me.Numnhorario.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(200, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Alias"
        '
        'ali
        '
        Me.ali.Location = New System.Drawing.Point(240, 22)
        Me.ali.MaxLength = 40
        Me.ali.Name = "ali"
        Me.ali.Size = New System.Drawing.Size(240, 20)
        Me.ali.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = False
        Me.Label9.Location = New System.Drawing.Point(110, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 30)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Hora Entrada 1º Sesion"
        '
        'Label10
        '
        Me.Label10.AutoSize = False
        Me.Label10.Location = New System.Drawing.Point(210, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 30)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Hora Salida 1º Sesion"
        '
        'Label12
        '
        Me.Label12.AutoSize = False
        Me.Label12.Location = New System.Drawing.Point(310, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 30)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Hora Entrada 2º Sesion"
        '
        'Label11
        '
        Me.Label11.AutoSize = False
        Me.Label11.Location = New System.Drawing.Point(410, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 30)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Hora Salida 2º Sesion"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(510, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Laborable"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Lunes"
        '
        'hentr1_0
        '
        Me.hentr1_0.Location = New System.Drawing.Point(110, 95)
        Me.hentr1_0.MaxLength = 10
        Me.hentr1_0.Name = "hentr1_0"
        Me.hentr1_0.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_0.TabIndex = 15
        '
        'hsal1_0
        '
        Me.hsal1_0.Location = New System.Drawing.Point(210, 95)
        Me.hsal1_0.MaxLength = 10
        Me.hsal1_0.Name = "hsal1_0"
        Me.hsal1_0.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_0.TabIndex = 16
        '
        'hentr2_0
        '
        Me.hentr2_0.Location = New System.Drawing.Point(310, 95)
        Me.hentr2_0.MaxLength = 10
        Me.hentr2_0.Name = "hentr2_0"
        Me.hentr2_0.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_0.TabIndex = 17
        '
        'hsal2_0
        '
        Me.hsal2_0.Location = New System.Drawing.Point(410, 95)
        Me.hsal2_0.MaxLength = 10
        Me.hsal2_0.Name = "hsal2_0"
        Me.hsal2_0.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_0.TabIndex = 18
        '
        'labo_0
        '
        Me.labo_0.AutoSize = True
        Me.labo_0.Location = New System.Drawing.Point(530, 98)
        Me.labo_0.Name = "labo_0"
        Me.labo_0.Size = New System.Drawing.Size(15, 14)
        Me.labo_0.TabIndex = 19
        Me.labo_0.Text = ""
        Me.labo_0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Martes"
        '
        'hentr1_1
        '
        Me.hentr1_1.Location = New System.Drawing.Point(110, 123)
        Me.hentr1_1.MaxLength = 10
        Me.hentr1_1.Name = "hentr1_1"
        Me.hentr1_1.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_1.TabIndex = 21
        '
        'hsal1_1
        '
        Me.hsal1_1.Location = New System.Drawing.Point(210, 123)
        Me.hsal1_1.MaxLength = 10
        Me.hsal1_1.Name = "hsal1_1"
        Me.hsal1_1.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_1.TabIndex = 22
        '
        'hentr2_1
        '
        Me.hentr2_1.Location = New System.Drawing.Point(310, 123)
        Me.hentr2_1.MaxLength = 10
        Me.hentr2_1.Name = "hentr2_1"
        Me.hentr2_1.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_1.TabIndex = 23
        '
        'hsal2_1
        '
        Me.hsal2_1.Location = New System.Drawing.Point(410, 123)
        Me.hsal2_1.MaxLength = 10
        Me.hsal2_1.Name = "hsal2_1"
        Me.hsal2_1.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_1.TabIndex = 24
        '
        'labo_1
        '
        Me.labo_1.AutoSize = True
        Me.labo_1.Location = New System.Drawing.Point(530, 126)
        Me.labo_1.Name = "labo_1"
        Me.labo_1.Size = New System.Drawing.Size(15, 14)
        Me.labo_1.TabIndex = 25
        Me.labo_1.Text = ""
        Me.labo_1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Miercoles"
        '
        'hentr1_2
        '
        Me.hentr1_2.Location = New System.Drawing.Point(110, 151)
        Me.hentr1_2.MaxLength = 10
        Me.hentr1_2.Name = "hentr1_2"
        Me.hentr1_2.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_2.TabIndex = 27
        '
        'hsal1_2
        '
        Me.hsal1_2.Location = New System.Drawing.Point(210, 151)
        Me.hsal1_2.MaxLength = 10
        Me.hsal1_2.Name = "hsal1_2"
        Me.hsal1_2.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_2.TabIndex = 28
        '
        'hentr2_2
        '
        Me.hentr2_2.Location = New System.Drawing.Point(310, 151)
        Me.hentr2_2.MaxLength = 10
        Me.hentr2_2.Name = "hentr2_2"
        Me.hentr2_2.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_2.TabIndex = 29
        '
        'hsal2_2
        '
        Me.hsal2_2.Location = New System.Drawing.Point(410, 151)
        Me.hsal2_2.MaxLength = 10
        Me.hsal2_2.Name = "hsal2_2"
        Me.hsal2_2.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_2.TabIndex = 30
        '
        'labo_2
        '
        Me.labo_2.AutoSize = True
        Me.labo_2.Location = New System.Drawing.Point(530, 154)
        Me.labo_2.Name = "labo_2"
        Me.labo_2.Size = New System.Drawing.Size(15, 14)
        Me.labo_2.TabIndex = 31
        Me.labo_2.Text = ""
        Me.labo_2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Jueves"
        '
        'hentr1_3
        '
        Me.hentr1_3.Location = New System.Drawing.Point(110, 179)
        Me.hentr1_3.MaxLength = 10
        Me.hentr1_3.Name = "hentr1_3"
        Me.hentr1_3.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_3.TabIndex = 33
        '
        'hsal1_3
        '
        Me.hsal1_3.Location = New System.Drawing.Point(210, 179)
        Me.hsal1_3.MaxLength = 10
        Me.hsal1_3.Name = "hsal1_3"
        Me.hsal1_3.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_3.TabIndex = 34
        '
        'hentr2_3
        '
        Me.hentr2_3.Location = New System.Drawing.Point(310, 179)
        Me.hentr2_3.MaxLength = 10
        Me.hentr2_3.Name = "hentr2_3"
        Me.hentr2_3.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_3.TabIndex = 35
        '
        'hsal2_3
        '
        Me.hsal2_3.Location = New System.Drawing.Point(410, 179)
        Me.hsal2_3.MaxLength = 10
        Me.hsal2_3.Name = "hsal2_3"
        Me.hsal2_3.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_3.TabIndex = 36
        '
        'labo_3
        '
        Me.labo_3.AutoSize = True
        Me.labo_3.Location = New System.Drawing.Point(530, 182)
        Me.labo_3.Name = "labo_3"
        Me.labo_3.Size = New System.Drawing.Size(15, 14)
        Me.labo_3.TabIndex = 37
        Me.labo_3.Text = ""
        Me.labo_3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Viernes"
        '
        'hentr1_4
        '
        Me.hentr1_4.Location = New System.Drawing.Point(110, 207)
        Me.hentr1_4.MaxLength = 10
        Me.hentr1_4.Name = "hentr1_4"
        Me.hentr1_4.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_4.TabIndex = 39
        '
        'hsal1_4
        '
        Me.hsal1_4.Location = New System.Drawing.Point(210, 207)
        Me.hsal1_4.MaxLength = 10
        Me.hsal1_4.Name = "hsal1_4"
        Me.hsal1_4.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_4.TabIndex = 40
        '
        'hentr2_4
        '
        Me.hentr2_4.Location = New System.Drawing.Point(310, 207)
        Me.hentr2_4.MaxLength = 10
        Me.hentr2_4.Name = "hentr2_4"
        Me.hentr2_4.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_4.TabIndex = 41
        '
        'hsal2_4
        '
        Me.hsal2_4.Location = New System.Drawing.Point(410, 207)
        Me.hsal2_4.MaxLength = 10
        Me.hsal2_4.Name = "hsal2_4"
        Me.hsal2_4.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_4.TabIndex = 42
        '
        'labo_4
        '
        Me.labo_4.AutoSize = True
        Me.labo_4.Location = New System.Drawing.Point(530, 210)
        Me.labo_4.Name = "labo_4"
        Me.labo_4.Size = New System.Drawing.Size(15, 14)
        Me.labo_4.TabIndex = 43
        Me.labo_4.Text = ""
        Me.labo_4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Sabado"
        '
        'hentr1_5
        '
        Me.hentr1_5.Location = New System.Drawing.Point(110, 235)
        Me.hentr1_5.MaxLength = 10
        Me.hentr1_5.Name = "hentr1_5"
        Me.hentr1_5.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_5.TabIndex = 45
        '
        'hsal1_5
        '
        Me.hsal1_5.Location = New System.Drawing.Point(210, 235)
        Me.hsal1_5.MaxLength = 10
        Me.hsal1_5.Name = "hsal1_5"
        Me.hsal1_5.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_5.TabIndex = 46
        '
        'hentr2_5
        '
        Me.hentr2_5.Location = New System.Drawing.Point(310, 235)
        Me.hentr2_5.MaxLength = 10
        Me.hentr2_5.Name = "hentr2_5"
        Me.hentr2_5.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_5.TabIndex = 47
        '
        'hsal2_5
        '
        Me.hsal2_5.Location = New System.Drawing.Point(410, 235)
        Me.hsal2_5.MaxLength = 10
        Me.hsal2_5.Name = "hsal2_5"
        Me.hsal2_5.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_5.TabIndex = 48
        '
        'labo_5
        '
        Me.labo_5.AutoSize = True
        Me.labo_5.Location = New System.Drawing.Point(530, 238)
        Me.labo_5.Name = "labo_5"
        Me.labo_5.Size = New System.Drawing.Size(15, 14)
        Me.labo_5.TabIndex = 49
        Me.labo_5.Text = ""
        Me.labo_5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 266)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Domingo"
        '
        'hentr1_6
        '
        Me.hentr1_6.Location = New System.Drawing.Point(110, 263)
        Me.hentr1_6.MaxLength = 10
        Me.hentr1_6.Name = "hentr1_6"
        Me.hentr1_6.Size = New System.Drawing.Size(80, 20)
        Me.hentr1_6.TabIndex = 51
        '
        'hsal1_6
        '
        Me.hsal1_6.Location = New System.Drawing.Point(210, 263)
        Me.hsal1_6.MaxLength = 10
        Me.hsal1_6.Name = "hsal1_6"
        Me.hsal1_6.Size = New System.Drawing.Size(80, 20)
        Me.hsal1_6.TabIndex = 52
        '
        'hentr2_6
        '
        Me.hentr2_6.Location = New System.Drawing.Point(310, 263)
        Me.hentr2_6.MaxLength = 10
        Me.hentr2_6.Name = "hentr2_6"
        Me.hentr2_6.Size = New System.Drawing.Size(80, 20)
        Me.hentr2_6.TabIndex = 53
        '
        'hsal2_6
        '
        Me.hsal2_6.Location = New System.Drawing.Point(410, 263)
        Me.hsal2_6.MaxLength = 10
        Me.hsal2_6.Name = "hsal2_6"
        Me.hsal2_6.Size = New System.Drawing.Size(80, 20)
        Me.hsal2_6.TabIndex = 54
        '
        'labo_6
        '
        Me.labo_6.AutoSize = True
        Me.labo_6.Location = New System.Drawing.Point(530, 266)
        Me.labo_6.Name = "labo_6"
        Me.labo_6.Size = New System.Drawing.Size(15, 14)
        Me.labo_6.TabIndex = 55
        Me.labo_6.Text = ""
        Me.labo_6.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(330, 300)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 26)
        Me.Button2.TabIndex = 56
        Me.Button2.Text = "Guardar Cambios"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(475, 300)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 26)
        Me.Button4.TabIndex = 57
        Me.Button4.Text = "Atras"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(512, 362)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 26)
        Me.Button3.TabIndex = 58
        Me.Button3.Text = "Cerrar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'listhorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(620, 400)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "listhorarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "     Listado de Horarios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents snhorario As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Numnhorario As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ali As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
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
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
