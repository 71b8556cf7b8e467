' Fetches punch records from one networked terminal through HwDevComm_h.HwDev_Execute. The fetch
' starts one second after the last record time saved for that terminal in My.Settings. The reply
' text is cut into one segment per "time" key. Each segment is parsed for its name, time and id
' values, which are shown in Text1 and passed to anotar_fichaje. After each parsed record the
' saved time for that terminal is overwritten and persisted through insertar_Configuracion, so the
' next call resumes after it; when Borrar_dato_al_traer is "1" the terminal's records are then
' deleted.
Imports System.Management
Imports System.Web
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' id selects which of the eight saved last-punch settings (1 to 8) is read and written, and
    ''' Select Case compares it as a number, so "1" matches Case 1. Any other id leaves fecha_inicio
    ''' unset, so it adds nothing to the command. ip, pass and port only go into the DeviceInfo
    ''' string, and pass and port are used only when modo_pass_port is True.
    ''' </summary>
    Sub traer_Datos_de_terminal(ByVal id As String, ByVal ip As String, ByVal pass As String, ByVal port As String)


        Dim DeviceInfo_str As String, comando As String, buf As String


        Dim ubigeo As Integer, dia As Integer, com As String, fecha_inicio As String, mes As Integer
        Dim c_dia As String, c_mes_nro As String, lo As Integer, con_1 As String, bio As String

        Dim aBio1 As Double, dd As Integer, p As Integer
        Dim compa As String, hfc As String, ff As String, ini As Integer, end1 As Integer
        Dim k As Integer, ult_pos As Integer, pri_pos As Integer, abcd As String
        Dim org As String, abc As String, dev_name As String, tmco As String, bufs As String

        Dim fecha As String, longitud As Integer, codusuario As String, hora As String, horap() As String, uno As String, flag_real As String
        Dim name As String, a As Integer, i As Integer, o As Integer, rv As Short, db As Integer, dbname As String, empname As String, pl_sn As String
        ' Text1 is rebuilt from nothing on each call and receives one line per record parsed
        ' below.
        Text1.Text = ""

        '---------arreglo de capturar la hora de la terminal para traerla desde la siguiente hora en la terminal---------
        UFT.Text = My.Settings.ULT_FICHAJA_TRAIDO_t1

        ' Each case runs the same step on its own setting: it adds one second to the saved time,
        ' so the request starts just after the last record already fetched. Mid at Len - 1 takes
        ' the last two characters, the seconds.
        Select Case id
            Case 1
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t1) - 1, 2)) + 1
                ' The seconds have rolled over. The two characters at Len - 4, the minutes, are
                ' raised by one and the seconds become 00; a saved value ending 08:15:59 gives
                ' 08:16:00.
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t1) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t1, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t1) - 5) & ff & ":00"

                Else
                    ' hfc holds the number as text, so a single digit is padded. A value ending
                    ' 08:15:07 gives hfc 8, padded to 08, and the start time ends 08:15:08.
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t1, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t1) - 2) & hfc

                End If

            Case 2
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t2, Len(My.Settings.ULT_FICHAJA_TRAIDO_t2) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t2, Len(My.Settings.ULT_FICHAJA_TRAIDO_t2) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t2, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t2) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t2, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t2) - 2) & hfc

                End If

            Case 3
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t3, Len(My.Settings.ULT_FICHAJA_TRAIDO_t3) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t3, Len(My.Settings.ULT_FICHAJA_TRAIDO_t3) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t3, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t3) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t3, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t3) - 2) & hfc

                End If

            Case 4
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t4, Len(My.Settings.ULT_FICHAJA_TRAIDO_t4) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_t4, Len(My.Settings.ULT_FICHAJA_TRAIDO_t4) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t4, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t4) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_t4, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_t4) - 2) & hfc

                End If

            Case 5
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T5, Len(My.Settings.ULT_FICHAJA_TRAIDO_T5) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T5, Len(My.Settings.ULT_FICHAJA_TRAIDO_T5) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T5, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T5) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T5, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T5) - 2) & hfc

                End If

            Case 6
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T6, Len(My.Settings.ULT_FICHAJA_TRAIDO_T6) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T6, Len(My.Settings.ULT_FICHAJA_TRAIDO_T6) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T6, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T6) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T6, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T6) - 2) & hfc

                End If

            Case 7
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T7, Len(My.Settings.ULT_FICHAJA_TRAIDO_T7) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T7, Len(My.Settings.ULT_FICHAJA_TRAIDO_T7) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T7, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T7) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T7, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T7) - 2) & hfc

                End If

            Case 8
                hfc = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T8, Len(My.Settings.ULT_FICHAJA_TRAIDO_T8) - 1, 2)) + 1
                If hfc = 60 Then
                    ff = Int(Mid(My.Settings.ULT_FICHAJA_TRAIDO_T8, Len(My.Settings.ULT_FICHAJA_TRAIDO_T8) - 4, 2)) + 1
                    If Len(ff) = 1 Then
                        ff = "0" & ff
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T8, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T8) - 5) & ff & ":00"

                Else
                    If Len(hfc) = 1 Then
                        hfc = "0" & hfc
                    End If
                    fecha_inicio = Mid(My.Settings.ULT_FICHAJA_TRAIDO_T8, 1, Len(My.Settings.ULT_FICHAJA_TRAIDO_T8) - 2) & hfc

                End If

        End Select




        ' The commukey and port_number fields are sent only in modo_pass_port; otherwise the
        ' device entry carries just id, type and ip address.
        If My.Settings.modo_pass_port = True Then
            DeviceInfo_str = "DeviceInfo(dev_id = """ & id & """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = """ & ip & """ commukey = """ & pass & """ port_number = """ & port & """)"
        Else
            DeviceInfo_str = "DeviceInfo(dev_id = """ & id & """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = """ & ip & """)"
        End If

        ' The far-future end time makes the request return every punch from fecha_inicio onward.
        comando = "GetRecord(start_time= """ & fecha_inicio & """ end_time= """ & "2099-12-31 24:00:00""" & ")"
        ' bufs receives the reply text. Only rv = 0 leads to parsing and deletion; any other value
        ' goes straight to the final Save.
        rv = HwDevComm_h.HwDev_Execute(DeviceInfo_str, Len(DeviceInfo_str), comando, Len(comando), bufs, a, 0)

        If rv = 0 Then


            ' Drops the first 34 + Len(id) characters of the reply. The length is one short of the
            ' rest, so the last character goes too. With id "1" the text starts at position 36 and
            ' keeps Len(bufs) - 36 characters.
            bufs = Mid(bufs, 35 + Len(id), Len(bufs) - (35 + Len(id)))

            buf = bufs

            o = 0

            ' Sized at one slot per 4 characters, the length of the "time" key that starts each
            ' record, so every record of the buffer has a slot. Index 0 is never used because c
            ' starts at 1.
            Dim uhora(Len(buf) / 4) As Integer
            ' uhora holds each segment's start position in buf, vhora its length and timex its
            ' text, all indexed by c.
            Dim vhora(Len(buf) / 4) As Integer
            Dim timex(Len(buf) / 4) As String
            Dim ii As Integer, c As Integer, con As Integer, con_aux As Integer, con_aux2 As Integer, utc As Integer
            Dim tiempo As Integer, dia_nro As Integer, b As Integer, [ME] As Integer, me_nro As Integer, aBio As Double
            Dim bio1, cont, fecha_real As String, funcion, arreglo As Integer

            c = 1
            ' Each pass cuts one segment that starts at a "time" key and runs up to the next key,
            ' then moves buf on to that next key. A remainder of 20 characters or fewer is
            ' ignored. When the loop ends, c is one past the last filled slot.
            Do While Len(buf) > 20

                arreglo = InStr(buf, "time")

                ' Writing past the upper bound of the array throws. The exception is caught and
                ' ends the split, keeping the segments gathered so far.
                Try
                    uhora(c) = arreglo

                Catch ex As Exception
                    GoTo salir_largo
                End Try

                ' No further "time" key means there are no more records to split.
                If arreglo = 0 Then
                    GoTo salir_largo
                End If


                ' The search starts one character after the current key, so utc is the distance
                ' from this key to the next. With keys at 5 and 45, utc is 40 and the segment is
                ' the 40 characters from 5 to 44.
                utc = InStr(Mid(buf, uhora(c) + 1, Len(buf) - uhora(c)), "time")

                ' With no next key the length is Len(buf) - uhora(c), which stops one character
                ' before the end of buf.
                If utc = 0 Then
                    utc = Len(buf) - uhora(c)
                End If
                vhora(c) = utc

                If Mid(Mid(buf, uhora(c), vhora(c)), 1, 1) <> "t" Then
                    timex(c) = "t" & Mid(buf, uhora(c), vhora(c))
                Else
                    timex(c) = Mid(buf, uhora(c), vhora(c))
                End If

                ' uhora(c) + utc is the position of the next key in the old buf. In the
                ' last-segment case only one character is left, which fails the length test.
                buf = Mid(buf, uhora(c) + utc)
                c = c + 1

            Loop
