Imports MySql.Data.MySqlClient
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks terminal user ids upward from ultusu(), one GetEmployee call per id, and inserts each
    ''' reply as a new row in usuarios. It stops at the first id the terminal rejects, whose call
    ''' throws or whose reply has no "name".
    ''' </summary>
    Private Sub importar_nuevos_usuarios_term1() ' importar nuevos usuarios que no tenemos en nuestra base de datos


        Text1.Text = "" ' deben salir todos los cuadritos en blanco


        ' ahora preguntamos si se esta Importando o Exportando
        Select Case My.Settings.idioma
            Case "1" ' español

                If MessageBox.Show("¿Desea importar los datos de los nuevos usuarios del terminal?", "GarriNo Off Face - Importacion de Usuarios", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                Else : Exit Sub
                End If

            Case "2" ' ingles


                If MessageBox.Show("Do you want to import the data from the new terminal users?", "Face Off GarriNo - Import Users", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                Else
                    Exit Sub
                End If


            ' Any language setting other than "1" or "2" gets the Spanish prompt. Declining in any
            ' language leaves before the terminal is contacted.
            Case Else
                If MessageBox.Show("¿Desea importar los datos de los nuevos usuarios del terminal?", "GarriNo Off Face - Importacion de Usuarios", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                Else : Exit Sub
                End If

        End Select

        ' si llegamos hasta aqui  entoces vamos a importar los 


        Dim myCMD As MySqlCommand ' Representa un sentencia SQL Correcto

        Dim DeviceInfo_str As String




        '/* 2. set terminal ID */
        Dim sDevID As String = 1

        ' face datos
        Dim Face_data(18) As String

        '/* building the command string */


        If My.Settings.modo_pass_port = True Then
            ' The comm key and port go into the device string only when modo_pass_port is set.
            DeviceInfo_str = "DeviceInfo(dev_id = """ & sDevID & """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = """ & ip1.Text & """ commukey = """ & pass_1.Text & """ port_number = """ & port_1.Text & """)"
        Else
            DeviceInfo_str = "DeviceInfo(dev_id = """ & sDevID & """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = """ & ip1.Text & """)"
        End If


        '/* 4. building the command string */
        Dim sCMD As String

        '/* 5. executing the command */


        Dim sRetBuff As String
        Dim iRetBufLen As Integer
        Dim iTimeout As Integer
        Dim iRet As Short

        Dim Username As String
        Dim CardNumx As String
        Dim Autoridad As String
        Dim Opends As String
        Dim Chec As String
        Dim inicio As Integer
        Dim numero_usuario As Integer


        ' Ids are taken as consecutive, so the first id missing on the terminal ends the import
        ' even if higher ids exist.
        numero_usuario = ultusu() ' obtener id de usuarios , si no hay datos en la bd 


        Do ' verificar si existen usuarios en el texto
            ' Each id starts empty: nothing carries over from the previous user.
            ReDim Face_data(18)
            Username = Nothing : Autoridad = Nothing : CardNumx = Nothing : Opends = Nothing : Chec = Nothing

            sCMD = "GetEmployee(id=" & """" & numero_usuario & """" & ")"


            Try
                iRet = HwDev_Execute(DeviceInfo_str, Len(DeviceInfo_str), sCMD, Len(sCMD), sRetBuff, iRetBufLen, iTimeout)
            Catch ex As Exception
                ADD_aVISO(ex.ToString()) ' registro en el log de Aviso
                Exit Sub
            End Try


            If iRet = 0 Then


                ' Each offset is the key length plus 2, landing just past the key and the two
                ' characters after it. For example, "name" at position 1 gives 7, the first
                ' character of the value.
                inicio = InStr(sRetBuff, "name") + 6

                ' InStr returned 0, so "name" is absent. This leaves the method without the
                ' closing message.
                If inicio = 6 Then
                    Exit Sub
                End If

                Dim h As Integer
                Dim L As Integer
                Dim dato As String

                ' name , limitacion para localizar la variable
                h = Len(sRetBuff)

                ' The value ends at the next double quote. With no closing quote, Username stays
                ' empty.
                For L = inicio To h
                    dato = Mid(sRetBuff, L, 1)
                    If dato = Chr(34) Then ' ver si el caracter es comillado  

                        Username = Mid(sRetBuff, inicio, L - inicio)

                        Exit For
                    End If
                Next L


                ' authority , limitacion para localizar la variable
                inicio = InStr(sRetBuff, "authority") + 11
                ' A reply without the key gives exactly the offset: h = 0 skips the scan and the
                ' field stays empty, here and for the fields below.
                h = If(inicio = 11, 0, Len(sRetBuff))

                For L = inicio To h
                    dato = Mid(sRetBuff, L, 1)
                    If dato = Chr(34) Then ' ver si el caracter es comillado 

                        Autoridad = Mid(sRetBuff, inicio, L - inicio)


                        Exit For
                    End If
                Next L


                ' card_num , limitacion para localizar la variable
                inicio = InStr(sRetBuff, "card_num") + 10
                h = If(inicio = 10, 0, Len(sRetBuff))

                For L = inicio To h
                    dato = Mid(sRetBuff, L, 1)
                    If dato = Chr(34) Then ' ver si el caracter es comillado 

                        CardNumx = Mid(sRetBuff, inicio, L - inicio)

                        Exit For
                    End If
                Next L


                ' opendoor_type , limitacion para localizar la variable
                inicio = InStr(sRetBuff, "opendoor_type") + 15
                h = If(inicio = 15, 0, Len(sRetBuff))

                For L = inicio To h
                    dato = Mid(sRetBuff, L, 1)
                    If dato = Chr(34) Then ' ver si el caracter es comillado 

                        Opends = Mid(sRetBuff, inicio, L - inicio)

                        Exit For
                    End If
                Next L


                ' check_type , limitacion para localizar la variable
                inicio = InStr(sRetBuff, "check_type") + 12
                h = If(inicio = 12, 0, Len(sRetBuff))

                For L = inicio To h
                    dato = Mid(sRetBuff, L, 1)
                    If dato = Chr(34) Then ' ver si el caracter es comillado 

                        Chec = Mid(sRetBuff, inicio, L - inicio)

                        Exit For
                    End If
                Next L


                ' face datos , limitacion para localizar la variable
                Dim M As String, cont, E, D, R As Integer
                M = sRetBuff
                E = 0
                cont = 1
                Dim Z_INICIO(18) As Integer '  almacena donde inicia la verificacion facial
                Dim Z_FINAL(18) As Integer '  almacena donde termina la verificacion facial

                ' M is cut to just past each "face_data" marker, and the text up to the next
                ' marker belongs to template cont. Slots 1 to 18 are used and slot 0 never is.
                Do
                    ' obtener el inicio-------------------------------
                    R = InStr(M, "face_data")
                    Z_INICIO(cont) = R
                    M = Mid(M, Z_INICIO(cont) + 1, Len(M) - Z_INICIO(cont))
                    ' obtener el final------------------------------------
                    D = InStr(M, "face_data")
                    Z_FINAL(cont) = D

                    ' Every marker found gives a template, up to the 18th; the loop ends when none
                    ' is left.
                    If R = 0 Then

                        Exit Do

                    End If

                    ' M starts at "ace_data", so position 11 skips the key plus two characters, as
                    ' for the fields above. A fixed 901 characters are taken, whatever the actual
                    ' length.
                    Face_data(cont) = Mid(M, 11, 901)

                    cont = cont + 1

                Loop Until cont = 19

                '-------------------------------------------------------------------------------------

                '----------------- subir datos a mysql --------------------

                If Not (DBCon Is Nothing) Then
                    DBCon.Close()
                End If

                ' The connection is opened and closed once per imported user.
                DBCon.Open() ' /abrir la conexion de mysql


                ' Every imported row gets DF = 'f'.
                Dim sREG As String = "INSERT INTO usuarios(id,name,authority,card_num,opendoor_type,check_type,face_data_1,face_data_2,face_data_3,face_data_4,face_data_5,face_data_6,face_data_7,face_data_8,face_data_9,face_data_10,face_data_11,face_data_12,face_data_13,face_data_14,face_data_15,face_data_16,face_data_17,face_data_18,DF) values(@id,@name,@authority,@card_num,@opendoor_type,@check_type,@face_data_1,@face_data_2,@face_data_3,@face_data_4,@face_data_5,@face_data_6,@face_data_7,@face_data_8,@face_data_9,@face_data_10,@face_data_11,@face_data_12,@face_data_13,@face_data_14,@face_data_15,@face_data_16,@face_data_17,@face_data_18,'f');"


                myCMD = New MySqlCommand()

                myCMD.CommandText = sREG
                myCMD.CommandType = CommandType.Text
                myCMD.Connection = DBCon
                ' The local id is the terminal id, so rows line up with terminal users.
                myCMD.Parameters.AddWithValue("@id", CStr(numero_usuario))
                ' If(..., "") sends an empty string instead of Nothing for fields never parsed.
                myCMD.Parameters.AddWithValue("@name", If(Username, ""))
                myCMD.Parameters.AddWithValue("@authority", If(Autoridad, ""))
                myCMD.Parameters.AddWithValue("@card_num", If(CardNumx, ""))
                myCMD.Parameters.AddWithValue("@opendoor_type", If(Opends, ""))
                myCMD.Parameters.AddWithValue("@check_type", If(Chec, ""))
                For nCara As Integer = 1 To 18
                    myCMD.Parameters.AddWithValue("@face_data_" & nCara, If(Face_data(nCara), ""))
                Next
                myCMD.ExecuteNonQuery()
                DBCon.Close()

                ' The next id is tried only after this row was inserted.
                numero_usuario = numero_usuario + 1

            Else
                Exit Do 'salir del ciclo
            End If

        Loop



        '--------------------------------------------------
        If My.Settings.idioma = "2" Then
            MsgBox("Done.")
        Else
            MsgBox("Finalizado.")
        End If




    End Sub
End Class
