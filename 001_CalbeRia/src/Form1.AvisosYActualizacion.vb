' Shows timestamped notices on the form and appends them to a log file, polls the MySQL table of
' terminals on a timer and pulls data from each terminal, imports clock records from a text file
' chosen by the user, checks a remote versions table for updates, switches the interface language,
' and prepares data before opening the maintenance dialogs. My.Settings.idioma picks the message
' texts: "1" gives Spanish, "2" gives English, and any other value falls back to Spanish. The flag
' en_Ello stops a timer tick from starting while a previous poll is still running. DBCon3 and
' dbCon_ext are closed and then opened again at the start of each use, so every run begins with a
' fresh open.
Imports System.IO
Imports System.Math
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Imports DCPdll"

#End Region
    ' bases de datos

#Region "LOGS y AVISOS"
    ''' <summary>
    ''' Appends one line to the log file at a fixed path, opening the writer in append mode so
    ''' earlier entries are kept and the file is created if it is absent.
    ''' </summary>
    Sub anotar_log(ByVal texto As String)
        Dim ruta As String = "c:\infobso\configuracion\log.dp"

        Dim sw As New StreamWriter(ruta, True)
        sw.WriteLine(texto)
        sw.Close()


    End Sub
    ''' <summary>
    ''' Puts the newest notice on top of the AVISOS box and writes the same timestamped text to the
    ''' log; Refresh repaints the form so the notice shows even during long loops.
    ''' </summary>
    Sub ADD_aVISO(ByVal aviso As String)
        AVISOS.Visible = True
        Try
            AVISOS.Text = Now() & " : " & aviso & vbNewLine & AVISOS.Text
            anotar_log(Now() & " : " & aviso)
            Refresh()
        Catch ex As Exception
            ' If anything in the Try fails, the log write included, the box is reset to hold only
            ' this notice and earlier notices are dropped.
            AVISOS.Text = Now() & " : " & aviso

        End Try
    End Sub
#End Region
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' en_Ello is True while a poll is running, so a tick that fires during that time does
        ' nothing; every exit path below sets it back to False.
        If en_Ello = True Then
        Else
            en_Ello = True
            Dim myCommand_terms3 As New MySqlCommand
            Dim myRdr3 As IDataReader

            ' Closing before opening means a connection left open by an earlier failure does not
            ' make Open throw.
            If DBCon3 Is Nothing = False Then
                DBCon3.Close()
            End If

            Try
                DBCon3.Open()
                myCommand_terms3.Connection = DBCon3
                myCommand_terms3.CommandText = "SELECT * FROM confiterminales;"

                myCommand_terms3.CommandType = CommandType.Text
                myRdr3 = myCommand_terms3.ExecuteReader
            Catch ex As Exception
                ' When the open or the query fails, a notice is posted and the tick ends early,
                ' with the connection closed and the guard flag cleared.
                ADD_aVISO("Error - " & ex.ToString)
                DBCon3.Close()
                en_Ello = False
                Exit Sub
            End Try

            ' Each row of confiterminales is one terminal, read through its id, ip, pass and port
            ' columns.
            Do While myRdr3.Read
                ip1.Text = myRdr3("ip")

                ' A progress line is added and the progress window is shown only for rows with an
                ' IP; the data fetch below is still attempted for every row.
                If ip1.Text = "" Then
                Else
                    Select Case My.Settings.idioma

                        Case "1"
                            dat.ListBox1.Items.Add("Importando datos del terminal " & myRdr3("id") & " -> " & myRdr3("descripcion") & " - " & myRdr3("ip"))
                        Case "2"
                            dat.ListBox1.Items.Add("Importing data from terminal " & myRdr3("id") & " -> " & myRdr3("descripcion") & " - " & myRdr3("ip"))
                        Case Else
                            dat.ListBox1.Items.Add("Importando datos del terminal " & myRdr3("id") & " -> " & myRdr3("descripcion") & " - " & myRdr3("ip"))
                    End Select
                    dat.Show()
                    Timer9.Enabled = True
                End If
                ' Errors from one terminal are swallowed, so a terminal that cannot be reached
                ' does not stop the loop from moving on to the rest.
                Try
                    traer_Datos_de_terminal(myRdr3("id"), myRdr3("ip"), myRdr3("pass"), myRdr3("port"))
                Catch
                End Try
            Loop
            myRdr3.Close()
            myRdr3 = Nothing
            DBCon3.Close()
            en_Ello = False
        End If
    End Sub

    ''' <summary>
    ''' Empties the ID_IAE setting, saves it, and writes the empty value to ia.dp through
    ''' insertar_Configuracion.
    ''' </summary>
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        My.Settings.ID_IAE = ""
        My.Settings.Save()
        insertar_Configuracion("ia.dp", My.Settings.ID_IAE, True)
    End Sub