salir_largo:

            ' Each value is read from a fixed offset past its key up to the next double quote. The
            ' offsets assume the form key="value".
            For o = 1 To c - 1

                ' The offset 6 skips name=" so ini points at the first character of the value.
                ini = InStr(timex(o), "name") + 6
                For i = ini To Len(timex(o))
                    con_1 = Mid(timex(o), i, 1)
                    If con_1 = """" Then
                        name = Mid(timex(o), ini, i - ini)
                        Exit For
                    End If
                Next

                ' The offset 6 skips `time="`. longitud becomes the length of the quoted value.
                ini = InStr(timex(o), "time") + 6
                For i = ini To Len(timex(o))
                    con_1 = Mid(timex(o), i, 1)
                    If con_1 = """" Then
                        longitud = i - ini

                        ' The saved time for this terminal is overwritten for every record parsed,
                        ' so after the loop it holds the time of the last segment. Each write is
                        ' also persisted through insertar_Configuracion under uftN.dp.
                        Select Case id
                            Case 1
                                My.Settings.ULT_FICHAJA_TRAIDO_t1 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft1.dp", My.Settings.ULT_FICHAJA_TRAIDO_t1, True)

                            Case 2
                                My.Settings.ULT_FICHAJA_TRAIDO_t2 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft2.dp", My.Settings.ULT_FICHAJA_TRAIDO_t2, True)


                            Case 3
                                My.Settings.ULT_FICHAJA_TRAIDO_t3 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft3.dp", My.Settings.ULT_FICHAJA_TRAIDO_t3, True)

                            Case 4
                                My.Settings.ULT_FICHAJA_TRAIDO_t4 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft4.dp", My.Settings.ULT_FICHAJA_TRAIDO_t4, True)


                            Case 5
                                My.Settings.ULT_FICHAJA_TRAIDO_T5 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft5.dp", My.Settings.ULT_FICHAJA_TRAIDO_T5, True)


                            Case 6
                                My.Settings.ULT_FICHAJA_TRAIDO_T6 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft6.dp", My.Settings.ULT_FICHAJA_TRAIDO_T6, True)


                            Case 7
                                My.Settings.ULT_FICHAJA_TRAIDO_T7 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft7.dp", My.Settings.ULT_FICHAJA_TRAIDO_T7, True)

                            Case 8
                                My.Settings.ULT_FICHAJA_TRAIDO_T8 = Mid(timex(o), ini, longitud)
                                insertar_Configuracion("uft8.dp", My.Settings.ULT_FICHAJA_TRAIDO_T8, True)

                        End Select

                        '-----ACA CONTROLO QUE NO SE PASE LO ESPACIO Y AJASE EL DATO
                        For k = ini To longitud
                            ' pri_pos ends at the last space found. The text before it becomes
                            ' fecha and the text after it becomes hora.
                            If Mid(timex(o), k, 1) = " " Then
                                pri_pos = k
                            End If
                        Next


                        ' Worked case: ini 7, longitud 19 and a space at 17. fecha is then the 10
                        ' characters from 7 to 16, and hora is the 8 characters from 18 to 25,
                        ' ending at ini + longitud - 1.
                        fecha = Mid(timex(o), ini, pri_pos - ini)
                        hora = Mid(timex(o), pri_pos + 1, ini + longitud - pri_pos - 1)
                        Exit For


                    End If

                Next

                ' The offset 4 skips id=" after the first occurrence of "id" in the segment.
                ini = InStr(timex(o), "id") + 4
                For i = ini To Len(timex(o))
                    con_1 = Mid(timex(o), i, 1)
                    If con_1 = """" Then
                        codusuario = Mid(timex(o), ini, i - ini)
                        Exit For
                    End If
                Next

                ' One screen line per punch: name, id, date, time.
                Text1.Text = Text1.Text & vbCrLf & name & " " & codusuario & " " & fecha & " " & hora

                ' A failure while recording is logged, the saved time goes back to one second before
                ' this punch and the log is not cleared, so the next run fetches it again.
                Try
                    anotar_fichaje(codusuario, fecha, hora, name)

                Catch ex As Exception
                    ADD_aVISO("Error - " & ex.ToString)
                    ' id is text here and is compared as a number.
                    If id <= 8 Then
                        ' The saved time is set one second before this punch, so the next run's
                        ' start time, saved time plus one second, equals it. A punch at 10:00:00
                        ' is saved as 09:59:59 and fetched again from 10:00:00.
                        My.Settings("ULT_FICHAJA_TRAIDO_t" & id) = Format(CDate(fecha & " " & hora).AddSeconds(-1), "yyyy-MM-dd HH:mm:ss")
                        insertar_Configuracion("uft" & id & ".dp", My.Settings("ULT_FICHAJA_TRAIDO_t" & id), True)
                    End If
                    ' Exit Sub skips the remaining segments and the DeleteAllRecord step, so the
                    ' records stay on the terminal.
                    My.Settings.Save()
                    Exit Sub
                End Try



            Next

            ' Persists the setting changes made for each record before anything is deleted on the
            ' terminal.
            My.Settings.Save()

            ' Clearing runs only after all parsed punches have been recorded by anotar_fichaje.
            If My.Settings.Borrar_dato_al_traer = "1" Then

                ' DeviceInfo_str is rebuilt the same way as for the fetch, with commukey and port
                ' only in modo_pass_port.
                If My.Settings.modo_pass_port = True Then
                    DeviceInfo_str = "DeviceInfo(dev_id = """ & id & """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = """ & ip & """ commukey = """ & pass & """ port_number = """ & port & """)"
                Else
                    DeviceInfo_str = "DeviceInfo(dev_id = """ & id & """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = """ & ip & """)"
                End If
                ' DeleteAllRecord removes every record stored on the terminal, not only the ones
                ' parsed above.
                comando = "DeleteAllRecord()"
                rv = HwDevComm_h.HwDev_Execute(DeviceInfo_str, Len(DeviceInfo_str), comando, Len(comando), bufs, a, 0)


            Else

            End If
        Else

        End If

        ' Reached on every path except the Exit Sub after a recording failure, including a fetch
        ' where rv is not 0.
        My.Settings.Save()

    End Sub



End Class
