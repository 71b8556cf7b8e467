''' <summary>
''' Departments, sections and users, from the main window's menus as a user reaches them: the
''' departments and sections dialogs, the users listing behind the admin-code gate with its new-user
''' form, and the import of a users file in the terminal's export format.
''' </summary>
<Collection("Programa")>
Public Class UsuariosTests

    ''' <summary>A click on a row of a grid, as the user's click raises it.</summary>
    Private Shared Sub Pulsar(ByVal rejilla As DataGridView, ByVal fila As Integer)
        ' OnCellClick is protected, so it is reached through reflection; invoking it raises
        ' CellClick with column 1 and the given row, the same event a mouse click raises, which
        ' lets the dialogs' click handlers load the row.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(1, fila)})
    End Sub

    ''' <summary>
    ''' The started main window, enabled again if an earlier test left it disabled, so each test sees
    ''' whether its own dialogs give the window back.
    ''' </summary>
    Private Shared Sub Inicio()
        Iniciado()
        F.Form1.Enabled = True
    End Sub

    ''' <summary>Departments Ventas and Almacen, sections Caja (Ventas), Recepcion and Expedicion (Almacen).</summary>
    Private Shared Sub Organizacion()
        ' TRUNCATE also restarts the auto-increment ids, so the inserts below always get Ventas 1,
        ' Almacen 2, and Caja 1, Recepcion 2, Expedicion 3; the tests' expected texts such as "2 -
        ' Almacen" and "3 - Expedicion" rest on these ids.
        Valor("TRUNCATE TABLE departamentos")
        Valor("TRUNCATE TABLE secciones")
        Valor("INSERT INTO departamentos (descripcion) VALUES ('Ventas'), ('Almacen')")
        Valor("INSERT INTO secciones (ndepartamento, seccion, password) VALUES ('1', 'Caja', ''), ('2', 'Recepcion', ''), ('2', 'Expedicion', '')")
    End Sub

    ''' <summary>The .csv reports Exportar writes (c:\Informes\... is one file name under Mono).</summary>
    Private Shared Function Informes() As String()
        ' Exportar's name keeps its backslashes, so the report is matched as a plain file in the
        ' current folder by that prefix; the users-listing test deletes these files first so that
        ' Single finds only its own export.
        Return Directory.GetFiles(".").Where(Function(v) Path.GetFileName(v).StartsWith("c:\Informes\Informe - ")).ToArray()
    End Function

    ''' <summary>
    ''' Convertir (boton) on three card numbers typed in numero, with reversal on and the 8-digit limit
    ''' on, on and off; each result, or the message of a click that failed. Both settings are off after.
    ''' </summary>
    Private Shared Function Tarjetas(ByVal numero As TextBox, ByVal boton As Button) As List(Of String)
        Dim vistas As New List(Of String)
        ' invertir_digitos and limit_digitos are set once; only limitar_digitos changes per case,
        ' read from the digit before the colon of each entry below.
        Ajustes.invertir_digitos = "1" : Ajustes.limit_digitos = "8"
        ' The tests expect 0xd4c3b2a1, 0x56341200 and 0x56341200: the ten-digit entry loses its
        ' leading 00 and comes out byte-reversed, while 123456 gives the same result with the
        ' limit on or off.
        For Each tarjeta As String In {"1:00A1B2C3D4", "1:123456", "0:123456"}
            Ajustes.limitar_digitos = tarjeta.Substring(0, 1)
            numero.Text = tarjeta.Substring(2)
            ' A failing click puts its message where the result would be, so a conversion error
            ' shows up as a mismatch in the expected list rather than stopping the dialog's
            ' handler midway.
            Try
                boton.PerformClick()
            Catch ex As Exception
                numero.Text = ex.Message
            End Try
            vistas.Add(numero.Text)
        Next
        Ajustes.invertir_digitos = "0" : Ajustes.limitar_digitos = "0"
        Return vistas
    End Function

    ''' <summary>Importar desde Archivo on a file holding texto, chosen in the file dialog.</summary>
    Private Shared Sub ImportarUsuarios(ByVal texto As String)
        File.WriteAllText("USUARIOS.txt", texto)
        ' The handler plays the user at the file dialog: it sets FileName to the absolute path of
        ' the file just written before giving OK, so the import reads that file.
        Manejar = Sub(v)
                      F.Form1.OpenFileDialog1.FileName = Path.GetFullPath("USUARIOS.txt")
                      v.DialogResult = DialogResult.OK
                  End Sub
        F.Form1.ImportarDesdeArchivoToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub Departamento_lists_adds_refuses_an_empty_description_and_renames_in_every_department_list()
        Dim visto As New List(Of String)
        ' Form work runs inside EnUI; visto and Mensajes are checked only after it returns.
        EnUI(Sub()
                 Inicio()
                 Valor("TRUNCATE TABLE departamentos")
                 Valor("INSERT INTO departamentos (descripcion) VALUES ('Ventas')")
                 Manejar = Sub(v)
                               Dim d As departamentos = CType(v, departamentos)
                               ' First entry "1 2": one row in the grid, and the code offered for
                               ' a new department is 2, one past the only id.
                               visto.Add(d.DataGrid2.RowCount & " " & d.coddepartamento.Text)
                               ' Pressed with the description still empty, this is the click that
                               ' yields the single "Introduzca Descripcion del Departamento"
                               ' message and adds nothing.
                               d.Button1.PerformClick()
                               d.descdepartamento.Text = "Almacen"
                               d.Button1.PerformClick()
                               visto.Add(d.DataGrid2.RowCount & " " & d.coddepartamento.Text)
                               ' Row 1 is Almacen; the click copies its code and description into
                               ' the edit fields, giving "2 Almacen".
                               Pulsar(d.DataGrid2, 1)
                               visto.Add(d.coddepartamenton.Text & " " & d.descdepartamenton.Text)
                               d.descdepartamenton.Text = "Almacen Central"
                               d.guardep.PerformClick()
                               ' Button2 closes the dialog; Form1 must be enabled again
                               ' afterwards, which the next assertion checks.
                               d.Button2.PerformClick()
                           End Sub
                 F.Form1.DepartamentoToolStripMenuItem.PerformClick()
                 Assert.True(F.Form1.Enabled)
                 ' The rename must reach the department list of each of these forms; index 2 holds
                 ' department 2 as "id - description".
                 For Each lista As ComboBox In {F.listusu.departamento, F.alta_usuarios.departamento, F.fichemp.departamento, F.secciones.depsec, F.secciones.depsecn}
                     Assert.Equal("2 - Almacen Central", lista.Items(2))
                 Next
             End Sub)
        Assert.Equal({"1 2", "2 3", "2 Almacen"}, visto)
        Assert.Equal({"Introduzca Descripcion del Departamento"}, Mensajes)
        Assert.Equal("Almacen Central", Valor("SELECT descripcion FROM departamentos WHERE id = 2"))
    End Sub

    <Fact>
    Public Sub Secciones_lists_a_department_s_sections_adds_one_with_its_password_refuses_no_department_and_saves_changes()
        Dim visto As New List(Of String)
        EnUI(Sub()
                 Inicio()
                 Organizacion()
                 Manejar = Sub(v)
                               Dim s As secciones = CType(v, secciones)
                               ' Description and password are typed but no department is chosen
                               ' yet, so the first Button1 click only produces "Seleccione
                               ' Departamento".
                               s.descseccion.Text = "Muelle"
                               s.TextBox1.Text = "clave"
                               s.Button1.PerformClick()
                               ' Index 2 is Almacen, so the grid shows its two sections and the
                               ' next code is 4, giving "2 4"; the add that follows gives "3 5".
                               s.depsec.SelectedIndex = 2
                               visto.Add(s.DataGrid3.RowCount & " " & s.codseccion.Text)
                               s.Button1.PerformClick()
                               visto.Add(s.DataGrid3.RowCount & " " & s.codseccion.Text)
                               Pulsar(s.DataGrid3, 2)
                               ' Row 2 is the new section; the edit fields show code 4, Almacen at
                               ' index 2 of depsecn and the password "clave" as typed.
                               visto.Add(s.codseccionn.Text & " " & s.descseccionn.Text & " " & s.depsecn.SelectedIndex & " " & s.TextBox3.Text)
                               s.descseccionn.Text = "Muelle Norte"
                               s.TextBox3.Text = "otra"
                               s.guarsec.PerformClick()
                               ' After guarsec the grid is reloaded, so row 2 already holds the
                               ' new name.
                               visto.Add(CStr(s.DataGrid3.Rows(2).Cells("seccion").Value))
                               s.Button2.PerformClick()
                           End Sub
                 F.Form1.SeccionesToolStripMenuItem1.PerformClick()
             End Sub)
        Assert.Equal({"2 4", "3 5", "4 Muelle 2 clave", "Muelle Norte"}, visto)
        Assert.Equal({"Seleccione Departamento"}, Mensajes)
        Assert.Equal("2 Muelle Norte otra", Valor("SELECT CONCAT_WS(' ', ndepartamento, seccion, password) FROM secciones WHERE id = 4"))
    End Sub

    <Fact>
    Public Sub Listado_de_usuarios_loads_saves_refills_sections_searches_exports_and_deletes()
        Dim visto As New List(Of String)
        EnUI(Sub()
                 Inicio()
                 Organizacion()
                 Valor("TRUNCATE TABLE usuarios")
                 ' Ana belongs to Almacen/Expedicion and has a card; Luis belongs to Ventas/Caja
                 ' and has none, which lets the export and the terminal file tell them apart.
                 Valor("INSERT INTO usuarios (id, name, phone, card_num, departamento, seccion, horario, fechaalta, fechabaja, DF, authority, opendoor_type, check_type) VALUES (1, 'Ana Garcia', '600111222', '0x12345678', '2', '3', '1', '2024-01-15', '2099-12-31', 'f', '', '', ''), (2, 'Luis Perez', '600333444', '', '1', '1', '1', '2024-02-01', '2099-12-31', 'f', '', '', '')")
                 For Each informe In Informes()
                     File.Delete(informe)
                 Next
                 Manejar = Sub(v)
                               ' Each dialog goes to Puerta first; the rest of this handler acts
                               ' only on the users listing.
                               Puerta(v)
                               If Not TypeOf v Is listusu Then Return
                               Dim u As listusu = CType(v, listusu)
                               visto.Add(CStr(u.DataGrid1.RowCount))
                               Pulsar(u.DataGrid1, 0)
                               ' The department and section combos select the items whose ids
                               ' match the stored codes 2 and 3, and horario '1' becomes
                               ' SelectedIndex 1.
                               visto.Add(u.cod.Text & " " & u.nombre.Text & " " & u.telefono.Text & " | " & CStr(u.departamento.SelectedItem) & " | " & CStr(u.seccion.SelectedItem) & " | " & u.horario.SelectedIndex)
                               u.modi.PerformClick()
                               visto.AddRange(Tarjetas(u.Ntarjeta, u.Button10))
                               u.Ntarjeta.Text = "0x12345678"
                               u.dni.Text = "12345678Z"
                               u.telefono.Text = "611000111"
                               ' Choosing Ventas refills seccion with only that department's
                               ' sections after the prompt, giving "Escoja Sección,1 - Caja";
                               ' index 1 then stores section 1.
                               u.departamento.SelectedIndex = 1
                               visto.Add(String.Join(",", u.seccion.Items.Cast(Of String)))
                               u.seccion.SelectedIndex = 1
                               u.guar.PerformClick()
                               ' A search for "Lu" leaves only Luis Perez; the empty search that
                               ' follows brings both rows back before the export.
                               u.que.Text = "Lu"
                               u.Button4.PerformClick()
                               visto.Add(u.DataGrid1.RowCount & " " & CStr(u.DataGrid1.Rows(0).Cells("name").Value))
                               u.que.Text = ""
                               u.Button4.PerformClick()
                               ' Button5 writes the .csv report, taken after the save, so Ana's
                               ' row carries the new phone 611000111 while Luis keeps 600333444.
                               u.Button5.PerformClick()
                               ' Only a cell of Luis's row is selected, so the terminal file
                               ' Button9 writes holds his record and not Ana's.
                               u.DataGrid1.ClearSelection()
                               u.DataGrid1.Rows(1).Cells(1).Selected = True
                               u.Button9.PerformClick()
                               Pulsar(u.DataGrid1, 1)
                               u.modi.PerformClick()
                               ' Yes answers the "¿Desea eliminar…?" question that Button2 asks,
                               ' so the user is deleted; OK is restored for later message boxes.
                               Respuesta = DialogResult.Yes
                               u.Button2.PerformClick()
                               Respuesta = DialogResult.OK
                               visto.Add(CStr(u.DataGrid1.RowCount))
                               u.Button1.PerformClick()
                           End Sub
                 F.Form1.ListadoDeUsuariosToolStripMenuItem1.PerformClick()
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal({"2", "1 Ana Garcia 600111222 | 2 - Almacen | 3 - Expedicion | 1", "0xd4c3b2a1", "0x56341200", "0x56341200", "Escoja Sección,1 - Caja", "1 Luis Perez", "1"}, visto)
        Assert.Equal("611000111 1 1 12345678Z", Valor("SELECT CONCAT_WS(' ', phone, departamento, seccion, dni) FROM usuarios WHERE id = 1"))
        Assert.Equal(0L, Convert.ToInt64(Valor("SELECT COUNT(*) FROM usuarios WHERE id = 2")))
        Assert.Contains("¿Desea eliminar al usuario Luis Perez con ID 2 ?", Mensajes)
        Dim csv As String() = File.ReadAllLines(Informes().Single())
        Assert.StartsWith("id;name;email;phone;", csv(0))
        Assert.StartsWith("1;Ana Garcia;;611000111;", csv(1))
        Assert.StartsWith("2;Luis Perez;;600333444;", csv(2))
        Dim txt As String = File.ReadAllText("c:\cyravik\USERALL.txt")
        Assert.StartsWith("Return(result=""success"" id=""2"" name=""Luis Perez"" authority=""0X0"" card_num="""" calid=""0"" opendoor_type=""card"" check_type=""card""", txt)
        Assert.DoesNotContain("Ana Garcia", txt)
    End Sub

    <Fact>
    Public Sub Nuevo_fills_alta_usuarios_refuses_missing_fields_converts_the_card_and_saves_the_user()
        Dim visto As New List(Of String)
        EnUI(Sub()
                 Inicio()
                 Organizacion()
                 Valor("TRUNCATE TABLE usuarios")
                 ' With user 1 present, the new-user form offers code 2, and after the save the
                 ' next code it shows is 3.
                 Valor("INSERT INTO usuarios (id, name, departamento, seccion, horario, DF) VALUES (1, 'Ana Garcia', '2', '3', '1', 'f')")
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is listusu Then
                                   ' Button8 opens alta_usuarios, and the handler is re-entered
                                   ' with it; the row count is read only after that form is
                                   ' closed, so it already includes the saved user.
                                   F.listusu.Button8.PerformClick()
                                   visto.Add(CStr(F.listusu.DataGrid1.RowCount))
                                   F.listusu.Button1.PerformClick()
                               ElseIf TypeOf v Is alta_usuarios Then
                                   Dim a As alta_usuarios = CType(v, alta_usuarios)
                                   ' Before a department is chosen the section list holds only its
                                   ' prompt, and the schedule list has one entry more than the
                                   ' horarios table.
                                   visto.Add(a.cod.Text & " " & a.departamento.Items.Count & " " & CStr(a.seccion.Items(0)) & " " & (a.horario.Items.Count - Convert.ToInt32(Valor("SELECT COUNT(*) FROM horarios"))))
                                   ' Each of these four saves lacks one field: name, department,
                                   ' schedule, end date, in the order of the expected messages; no
                                   ' section is ever required.
                                   a.guar.PerformClick()
                                   a.nombre.Text = "Eva Ruiz"
                                   a.guar.PerformClick()
                                   a.departamento.SelectedIndex = 2
                                   ' Index 2 is Almacen, so only Recepcion and Expedicion follow
                                   ' the prompt.
                                   visto.Add(String.Join(",", a.seccion.Items.Cast(Of String)))
                                   a.guar.PerformClick()
                                   a.horario.SelectedIndex = 1
                                   a.fecha_hasta.Text = ""
                                   a.guar.PerformClick()
                                   a.fecha_hasta.Text = "2099-12-31"
                                   a.seccion.SelectedIndex = 2
                                   visto.AddRange(Tarjetas(a.Ntarjeta, a.Button10))
                                   ' With both settings off after Tarjetas, A1B2C3D4 is only
                                   ' prefixed and lowercased to 0xa1b2c3d4, with no reversal.
                                   a.Ntarjeta.Text = "A1B2C3D4"
                                   a.Button10.PerformClick()
                                   visto.Add(a.Ntarjeta.Text)
                                   a.guar.PerformClick()
                                   visto.Add(a.cod.Text)
                                   a.Button1.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeUsuariosToolStripMenuItem1.PerformClick()
             End Sub)
        Assert.Equal({"2 3 Escoja Departamento Primero 1", "Escoja Sección,2 - Recepcion,3 - Expedicion", "0xd4c3b2a1", "0x56341200", "0x56341200", "0xa1b2c3d4", "3", "2"}, visto)
        Assert.Equal({"Introduzca Nombre", "Seleccione Departamento", "Seleccione Horario", "Introduzca fecha de baja simbolica, por ejemplo 31-12-2099", "Datos Guardados"}, Mensajes)
        Assert.Equal("Eva Ruiz 2 3 1 0xa1b2c3d4 2099-12-31", Valor("SELECT CONCAT_WS(' ', name, departamento, seccion, horario, card_num, fechabaja) FROM usuarios WHERE id = 2"))
    End Sub

    <Fact>
    Public Sub A_new_user_of_a_department_without_sections_is_saved()
        EnUI(Sub()
                 Inicio()
                 Organizacion()
                 Valor("TRUNCATE TABLE usuarios")
                 ' Ventas keeps no sections, so the user below is saved with department 1 and no
                 ' section chosen.
                 Valor("DELETE FROM secciones WHERE ndepartamento = '1'")
                 Manejar = Sub(v)
                               Puerta(v)
                               If TypeOf v Is listusu Then
                                   F.listusu.Button8.PerformClick()
                                   F.listusu.Button1.PerformClick()
                               ElseIf TypeOf v Is alta_usuarios Then
                                   Dim a As alta_usuarios = CType(v, alta_usuarios)
                                   a.nombre.Text = "Eva Ruiz"
                                   a.departamento.SelectedIndex = 1
                                   a.horario.SelectedIndex = 1
                                   a.guar.PerformClick()
                                   a.Button1.PerformClick()
                               End If
                           End Sub
                 F.Form1.ListadoDeUsuariosToolStripMenuItem1.PerformClick()
             End Sub)
        Assert.Equal({"Datos Guardados"}, Mensajes)
        Assert.Equal("Eva Ruiz 1", Valor("SELECT CONCAT_WS(' ', name, departamento) FROM usuarios WHERE id = 1"))
    End Sub

    <Fact>
    Public Sub Importar_desde_archivo_replaces_the_users_with_those_of_a_file_in_the_terminal_export_format()
        ' A record spans lines: the Return(…) header, 17 lines of empty face_data, then a last
        ' face_data that closes the parenthesis.
        Dim registro As Func(Of Integer, String, String, String) =
            Function(id, nombre, tarjeta) "Return(result=""success"" id=""" & id & """ name=""" & nombre & """ authority=""0X0"" card_num=""" & tarjeta & """ calid=""0"" opendoor_type=""card"" check_type=""face""" & vbNewLine &
                                          String.Concat(Enumerable.Repeat(" face_data = """"" & vbNewLine, 17)) & " face_data="""")" & vbNewLine
        EnUI(Sub()
                 Inicio()
                 Valor("TRUNCATE TABLE usuarios")
                 ' User 9 is not in the file; its absence after the import shows the table is
                 ' replaced, not merged.
                 Valor("INSERT INTO usuarios (id, name, DF) VALUES (9, 'Antiguo', 'f')")
                 ImportarUsuarios(registro(3, "Marta Gil", "0x0a0b0c0d") & registro(4, "Pablo Sanz", ""))
                 Assert.True(F.Form1.Enabled)
             End Sub)
        Assert.Equal({"Fin de la Importación"}, Mensajes)
        ' The empty card of user 4 stays an empty string, not NULL, which is why CONCAT_WS leaves
        ' two spaces there.
        Assert.Equal("3 Marta Gil 0X0 0x0a0b0c0d card face f|4 Pablo Sanz 0X0  card face f", Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', id, name, authority, card_num, opendoor_type, check_type, DF) ORDER BY id SEPARATOR '|') FROM usuarios"))
    End Sub

    <Fact>
    Public Sub Importar_desde_archivo_keeps_the_users_when_cancelled_reads_each_line_once_with_its_own_templates_and_reports_a_failed_insert()
        Dim linea As Func(Of String, String, String, String) =
            Function(id, nombre, caras) id & "name=""" & nombre & """ authority=""0X0"" card_num="""" calid=""0"" opendoor_type=""card"" check_type=""face""" & caras & ")"
        Dim importar As Action(Of String()) = Sub(lineas) ImportarUsuarios(String.Join(Environment.NewLine, lineas) & Environment.NewLine)
        EnUI(Sub()
                 Inicio()
                 Valor("TRUNCATE TABLE usuarios")
                 Valor("INSERT INTO usuarios (id, name, DF) VALUES (9, 'Antiguo', 'f')")
                 ' Cancelling the file dialog must leave the table and the message list untouched.
                 Manejar = Sub(v) v.DialogResult = DialogResult.Cancel
                 F.Form1.ImportarDesdeArchivoToolStripMenuItem.PerformClick()
                 Assert.Equal("Antiguo", Valor("SELECT GROUP_CONCAT(name) FROM usuarios"))
                 ' Rosa's line lacks the Return(result= header but has an id and is imported; the
                 ' second line has no id and adds no user.
                 importar({linea(" id=""7"" ", "Rosa Vidal", ""), "Return(result=""success"" name=""Sin Numero"")",
                           linea("Return(result=""success"" id=""5"" ", "Ana Roca", " face_data=""A1"" face_data=""A2"""),
                           linea("Return(result=""success"" id=""6"" ", "Luis Mena", " face_data=""B1""")})
                 ' LEFT keeps three characters, so a leading quote shows as part of each stored
                 ' template; NULLIF drops empty ones, proving Luis did not inherit Ana's second
                 ' template.
                 Assert.Equal("5 Ana Roca ""A1 ""A2|6 Luis Mena ""B1|7 Rosa Vidal", Valor("SELECT GROUP_CONCAT(CONCAT_WS(' ', id, name, NULLIF(LEFT(face_data_1, 3), ''), NULLIF(LEFT(face_data_2, 3), '')) ORDER BY id SEPARATOR '|') FROM usuarios"))
                 ' Both lines carry id 5, so the second insert fails; this run reports only the
                 ' database error and no completion message, hence two messages in all.
                 importar({linea("Return(result=""success"" id=""5"" ", "Ana Roca", ""), linea("Return(result=""success"" id=""5"" ", "Eva Ruiz", "")})
             End Sub)
        Assert.Equal(2, Mensajes.Count)
        Assert.Equal("Fin de la Importación", Mensajes(0))
        Assert.StartsWith("Duplicate entry '5'", Mensajes(1))
    End Sub

End Class