#Region "COMBIO IDIOMA"

#End Region
    Private Sub ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.Click
        importar_nuevos_usuarios_term1()
    End Sub

    Private Sub ImportarFichajesDesdeArchivoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportarFichajesDesdeArchivoToolStripMenuItem.Click
        ' t_terminal is fixed at "1"; the Select Case further down compares it with the numbers 1
        ' to 4, so the string "1" matches Case 1 and only the terminal 1 setting and uft1.dp are
        ' written.
        Dim t_terminal As String = "1"
        UFT.Text = My.Settings.ULT_FICHAJA_TRAIDO_t1
        OpenFileDialog1.FileName = ""
        Dim en_que_estoy As Integer = 0
        OpenFileDialog1.ShowDialog()
        Dim str_orgs() As String

        If OpenFileDialog1.FileName <> "" Then


            Dim str_read_From_file() As String = IO.File.ReadAllLines(OpenFileDialog1.FileName)
            ' ReadAllLines is used only to size the array; ReDim with the line count as its upper
            ' bound gives one slot more than the number of lines.
            ReDim str_orgs(str_read_From_file.Length)
            Dim FS As System.IO.FileStream
            ' Under On Error Resume Next, a failure while reading leaves en_que_estoy at the
            ' number of lines read so far, and only those lines are processed.
            On Error Resume Next
            FS = System.IO.File.Open(OpenFileDialog1.FileName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
            Dim SR As System.IO.StreamReader = New IO.StreamReader(FS)

            ' Now we line trough all the lines.

            Do While SR.Peek <> -1
                str_orgs(en_que_estoy) = SR.ReadLine
                en_que_estoy += 1

            Loop

            ' Cerramos todo.
            SR.Close()
            On Error GoTo 0

        Else
            Exit Sub
        End If
        ' DoEvents lets the form repaint and react between lines of a large file.
        For i As Integer = 0 To en_que_estoy - 1
            Application.DoEvents()
            Dim la_linea_a_estudiar As String
            la_linea_a_estudiar = str_orgs(i).ToString
            If la_linea_a_estudiar <> "" Then
                Dim enque As String = la_linea_a_estudiar ' txttexto.Text
                ' Arrays are sized at one slot per 4 characters of the line, the length of the
                ' "time" key that starts each record, so every record of the line has a slot
                ' (x starts at 1).
                Dim result2(Len(enque) / 4) As String
                Dim carac2 As Integer = 0

                Dim x As Integer = 1
                Dim char_esta As Integer
                Dim char_esto_dos As Integer
                Dim char_esto_tres As Integer
                Dim result(Len(enque) / 4) As Integer
                Dim result_2(Len(enque) / 4) As Integer


                ' Cuts the line into records, each starting at a "time" key; cutting stops once 20
                ' or fewer characters remain, so a shorter tail is not treated as a record.
                While Len(enque) > 20
                    char_esta = InStr(enque, "time")
                    result(x) = char_esta
                    ' InStr returns 0 when the key is missing, and Nothing compares equal to 0 for
                    ' an Integer, so the loop ends when no "time" is left.
                    If char_esta = Nothing Then Exit While
                    ' Searching from one character past the current "time" gives the distance to
                    ' the next one. For example, with "time" at 5 and the next at 35, InStr on the
                    ' text from 6 returns 30, so the record is characters 5 to 34 and the
                    ' remaining text restarts at 35.
                    char_esto_dos = InStr(Mid(enque, result(x) + 1, Len(enque) - result(x)), "time")
                    ' For the last record, the length runs to the end of the remaining text.
                    If char_esto_dos = Nothing Then
                        char_esto_dos = Len(enque) - result(x)
                    Else
                    End If


                    result_2(x) = char_esto_dos

                    If Mid(Mid(enque, result(x), result_2(x)), 1, 1) <> "t" Then
                        result2(x) = "t" & Mid(enque, result(x), result_2(x))

                    Else
                        result2(x) = Mid(enque, result(x), result_2(x))
                    End If


                    ' Drops everything up to the start of the next "time", so the next pass finds
                    ' it at or near position 1.
                    enque = Mid(enque, result(x) + char_esto_dos)
                    x = x + 1

                End While


                For t As Integer = 1 To x - 1
                    ' Each field's value is read from a fixed offset after the first match of its
                    ' key (6 for name and time, 4 for id) up to the next double quote.
                    Dim esto As Integer = InStr(result2(t), "name") + 6
                    Dim cuantas As Integer
                    Dim caracter As String
                    ' These locals have no initializer inside the loop, so in VB a field that is
                    ' not found keeps the value read from the previous record.
                    Dim nombre As String
                    Dim fecha As String
                    Dim hora As String

                    For i2 = esto To Len(result2(t))
                        caracter = Mid(result2(t), i2, 1)


                        If caracter = Chr(34) Then


                            cuantas = i2 - esto

                            nombre = Mid(result2(t), esto, cuantas)


                            Exit For

                        End If
                    Next

                    esto = InStr(result2(t), "time") + 6
                    Dim queessto As String
                    For i2 = esto To Len(result2(t))

                        queessto = Mid(result2(t), i2, 1)


                        If queessto = Chr(34) Then


                            Dim cuantas2 As Integer = i2 - esto


                            Dim espacio As Integer

                            ' The setting is overwritten for every record, so after the import it
                            ' holds the time value of the last record in the file.
                            Select Case t_terminal
                                Case 1
                                    My.Settings.ULT_FICHAJA_TRAIDO_t1 = Mid(result2(t), esto, cuantas2)
                                    insertar_Configuracion("uft1.dp", My.Settings.ULT_FICHAJA_TRAIDO_t1, True)
                                Case 2
                                    My.Settings.ULT_FICHAJA_TRAIDO_t2 = Mid(result2(t), esto, cuantas2)
                                    insertar_Configuracion("uft2.dp", My.Settings.ULT_FICHAJA_TRAIDO_t2, True)

                                Case 3
                                    My.Settings.ULT_FICHAJA_TRAIDO_t3 = Mid(result2(t), esto, cuantas2)
                                    insertar_Configuracion("uft3.dp", My.Settings.ULT_FICHAJA_TRAIDO_t3, True)
                                Case 4
                                    My.Settings.ULT_FICHAJA_TRAIDO_t4 = Mid(result2(t), esto, cuantas2)
                                    insertar_Configuracion("uft4.dp", My.Settings.ULT_FICHAJA_TRAIDO_t4, True)
                            End Select

                            ' espacio records the last space seen in this range; fecha is taken
                            ' from the value's start up to espacio, and hora from just after
                            ' espacio to the value's end.
                            For i3 As Integer = esto To cuantas2
                                If Mid(result2(t), i3, 1) = " " Then
                                    espacio = i3
                                End If
                            Next

                            Dim cual_es_la_ho As String
                            fecha = Mid(result2(t), esto, espacio - esto)

                            hora = Mid(result2(t), espacio + 1, (esto + cuantas2) - espacio - 1)

                            Exit For

                        End If
                    Next
                    Dim esto3 As Integer = InStr(result2(t), "id") + 4
                    Dim iddd As Integer
                    Dim codusuario As String

                    Dim queesto3 As String
                    For i2 = esto3 To Len(result2(t))
                        queesto3 = Mid(result2(t), i2, 1)


                        If queesto3 = Chr(34) Then
                            Dim cuantas2 As Integer = i2 - esto3

                            codusuario = Mid(result2(t), esto3, cuantas2)
                            Exit For
                        End If

                    Next

                    ' Each parsed record is echoed to Text1 and then stored through anotar_fichaje
                    ' with the user code, date, hour and name.
                    Text1.Text = Text1.Text & vbNewLine & nombre & " " & codusuario & " " & fecha & " " & hora

                    anotar_fichaje(codusuario, fecha, hora, nombre)
                Next


                ' Settings are saved after every line, so the last time value already read
                ' survives even if a later line fails.
                My.Settings.Save()

            End If
            My.Settings.Save()


        Next

        ' One closing message is shown after the whole file, in the chosen language.
        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Fin de la Importación")
            Case "2"
                MsgBox("Imported")
            Case Else
                MsgBox("Fin de la Importación")
        End Select

    End Sub
#Region "Actualizo CDP"


    ''' <summary>
    ''' The four update click handlers all repeat the version check before opening the Actualizacion
    ''' form, so the panel shows current remote data.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        revisar_Actualizacion()
        Actualizacion.Show()
    End Sub

    Private Sub Label48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label48.Click
        revisar_Actualizacion()
        Actualizacion.Show()
    End Sub

    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click
        revisar_Actualizacion()
        Actualizacion.Show()
    End Sub

    Private Sub P_Act_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P_Act.Click
        revisar_Actualizacion()
        Actualizacion.Show()
    End Sub
    ''' <summary>
    ''' Reads row '6' of versiones_software from the external connection and shows the update panel
    ''' only when the remote version is higher. Any failure to open, query or read a field exits
    ''' quietly and leaves the panel as it was.
    ''' </summary>
    Sub revisar_Actualizacion()


        If dbCon_ext Is Nothing = False Then
            dbCon_ext.Close()
        End If
        Try
            dbCon_ext.Open()
        Catch
            Exit Sub
        End Try
        Dim Versio_actual As String = ""
        Dim que_es As String = ""
        Dim softwareActualizado As String = ""

        Dim Command_vers As New MySqlCommand
        Dim myRdr_vers As IDataReader
        Command_vers.Connection = dbCon_ext

        ' The id is sent as a quoted literal, so the comparison is done by MySQL against column
        ' id.
        Command_vers.CommandText = "select * from versiones_software where id = '6';"
        Command_vers.CommandType = CommandType.Text
        Dim quefecha As Date

        Try
            myRdr_vers = Command_vers.ExecuteReader
        Catch
            dbCon_ext.Close()
            Exit Sub

        End Try

        ' If more than one row came back, each row would overwrite the values, so the last row
        ' read is the one compared.
        Do While myRdr_vers.Read


            Try
                softwareActualizado = myRdr_vers("software")
                Versio_actual = myRdr_vers("version")
                que_es = myRdr_vers("mejoras")
                quefecha = CDate(myRdr_vers("fecha"))
            Catch ex As Exception
                myRdr_vers.Close()
                dbCon_ext.Close()
                Exit Sub
            End Try

        Loop


        myRdr_vers.Close()

        ' Both versions are compared as integers, so a local "9" against a remote "10" shows the
        ' update panel, where a string comparison would not. With no row the remote version is
        ' empty, which Val reads as 0, so no update is shown.
        If CInt(versionDCP) < CInt(Val(Versio_actual)) Then
            P_Act.Visible = True
            Actualizacion.soft.Text = softwareActualizado
            Actualizacion.ver.Text = Versio_actual

            Actualizacion.mej.Text = que_es
            Actualizacion.fech.Text = quefecha
        Else
            P_Act.Visible = False
        End If
        ' IAD_Actua runs after every successful check, whether or not an update was found.
        IAD_Actua()
        myRdr_vers = Nothing
        dbCon_ext.Close()

    End Sub
#End Region

#Region "NUEVOS CONSTRUCTORES"
    ''' <summary>
    ''' Each menu handler first runs its loading routines, which fill lists and next ids, and then
    ''' opens its form modally.
    ''' </summary>
    Private Sub DepartamentoToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DepartamentoToolStripMenuItem.Click
        SHOWDATA2()
        showgrid2()
        ultid2()
        departamentos.ShowDialog()
    End Sub

    Private Sub SeccionesToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeccionesToolStripMenuItem1.Click
        llenardepartamentos()
        ultid3()
        secciones.ShowDialog()
    End Sub
    Private Sub NuevoHorarioToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoHorarioToolStripMenuItem1.Click
        ulthorario()
        Nhorario.ShowDialog()
    End Sub

    Private Sub ListadoDeHorariosToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListadoDeHorariosToolStripMenuItem1.Click
        ' m is set to 6 before msgseg opens; msgseg is expected to read it while it is shown.
        m = 6
        msgseg.ShowDialog()
    End Sub
#End Region

#Region "CAMBIO DE IDIOMA"


    Private Sub EspañolToolStripMenuItem_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EspañolToolStripMenuItem.CheckStateChanged
        ' postcarga must be True, so checks set while the form is still loading do not save the
        ' language or redraw the texts.
        If EspañolToolStripMenuItem.Checked = True And postcarga = True Then
            My.Settings.idioma = "1"
            insertar_Configuracion("idioma.dp", My.Settings.idioma, True)

            ' Unchecking the other item raises its CheckStateChanged, but that handler does
            ' nothing when its item ends up unchecked, so the two handlers do not loop.
            EnglishToolStripMenuItem.Checked = False
            revisar_idioma()
        Else
        End If
    End Sub

    ''' <summary>
    ''' A click only flips Checked; the saving is done in CheckStateChanged. Clicking the item that
    ''' is already checked leaves both items unchecked and the saved language unchanged.
    ''' </summary>
    Private Sub EspañolToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EspañolToolStripMenuItem.Click
        If EspañolToolStripMenuItem.Checked = True Then
            EspañolToolStripMenuItem.Checked = False
        Else
            EspañolToolStripMenuItem.Checked = True

        End If
    End Sub

    Private Sub EnglishToolStripMenuItem_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.CheckStateChanged
        If EnglishToolStripMenuItem.Checked = True And postcarga = True Then
            My.Settings.idioma = "2"
            insertar_Configuracion("idioma.dp", My.Settings.idioma, True)

            EspañolToolStripMenuItem.Checked = False
            revisar_idioma()

        Else

        End If
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        If EnglishToolStripMenuItem.Checked = True Then
            EnglishToolStripMenuItem.Checked = False
        Else
            EnglishToolStripMenuItem.Checked = True
        End If
    End Sub
#End Region

#Region "Proceso de reconexiones"
    ''' <summary>
    ''' Every tick of this timer hands over to reconexionterminales.
    ''' </summary>
    Private Sub Timer_reconexiones_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_reconexiones.Tick
        reconexionterminales()
    End Sub

#End Region

End Class
