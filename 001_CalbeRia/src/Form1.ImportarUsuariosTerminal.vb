' Imports the user list of a face terminal into the MySQL table usuarios, replacing what the table
' held. After a Yes/No prompt whose language follows My.Settings.idioma, the method empties the
' table, builds a DeviceInfo descriptor from the form's address fields, and sends GetEmployee for
' ids 1, 2, 3 and so on through HwDev_Execute. Each reply text is searched for name, authority,
' card_num, opendoor_type, check_type and up to 18 face_data templates, and one row is inserted
' per id. The shared DBCon connection is opened and closed around each statement, and the loop
' stops at the first failed call or reply without a name.
Imports MySql.Data.MySqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three branches chosen by My.Settings.idioma do the same work: "1" and any value other than
    ''' "2" show the Spanish prompt, "2" the English one. The table is emptied only after the user
    ''' answers Yes; answering No leaves the table and the device untouched.
    ''' </summary>
    Private Sub importar_usuarios_term1()
        Dim connStr, strsql, sConnectionString, comandtext, nombre, autoridad, tarjeta, opendoor, sCommkey As String
        Dim chequeo As String
        Dim outParam1 As String
        Dim outParam2 As Integer
        Dim outParamsize1 As Integer
        Dim resultado As Short
        Dim outParmuser As String
        ' Text1 is cleared before the prompt, whichever answer is given.
        Text1.Text = ""
        If My.Settings.idioma = "1" Then
            If MessageBox.Show("¿Desea importar todos los datos de usuario del terminal? Eso eliminara los usuarios actualmente guardados.", "GarriNo Off Face - Importacion de Usuarios", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then


                ' The table is emptied before the device is queried at all, so if the first
                ' GetEmployee fails the table is left empty, and a later failure leaves only the
                ' rows already inserted.
                comandtext = "Truncate Table usuarios"
                ' Closing first lets Open run whether the shared connection was left open or
                ' closed by earlier code.
                If DBCon IsNot Nothing Then DBCon.Close()
                DBCon.Open()
                Dim mySqlCMemp As New MySqlCommand
                mySqlCMemp.CommandText = comandtext
                mySqlCMemp.CommandType = CommandType.Text
                mySqlCMemp.Connection = DBCon
                mySqlCMemp.ExecuteNonQuery()
                ' The connection is closed again here and reopened for every insert inside the
                ' loop.
                DBCon.Close()
                Dim devid As String
                ' The number 1 is stored as the text "1" and sent as dev_id in the descriptor.
                devid = 1
                ' Indexes 0 to 18 exist. Slot 0 is never filled, and slots 1 to 18 map to the
                ' columns face_data_1 to face_data_18.
                Dim userinfo(18) As String


                Dim DeviceInfo_str As String
                ' With modo_pass_port set, the descriptor also carries commukey from pass_1 and
                ' port_number from port_1. Otherwise only ip_address from ip1 is sent. For
                ' example, the short form reads DeviceInfo(dev_id = "1" dev_type = "HW_HDCP"
                ' comm_type = "ip" ip_address = "<ip1 text>"), with each value wrapped in Chr(34)
                ' quotes.
                If My.Settings.modo_pass_port Then
                    DeviceInfo_str = "DeviceInfo(dev_id = " & Chr(34) & devid & Chr(34) & " dev_type = " & Chr(34) & "HW_HDCP" & Chr(34) & " comm_type = " & Chr(34) & "ip" & Chr(34) & " ip_address = " & Chr(34) & ip1.Text & Chr(34) & " commukey = " & Chr(34) & pass_1.Text & Chr(34) & " port_number = " & Chr(34) & port_1.Text & Chr(34) & ")"
                Else
                    DeviceInfo_str = "DeviceInfo(dev_id = " & Chr(34) & devid & Chr(34) & " dev_type = " & Chr(34) & "HW_HDCP" & Chr(34) & " comm_type = " & Chr(34) & "ip" & Chr(34) & " ip_address = " & Chr(34) & ip1.Text & Chr(34) & ")"
                End If
                Dim i As Integer
                i = 1
                ' The descriptor goes to ADD_aVISO once before the loop. The third branch does
                ' this on every id instead, and the second branch not at all.
                ADD_aVISO(DeviceInfo_str)
                ' The condition is always true. Ids are requested as 1, 2, 3 and so on, so
                ' enumeration stops at the first id whose reply lacks a name or gets an error.
                While 1
                    ' Each id starts empty: nothing carries over from the previous user.
                    ReDim userinfo(18)
                    nombre = Nothing : autoridad = Nothing : tarjeta = Nothing : opendoor = Nothing : chequeo = Nothing
                    Dim str As String
                    ' The command names one id in quotes. For i = 3 it reads GetEmployee(id="3"),
                    ' and the same text is passed to ADD_aVISO on the next line.
                    str = "GetEmployee(id=" & Chr(34) & i & Chr(34) & ")"
                    ADD_aVISO(str)
                    Try

                        ' A return of zero is taken as success, with outParam1 holding the reply
                        ' text. Any other value ends the import.
                        resultado = HwDev_Execute(DeviceInfo_str, Len(DeviceInfo_str), str, Len(str), outParam1, outParam2, 0)

                    Catch ex As Exception
                        ' The table has already been truncated, so after an exception it keeps
                        ' only the users inserted for earlier ids.
                        ADD_aVISO("Excepcion: " & ex.ToString)
                        Exit Sub
                    End Try

                    If resultado = 0 Then

                        Dim namei As Integer
                        ' Four letters of "name", the equals sign and the opening quote give 6, so
                        ' namei points at the first character of the value. For example, if "name"
                        ' starts at position 20, namei is 26. The search is case-sensitive and
                        ' takes the first occurrence.
                        namei = InStr(outParam1, "name", CompareMethod.Binary) + 6
                        ' namei is 6 only when InStr returned 0, meaning the reply has no name.
                        ' That ends the whole import, as an error code or an exception from the
                        ' call does.
                        If namei = 6 Then Exit Sub
                        ' Scans for the closing quote. If none follows, nombre stays empty.
                        For nc = namei To Len(outParam1)
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                ' The length excludes the closing quote. Continuing the example, a
                                ' quote at position 29 gives nl = 3, so nombre is the three
                                ' characters at 26 to 28.
                                nl = nc - namei
                                nombre = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        ' Same pattern as name: the 9 letters of "authority" plus the equals sign
                        ' and quote give 11. The offset assumes no spaces around the equals sign.
                        ' namei is exactly 11 only for a reply without the key: the scan is then
                        ' skipped and the field stays empty, as for card_num and the types below.
                        namei = InStr(outParam1, "authority", CompareMethod.Binary) + 11
                        For nc = namei To If(namei = 11, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                autoridad = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        ' The 8 letters of "card_num" plus the equals sign and quote give 10. The
                        ' loop bound of 0 skips the scan when the key is missing.
                        namei = InStr(outParam1, "card_num", CompareMethod.Binary) + 10
                        For nc = namei To If(namei = 10, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                tarjeta = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        ' The 13 letters of "opendoor_type" plus 2 give 15, and the same
                        ' missing-key test on 15 applies.
                        namei = InStr(outParam1, "opendoor_type", CompareMethod.Binary) + 15
                        For nc = namei To If(namei = 15, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                opendoor = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        ' The 10 letters of "check_type" plus 2 give 12, and a missing key leaves
                        ' chequeo as Nothing.
                        namei = InStr(outParam1, "check_type", CompareMethod.Binary) + 12
                        For nc = namei To If(namei = 12, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                chequeo = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        ' The templates are cut from a working copy, so outParam1 keeps the full
                        ' reply.
                        Dim RespInstLector As String
                        RespInstLector = outParam1
                        Dim cont As Integer
                        Dim countval As Integer
                        Dim facedata As Integer
                        countval = 1
                        ' blq keeps, per template number, the position where "face_data" was found
                        ' in the remainder, and bl keeps where the next one starts.
                        Dim blq(18) As Integer
                        Dim bl(18) As Integer
                        ' countval runs 1 to 18. Reaching 19 means 18 templates were stored, and
                        ' any further "face_data" in the reply is ignored.
                        While countval <> 19
                            facedata = InStr(RespInstLector, "face_data", CompareMethod.Binary)
                            blq(countval) = facedata
                            ' The remainder now begins one character after the match. For example,
                            ' with "face_data" at position 50 of a 2000-character string, the new
                            ' string starts at old position 51 and has 1950 characters, so the
                            ' next InStr finds the following template. When nothing was found, the
                            ' whole string is kept and the loop exits just below.
                            RespInstLector = Microsoft.VisualBasic.Mid(RespInstLector, blq(countval) + 1, Len(RespInstLector) - blq(countval))
                            cont = InStr(RespInstLector, "face_data", CompareMethod.Binary)
                            bl(countval) = cont
                            ' A template is stored for every "face_data" found, up to the 18th;
                            ' the loop ends when none is left. A reply with no "face_data" at all
                            ' stores nothing.
                            If facedata = 0 Then

                                Exit While
                            Else
                                ' Copies a fixed 901 characters starting at position 11 of the
                                ' remainder. The remainder begins at the second letter of
                                ' "face_data", so position 11 is the first character after the
                                ' keyword, the equals sign and the opening quote, as for the fields
                                ' above. Mid stops at the end of the string, so fewer characters
                                ' may be copied.
                                userinfo(countval) = Microsoft.VisualBasic.Mid(RespInstLector, 11, 901)
                                ' This moves to the next template slot only after one was stored,
                                ' so slots fill in reply order without gaps.
                                countval = countval + 1
                            End If
                        End While
                    Else
                        ' An error code ends the import; the rows already inserted stay.
                        ADD_aVISO("Error:" & resultado)
                        Exit While
                    End If
                    ' One connection open and close and one insert run per id, so each user is
                    ' written as soon as its reply is parsed.
                    If DBCon IsNot Nothing Then DBCon.Close()
                    DBCon.Open()
                    ' Every row gets DF set to the literal 'f'. The statement is rebuilt with
                    ' fresh parameters for each id.
                    strsql = "INSERT INTO usuarios(id,name,authority,card_num,opendoor_type,check_type,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18,DF) values(@id,@name,@authority,@card_num,@opendoor_type,@check_type,@face_data_1,@face_data_2,@face_data_3,@face_data_4,@face_data_5,@face_data_6,@face_data_7,@face_data_8,@face_data_9,@face_data_10,@face_data_11,@face_data_12,@face_data_13,@face_data_14,@face_data_15,@face_data_16,@face_data_17,@face_data_18,'f');"


                    Dim mySqlCMemp1 As New MySqlCommand
                    mySqlCMemp1.CommandText = strsql
                    mySqlCMemp1.CommandType = CommandType.Text
                    mySqlCMemp1.Connection = DBCon
                    ' The stored id is the loop counter as text, not a value read from the reply.
                    mySqlCMemp1.Parameters.AddWithValue("@id", CStr(i))
                    ' A field whose key was absent or unterminated is still Nothing, and If turns
                    ' it into an empty string rather than a null value.
                    mySqlCMemp1.Parameters.AddWithValue("@name", If(nombre, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@authority", If(autoridad, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@card_num", If(tarjeta, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@opendoor_type", If(opendoor, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@check_type", If(chequeo, ""))
                    ' Parameter names are built as @face_data_1 to @face_data_18 to match the 18
                    ' placeholders. Slots not filled for this user, or cleared by ReDim, go in as
                    ' empty strings.
                    For nf As Integer = 1 To 18
                        mySqlCMemp1.Parameters.AddWithValue("@face_data_" & nf, If(userinfo(nf), ""))
                    Next
                    ' A database error here raises an exception out of the method. Rows for
                    ' earlier ids are already committed by their own statements.
                    mySqlCMemp1.ExecuteNonQuery()
                    DBCon.Close()
                    ' Advances to the next id.
                    i = i + 1

                End While

            End If
        ElseIf My.Settings.idioma = "2" Then
            ' The English branch repeats the first branch's steps. It differs in that the device
            ' call has no Try, so an exception goes to the caller. Neither the descriptor nor the
            ' GetEmployee commands are passed to ADD_aVISO.
            If MessageBox.Show("Do you want to import all user data terminal? That will eliminate users currently saved.", "GarriNo off Face - Import Users", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                comandtext = "Truncate Table usuarios"
                If DBCon IsNot Nothing Then DBCon.Close()
                DBCon.Open()
                Dim mySqlCMemp As New MySqlCommand
                mySqlCMemp.CommandText = comandtext
                mySqlCMemp.CommandType = CommandType.Text
                mySqlCMemp.Connection = DBCon
                mySqlCMemp.ExecuteNonQuery()
                DBCon.Close()
                Dim devid As String
                devid = 1
                Dim userinfo(18) As String


                Dim DeviceInfo_str As String
                If My.Settings.modo_pass_port Then
                    ' This descriptor has the same two forms as in the first branch, chosen by
                    ' modo_pass_port.
                    DeviceInfo_str = "DeviceInfo(dev_id = " & Chr(34) & devid & Chr(34) & " dev_type = " & Chr(34) & "HW_HDCP" & Chr(34) & " comm_type = " & Chr(34) & "ip" & Chr(34) & " ip_address = " & Chr(34) & ip1.Text & Chr(34) & " commukey = " & Chr(34) & pass_1.Text & Chr(34) & " port_number = " & Chr(34) & port_1.Text & Chr(34) & ")"
                Else
                    DeviceInfo_str = "DeviceInfo(dev_id = " & Chr(34) & devid & Chr(34) & " dev_type = " & Chr(34) & "HW_HDCP" & Chr(34) & " comm_type = " & Chr(34) & "ip" & Chr(34) & " ip_address = " & Chr(34) & ip1.Text & Chr(34) & ")"
                End If
                Dim i As Integer
                i = 1
                While 1
                    ' Each id starts empty: nothing carries over from the previous user.
                    ReDim userinfo(18)
                    nombre = Nothing : autoridad = Nothing : tarjeta = Nothing : opendoor = Nothing : chequeo = Nothing
                    Dim str As String
                    str = "GetEmployee(id=" & Chr(34) & i & Chr(34) & ")"
                    ' With no handler, an exception from this call leaves the method with the
                    ' table truncated and holding only the earlier ids.
                    resultado = HwDev_Execute(DeviceInfo_str, Len(DeviceInfo_str), str, Len(str), outParam1, outParam2, 0)
                    If resultado = 0 Then

                        Dim namei As Integer
                        ' The offset of 6 and the stop on a reply without a name work as in the
                        ' first branch.
                        namei = InStr(outParam1, "name", CompareMethod.Binary) + 6
                        If namei = 6 Then Exit Sub
                        For nc = namei To Len(outParam1)
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                nombre = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        ' The authority, card_num, opendoor_type and check_type lookups use the
                        ' same offsets and missing-key bound as in the first branch.
                        namei = InStr(outParam1, "authority", CompareMethod.Binary) + 11
                        For nc = namei To If(namei = 11, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                autoridad = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "card_num", CompareMethod.Binary) + 10
                        For nc = namei To If(namei = 10, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                tarjeta = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "opendoor_type", CompareMethod.Binary) + 15
                        For nc = namei To If(namei = 15, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                opendoor = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "check_type", CompareMethod.Binary) + 12
                        For nc = namei To If(namei = 12, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                chequeo = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        Dim RespInstLector As String
                        RespInstLector = outParam1
                        Dim cont As Integer
                        Dim countval As Integer
                        Dim facedata As Integer
                        countval = 1
                        Dim blq(18) As Integer
                        Dim bl(18) As Integer
                        ' Up to 18 templates are copied, each 901 characters from position 11 of
                        ' the remainder, as in the first branch.
                        While countval <> 19
                            facedata = InStr(RespInstLector, "face_data", CompareMethod.Binary)
                            blq(countval) = facedata
                            RespInstLector = Microsoft.VisualBasic.Mid(RespInstLector, blq(countval) + 1, Len(RespInstLector) - blq(countval))
                            cont = InStr(RespInstLector, "face_data", CompareMethod.Binary)
                            bl(countval) = cont
                            If facedata = 0 Then

                                Exit While
                            Else
                                userinfo(countval) = Microsoft.VisualBasic.Mid(RespInstLector, 11, 901)
                                countval = countval + 1
                            End If
                        End While
                    Else
                        ' An error code stops the loop, and nothing follows it in this branch, so
                        ' the method then returns.
                        ADD_aVISO("Error:" & resultado)
                        Exit While
                    End If
                    If DBCon IsNot Nothing Then DBCon.Close()
                    DBCon.Open()
                    strsql = "INSERT INTO usuarios(id,name,authority,card_num,opendoor_type,check_type,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18,DF) values(@id,@name,@authority,@card_num,@opendoor_type,@check_type,@face_data_1,@face_data_2,@face_data_3,@face_data_4,@face_data_5,@face_data_6,@face_data_7,@face_data_8,@face_data_9,@face_data_10,@face_data_11,@face_data_12,@face_data_13,@face_data_14,@face_data_15,@face_data_16,@face_data_17,@face_data_18,'f');"


                    Dim mySqlCMemp1 As New MySqlCommand
                    mySqlCMemp1.CommandText = strsql
                    mySqlCMemp1.CommandType = CommandType.Text
                    mySqlCMemp1.Connection = DBCon
                    ' The id, the five text fields and the 18 template parameters are bound as in
                    ' the first branch, with Nothing sent as an empty string.
                    mySqlCMemp1.Parameters.AddWithValue("@id", CStr(i))
                    mySqlCMemp1.Parameters.AddWithValue("@name", If(nombre, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@authority", If(autoridad, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@card_num", If(tarjeta, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@opendoor_type", If(opendoor, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@check_type", If(chequeo, ""))
                    For nf As Integer = 1 To 18
                        mySqlCMemp1.Parameters.AddWithValue("@face_data_" & nf, If(userinfo(nf), ""))
                    Next
                    mySqlCMemp1.ExecuteNonQuery()
                    DBCon.Close()
                    ' The next pass asks the device for the following id.
                    i = i + 1

                End While

            End If
        Else
            ' Reached for any idioma other than "1" or "2", including an empty setting. It shows
            ' the same Spanish prompt and runs the same import.
            If MessageBox.Show("¿Desea importar todos los datos de usuario del terminal? Eso eliminara los usuarios actualmente guardados.", "GarriNo Off Face - Importacion de Usuarios", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then


                comandtext = "Truncate Table usuarios"
                If DBCon IsNot Nothing Then DBCon.Close()
                DBCon.Open()
                Dim mySqlCMemp As New MySqlCommand
                mySqlCMemp.CommandText = comandtext
                mySqlCMemp.CommandType = CommandType.Text
                mySqlCMemp.Connection = DBCon
                mySqlCMemp.ExecuteNonQuery()
                DBCon.Close()
                Dim devid As String
                devid = 1
                Dim userinfo(18) As String


                Dim DeviceInfo_str As String
                If My.Settings.modo_pass_port Then
                    DeviceInfo_str = "DeviceInfo(dev_id = " & Chr(34) & devid & Chr(34) & " dev_type = " & Chr(34) & "HW_HDCP" & Chr(34) & " comm_type = " & Chr(34) & "ip" & Chr(34) & " ip_address = " & Chr(34) & ip1.Text & Chr(34) & " commukey = " & Chr(34) & pass_1.Text & Chr(34) & " port_number = " & Chr(34) & port_1.Text & Chr(34) & ")"
                Else
                    ' Without modo_pass_port, the descriptor omits commukey and port_number,
                    ' exactly as in the other branches.
                    DeviceInfo_str = "DeviceInfo(dev_id = " & Chr(34) & devid & Chr(34) & " dev_type = " & Chr(34) & "HW_HDCP" & Chr(34) & " comm_type = " & Chr(34) & "ip" & Chr(34) & " ip_address = " & Chr(34) & ip1.Text & Chr(34) & ")"
                End If
                Dim i As Integer
                i = 1
                While 1
                    ' Each id starts empty: nothing carries over from the previous user.
                    ReDim userinfo(18)
                    nombre = Nothing : autoridad = Nothing : tarjeta = Nothing : opendoor = Nothing : chequeo = Nothing
                    ' Here the descriptor is passed to ADD_aVISO on every id, before the command
                    ' is built. The command text itself is not passed.
                    ADD_aVISO(DeviceInfo_str)
                    Dim str As String
                    str = "GetEmployee(id=" & Chr(34) & i & Chr(34) & ")"


                    ' This call also has no Try, so an exception ends the method with the rows
                    ' inserted so far.
                    resultado = HwDev_Execute(DeviceInfo_str, Len(DeviceInfo_str), str, Len(str), outParam1, outParam2, 0)

                    If resultado = 0 Then

                        Dim namei As Integer
                        namei = InStr(outParam1, "name", CompareMethod.Binary) + 6
                        ' Exit While is used here instead of Exit Sub. Since nothing runs after
                        ' the loop in this branch, a reply without a name ends the import the same
                        ' way.
                        If namei = 6 Then Exit While
                        For nc = namei To Len(outParam1)
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                nombre = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "authority", CompareMethod.Binary) + 11
                        For nc = namei To If(namei = 11, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                autoridad = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "card_num", CompareMethod.Binary) + 10
                        For nc = namei To If(namei = 10, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                tarjeta = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "opendoor_type", CompareMethod.Binary) + 15
                        For nc = namei To If(namei = 15, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                opendoor = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        namei = InStr(outParam1, "check_type", CompareMethod.Binary) + 12
                        For nc = namei To If(namei = 12, 0, Len(outParam1))
                            Dim xname As String
                            xname = Microsoft.VisualBasic.Mid(outParam1, nc, 1)
                            If xname = Chr(34) Then
                                Dim nl As Integer
                                nl = nc - namei
                                chequeo = Microsoft.VisualBasic.Mid(outParam1, namei, nl)
                                Exit For
                            End If
                        Next
                        Dim RespInstLector As String
                        RespInstLector = outParam1
                        Dim cont As Integer
                        Dim countval As Integer
                        Dim facedata As Integer
                        countval = 1
                        Dim blq(18) As Integer
                        Dim bl(18) As Integer
                        ' The template loop and the fixed 901-character copy match the first
                        ' branch.
                        While countval <> 19
                            facedata = InStr(RespInstLector, "face_data", CompareMethod.Binary)
                            blq(countval) = facedata
                            RespInstLector = Microsoft.VisualBasic.Mid(RespInstLector, blq(countval) + 1, Len(RespInstLector) - blq(countval))
                            cont = InStr(RespInstLector, "face_data", CompareMethod.Binary)
                            bl(countval) = cont
                            If facedata = 0 Then

                                Exit While
                            Else
                                userinfo(countval) = Microsoft.VisualBasic.Mid(RespInstLector, 11, 901)
                                countval = countval + 1
                            End If
                        End While
                    Else
                        ' The error code is passed to ADD_aVISO before the loop ends.
                        ADD_aVISO("Error:" & resultado)
                        Exit While
                    End If
                    If DBCon IsNot Nothing Then DBCon.Close()
                    DBCon.Open()
                    strsql = "INSERT INTO usuarios(id,name,authority,card_num,opendoor_type,check_type,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18,DF) values(@id,@name,@authority,@card_num,@opendoor_type,@check_type,@face_data_1,@face_data_2,@face_data_3,@face_data_4,@face_data_5,@face_data_6,@face_data_7,@face_data_8,@face_data_9,@face_data_10,@face_data_11,@face_data_12,@face_data_13,@face_data_14,@face_data_15,@face_data_16,@face_data_17,@face_data_18,'f');"


                    Dim mySqlCMemp1 As New MySqlCommand
                    mySqlCMemp1.CommandText = strsql
                    mySqlCMemp1.CommandType = CommandType.Text
                    mySqlCMemp1.Connection = DBCon
                    ' The row is bound like the other branches: id from the counter, missing
                    ' fields as empty strings, and 18 template slots.
                    mySqlCMemp1.Parameters.AddWithValue("@id", CStr(i))
                    mySqlCMemp1.Parameters.AddWithValue("@name", If(nombre, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@authority", If(autoridad, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@card_num", If(tarjeta, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@opendoor_type", If(opendoor, ""))
                    mySqlCMemp1.Parameters.AddWithValue("@check_type", If(chequeo, ""))
                    For nf As Integer = 1 To 18
                        mySqlCMemp1.Parameters.AddWithValue("@face_data_" & nf, If(userinfo(nf), ""))
                    Next
                    mySqlCMemp1.ExecuteNonQuery()
                    DBCon.Close()
                    ' The counter advances only after a successful insert, so the ids stored in
                    ' the table are consecutive from 1.
                    i = i + 1

                End While

            End If
        End If



    End Sub

End Class
