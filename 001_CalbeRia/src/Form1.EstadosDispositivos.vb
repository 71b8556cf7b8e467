' Part of the main form that tracks eight devices and loads users from a text file into the MySQL
' table usuarios. reconexionterminales tests each device whose usando flag marks it as in use. It
' paints that device's indicator panel green or red from reconexion.test on the address in its ip
' box, and writes localized lines to the list box on dat. The desconex flags it keeps between
' calls decide when a reconnection line is written. The import menu handler empties usuarios,
' reads the chosen file line by line, cuts fields out of each line by key name, and inserts one
' row per accepted line through DBCon, opening and closing that connection around each statement.
Imports System.Math
Imports System.Drawing
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '-------------------- ESTADOS DE LOS DISPOSITIVOS

    Public Sub reconexionterminales()
        ' The same block repeats for terminals 1 to 8, each with its own controls and flags, and
        ' each block runs whatever the others found. desconex_tN is true when the terminal failed
        ' or was not in use at the previous call, so the reactivation line is written only on the
        ' first passing test after that.
        Dim estado_t1 As Boolean
        estado_t1 = usando_t1

        ' A terminal not in use is not tested at all, and its indicator keeps whatever color it
        ' already had.
        If estado_t1 = True Then
            Dim y As Boolean
            y = reconexion.test(ip1.Text)
            If y = True Then
                e_p1.BackColor = Color.Green
                ' y is reused to hold the previous disconnected flag, because the test result is
                ' not needed once the panel is green.
                y = desconex_t1
                If y Then
                    ' idioma "2" selects English; "1" and any other value, empty included, fall
                    ' back to Spanish.
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc1.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc1.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc1.Text)
                    End Select
                End If
                ' Cleared after the check, so later passing tests add no further reactivation
                ' lines.
                desconex_t1 = False
            Else
                ' This line has no guard flag, so it is written on every failing call, not just
                ' when the connection drops; a device that stays down adds one line per call.
                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc1.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc1.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc1.Text)
                End Select

                e_p1.BackColor = Color.Red
                desconex_t1 = True

            End If
        Else
            ' Marking an unused terminal as disconnected means that, once it is back in use and
            ' answers, the reactivation line appears.
            desconex_t1 = True
        End If

        ' Terminals 2 to 8 follow the terminal 1 pattern, but read the previous flag into their
        ' own estado variable instead of y; the effect is the same.
        Dim estado_t2 As Boolean
        estado_t2 = usando_t2

        If estado_t2 = True Then
            Dim y As Boolean
            y = reconexion.test(ip2.Text)
            If y = True Then
                e_p2.BackColor = Color.Green
                estado_t2 = desconex_t2
                If estado_t2 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc2.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc2.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc2.Text)
                    End Select
                End If
                desconex_t2 = False
            Else
                e_p2.BackColor = Color.Red


                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc2.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc2.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc2.Text)
                End Select

                desconex_t2 = True
            End If
        Else
            desconex_t2 = True
        End If

        Dim estado_t3 As Boolean
        estado_t3 = usando_t3

        If estado_t3 = True Then
            Dim y As Boolean
            y = reconexion.test(ip3.Text)
            If y = True Then
                e_p3.BackColor = Color.Green
                estado_t3 = desconex_t3
                If estado_t3 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc3.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc3.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc3.Text)
                    End Select
                End If
                desconex_t3 = False
            Else
                e_p3.BackColor = Color.Red

                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc3.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc3.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc3.Text)
                End Select

                desconex_t3 = True
            End If
        Else
            desconex_t3 = True
        End If

        Dim estado_t4 As Boolean
        estado_t4 = usando_t4

        If estado_t4 = True Then
            Dim y As Boolean
            y = reconexion.test(ip4.Text)
            If y = True Then
                e_p4.BackColor = Color.Green
                estado_t4 = desconex_t4
                If estado_t4 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc4.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc4.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc4.Text)
                    End Select
                End If
                desconex_t4 = False
            Else
                e_p4.BackColor = Color.Red

                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc4.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc4.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc4.Text)
                End Select

                desconex_t4 = True
            End If
        Else
            desconex_t4 = True
        End If

        Dim estado_t5 As Boolean
        estado_t5 = usando_t5

        If estado_t5 = True Then
            Dim y As Boolean
            y = reconexion.test(ip5.Text)
            If y = True Then
                e_p5.BackColor = Color.Green
                estado_t5 = desconex_t5
                If estado_t5 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc5.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc5.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc5.Text)
                    End Select
                End If
                desconex_t5 = False
            Else
                ' Terminals 5 to 8 log the lost connection before turning the panel red, and the
                ' result is the same as in the earlier blocks.
                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc5.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc5.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc5.Text)
                End Select

                e_p5.BackColor = Color.Red
                desconex_t5 = True
            End If
        Else
            desconex_t5 = True
        End If

        Dim estado_t6 As Boolean
        estado_t6 = usando_t6

        If estado_t6 = True Then
            Dim y As Boolean
            y = reconexion.test(ip6.Text)
            If y = True Then

                e_p6.BackColor = Color.Green
                estado_t6 = desconex_t6
                If estado_t6 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc6.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc6.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc6.Text)
                    End Select
                End If
                desconex_t6 = False
            Else
                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc6.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc6.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc6.Text)
                End Select

                e_p6.BackColor = Color.Red
                desconex_t6 = True
            End If
        Else
            desconex_t6 = True
        End If

        Dim estado_t7 As Boolean
        estado_t7 = usando_t7

        If estado_t7 = True Then
            Dim y As Boolean
            y = reconexion.test(ip7.Text)
            If y = True Then
                e_p7.BackColor = Color.Green
                estado_t7 = desconex_t7
                If estado_t7 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc7.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc7.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc7.Text)
                    End Select
                End If
                desconex_t7 = False
            Else
                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc7.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc7.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc7.Text)
                End Select

                e_p7.BackColor = Color.Red
                desconex_t7 = True
            End If
        Else
            desconex_t7 = True
        End If

        Dim estado_t8 As Boolean
        estado_t8 = usando_t8

        If estado_t8 = True Then
            Dim y As Boolean
            y = reconexion.test(ip8.Text)
            If y = True Then
                e_p8.BackColor = Color.Green
                estado_t8 = desconex_t8
                If estado_t8 Then
                    Select Case My.Settings.idioma
                        Case "1"
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc8.Text)
                        Case "2"
                            dat.ListBox1.Items.Add("Reactivating Device" & desc8.Text)
                        Case Else
                            dat.ListBox1.Items.Add("Reactivando Dispositivo " & desc8.Text)
                    End Select
                End If
                desconex_t8 = False
            Else
                Select Case My.Settings.idioma
                    Case "1"
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc8.Text)
                    Case "2"
                        dat.ListBox1.Items.Add("Lost Connection to Device" & desc8.Text)
                    Case Else
                        dat.ListBox1.Items.Add("Perdida de conexión con el Dispositivo " & desc8.Text)
                End Select

                e_p8.BackColor = Color.Red
                desconex_t8 = True

            End If
        Else
            desconex_t8 = True
        End If
    End Sub


    Private Sub ipp3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ipp3.TextChanged
        'no usar
    End Sub

    Private Sub P_Act_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles P_Act.Paint

    End Sub

    Private Sub FichajesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles FichajesToolStripMenuItem1.Click
    End Sub

    ''' <summary>
    ''' Replaces the contents of usuarios with rows taken from a text file the user picks. For each
    ''' line it cuts out id, name, authority, card_num, opendoor_type and check_type by key name,
    ''' collects up to 18 face_data values, and inserts one row with DF set to 'f'. A line without
    ''' "id" or without "name" is skipped.
    ''' </summary>
    Private Sub ImportarDesdeArchivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarDesdeArchivoToolStripMenuItem.Click
        ' These locals are declared once for the whole sub, so a value read on one line stays when
        ' the next line is handled unless it is assigned again.
        Dim usuario, NOMBRE, AUTORIDAD, NUMCHIP, SITUACION As String
        Dim EXENTO, OTROS, RFID, OPENDOOR, PRIVILEGIO, CHEQUEO, SYNC As String
        Dim BORRADO, ULTHORA, DOCID, FECHANAC, DOMICILIO, NSS, TELEF, MAIL As String
        Dim FECHACAD, ACCESOS, ULTBASE, PRIMBASE, WEBSERVICE, ID_PDA, IMEI, ID_ANTERIOR As String
        Dim VERERROR, ID_ULTPDA, NACIONALIDAD, TORNOS, ID_RIESGO As String
        ' The table is emptied only after a file was chosen; cancelling the dialog leaves usuarios
        ' as it was. Clearing FileName makes a cancelled dialog leave it empty.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then Exit Sub
        ' The table is emptied before the file is read, so afterwards it holds only rows from this
        ' file; rows inserted before a runtime error remain.
        Dim fic As String = "Truncate Table usuarios"
        'BORRAR CONTENIDO DE TABLA TEMPORAL
        If DBCon IsNot Nothing Then DBCon.Close()   'borrar contenido tabla para luego llenar
        ' The connection is opened and closed around each statement, here and for every insert
        ' below, rather than held open for the whole import.
        DBCon.Open()
        Dim cmd As New MySqlCommand
        cmd.CommandText = fic
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        DBCon.Close()
        Dim r As Integer
        r = 1
        ' ci is cleared for each line, so slots not reached on a line stay empty. ci(0) is unused;
        ' slots 1 to 18 feed face_data_1 to face_data_18.
        Dim ci(18) As String
        ' Shows the stored setting in UFT; nothing in this sub reads it back.
        UFT.Text = My.Settings.ULT_FICHAJA_TRAIDO_t1
        Dim i As Integer
        Dim d As Short

        Dim fic_lin_t1() As String

        i = 0
        If OpenFileDialog1.FileName <> "" Then
            Dim lineas As String() = IO.File.ReadAllLines(OpenFileDialog1.FileName)
            ' ReDim with upper bound lineas.Length gives one more slot than there are lines, so
            ' the reading loop has room for every line; lineas is used only for this count.
            ReDim fic_lin_t1(lineas.Length)

            ' From here to the end of the sub, a runtime error stops the import at fallo, which
            ' shows the error instead of the final message.
            On Error GoTo fallo
            Dim Fic_t1 As FileStream
            Dim sr As StreamReader
            ' The file is opened again and read one line at a time; i ends as the number of lines
            ' read and bounds the main loop.
            Fic_t1 = System.IO.File.Open(OpenFileDialog1.FileName, FileMode.OpenOrCreate, FileAccess.Read)
            sr = New StreamReader(Fic_t1)
            ' Peek returns -1 at end of file, which stops the loop.
            Do While sr.Peek() <> -1
                fic_lin_t1(i) = sr.ReadLine()
                i = i + 1
            Loop
            sr.Close()
        Else
        End If

        Dim q As Integer
        ' The loop runs once for each of the i lines read.
        For q = 0 To i - 1
            ' Lets the form handle pending events between lines so the window keeps responding
            ' during a long import.
            Application.DoEvents()
            Dim s As String
            s = fic_lin_t1(q).ToString
            If d = 0 Then
                ' Binary comparison makes the key search case-sensitive, and the first match on
                ' the line is used. Each offset added is the key's length plus 2: 4 for id, 6 for
                ' name, 11 for authority, and so on. The value runs from there up to, but not
                ' including, the next double quote. For example, if "id" starts at character 2, r
                ' is 6, and a quote at 10 gives l1 = 4, so characters 6 to 9 are taken.
                r = InStr(s, "id", Microsoft.VisualBasic.CompareMethod.Binary) + 4
                ' InStr returns 0 when "id" is absent, which gives 4, and that line is skipped
                ' along with its insert.
                If r = 4 Then Continue For
                Dim largo As Integer
                largo = Len(s)
                Dim temp_dat As String
                Dim cont, t2, l1, tx As Integer
                ' If no quote follows r, the loop ends without assigning, and usuario keeps the
                ' value from an earlier line.
                For cont = r To largo
                    temp_dat = Mid(s, cont, 1)
                    If temp_dat = """" Then
                        l1 = cont - r
                        usuario = Mid(s, r, l1)
                        Exit For
                    End If
                Next cont
                r = InStr(s, "name", Microsoft.VisualBasic.CompareMethod.Binary) + 6
                ' name gets the same check as id, so a line with an id but no "name" is dropped
                ' too.
                If r = 6 Then Continue For
                t2 = Len(s)
                Dim t As Integer
                For t = r To t2
                    temp_dat = Mid(s, t, 1)
                    If temp_dat = """" Then
                        l1 = t - r
                        NOMBRE = Mid(s, r, l1)
                        Exit For
                    End If
                Next t

                ' From here on, a missing key is not checked: InStr gives 0, r becomes the offset
                ' alone (11 for authority), and the value is cut starting at that fixed character
                ' of the line.
                r = InStr(s, "authority", Microsoft.VisualBasic.CompareMethod.Binary) + 11
                t2 = Len(s)
                For t = r To t2
                    temp_dat = Mid(s, t, 1)
                    If temp_dat = """" Then
                        l1 = t - r
                        AUTORIDAD = Mid(s, r, l1)
                        Exit For
                    End If
                Next t

                r = InStr(s, "card_num", Microsoft.VisualBasic.CompareMethod.Binary) + 10
                t2 = Len(s)
                For t = r To t2
                    temp_dat = Mid(s, t, 1)
                    If temp_dat = """" Then
                        l1 = t - r
                        NUMCHIP = Mid(s, r, l1)
                        Exit For
                    End If
                Next t
                r = InStr(s, "opendoor_type", Microsoft.VisualBasic.CompareMethod.Binary) + 15
                t2 = Len(s)
                For t = r To t2
                    temp_dat = Mid(s, t, 1)
                    If temp_dat = """" Then
                        l1 = t - r
                        OPENDOOR = Mid(s, r, l1)
                        Exit For
                    End If
                Next t
                r = InStr(s, "check_type", Microsoft.VisualBasic.CompareMethod.Binary) + 12
                t2 = Len(s)
                For t = r To t2
                    temp_dat = Mid(s, t, 1)
                    If temp_dat = """" Then
                        l1 = t - r
                        CHEQUEO = Mid(s, r, l1)
                        Exit For
                    End If
                Next t

                Dim k As Integer
                Dim f As Integer
                Dim v As Integer
                Dim r1(18) As Integer
                Dim r2(18) As Integer
                Dim Str2 As String

                ' Str2 is a working copy that is shortened after each match, so each search finds
                ' the next face_data after the previous one.
                Str2 = s

                tx = 0
                ReDim ci(18)
                k = 1
                ' k runs from 1 to 18, so at most 18 face_data values are kept per line and any
                ' further matches are ignored. Example: if face_data starts at character 50 of
                ' Str2, Str2 becomes its characters 51 onward, and ci(k) takes 901 characters
                ' starting at what was character 60.
                While k <> 19
                    r = InStr(Str2, "face_data", Microsoft.VisualBasic.CompareMethod.Binary)
                    r1(k) = r
                    ' Dropping everything through the first letter of the match is enough to move
                    ' the next search past it. When r is 0 the string is left whole, and the loop
                    ' then exits.
                    Str2 = Mid(Str2, r1(k) + 1, Len(Str2) - r1(k))
                    f = InStr(Str2, "face_data", Microsoft.VisualBasic.CompareMethod.Binary)
                    r2(k) = f
                    ' Str2 begins one character into the key here, so position 10 is the second
                    ' character after "face_data"; up to 901 characters are copied from there. Every
                    ' match is kept, the last one on a line too; the loop ends when none is left.
                    If r = 0 Then Exit While Else ci(k) = Mid(Str2, 10, 901)
                    k = k + 1
                End While
            Else
                ADD_aVISO("Error:" & d)
            End If

            ' Each line that was not skipped gets its own insert; the connection is closed first
            ' if the field is set, then opened again.
            If DBCon IsNot Nothing Then DBCon.Close()   'INSERTA DATOS EN TABLA TEMPORAL
            DBCon.Open()
            ' Values are sent as parameters, so quotes or other characters cut from the file do
            ' not change the SQL text; DF is a fixed literal.
            Dim strsql As String = "INSERT INTO usuarios(id,name,authority,card_num,opendoor_type,check_type,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18,DF) values(@id,@name,@authority,@card_num,@opendoor_type,@check_type,@face_data_1,@face_data_2,@face_data_3,@face_data_4,@face_data_5,@face_data_6,@face_data_7,@face_data_8,@face_data_9,@face_data_10,@face_data_11,@face_data_12,@face_data_13,@face_data_14,@face_data_15,@face_data_16,@face_data_17,@face_data_18,'f');"
            Dim cmd1 As New MySqlCommand
            cmd1.CommandText = strsql
            cmd1.CommandType = CommandType.Text
            cmd1.Connection = DBCon
            ' If(x, "") sends an empty string for a field never assigned, which is Nothing until
            ' some line sets it.
            cmd1.Parameters.AddWithValue("@id", If(usuario, ""))
            cmd1.Parameters.AddWithValue("@name", If(NOMBRE, ""))
            cmd1.Parameters.AddWithValue("@authority", If(AUTORIDAD, ""))
            cmd1.Parameters.AddWithValue("@card_num", If(NUMCHIP, ""))
            cmd1.Parameters.AddWithValue("@opendoor_type", If(OPENDOOR, ""))
            cmd1.Parameters.AddWithValue("@check_type", If(CHEQUEO, ""))
            Dim n As Integer
            For n = 1 To 18
                ' Parameter names built from n match @face_data_1 to @face_data_18 in the
                ' statement, and slots left Nothing by the scan are sent as empty strings.
                cmd1.Parameters.AddWithValue("@face_data_" & n, If(ci(n), ""))
            Next n
            cmd1.ExecuteNonQuery()
            DBCon.Close()
            r = r + 1
        Next q
        ' This message appears only when every line was read and inserted.
        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Fin de la Importación")
            Case "2"
                MsgBox("Imported")
            Case Else
                MsgBox("Fin de la Importación")
        End Select
        ' Exit Sub keeps the normal path from running into the error handler below.
        Exit Sub
fallo:
        ' Shows the runtime error text; rows inserted before the error stay in usuarios.
        MsgBox(Err.Description)
    End Sub
End Class
