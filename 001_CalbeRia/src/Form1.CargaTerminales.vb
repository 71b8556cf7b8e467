' Loads the settings for up to nine network terminals from the confiterminales table into numbered
' sets of form controls. It also gathers a disk model string and copies stored settings into form
' fields. recuperar_confiterminales queries ids 1 to 9 in order, each time on a freshly reopened
' shared DBCon connection. For every slot with a non-empty ip, it fills the description, port and
' pass boxes, logs a line in the dat window, shows the slot's status controls, grows
' estadoterminales and turns on Timer_reconexiones. ObtenerSerie reads the first non-empty drive
' model through WMI and passes it to PasaANumerosH, and the two comprobar methods copy My.Settings
' values into fields.
Imports MySql.Data.MySqlClient
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports System.Runtime
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Media
Imports System.Net.Mail
Imports System.Management
Imports System.Web
Imports CalbeRia.ccoeutils
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one query per slot, so each slot number maps directly to a control suffix. A slot with
    ''' no row, or with an empty ip, leaves its description, port, pass and status controls
    ''' untouched.
    ''' </summary>
    Sub recuperar_confiterminales()
        ' i is both the id looked up and the suffix of the controls filled, so rows with ids above
        ' 9 are never read.
        For i = 1 To 9
            Dim dtr As MySqlDataReader
            Dim myCMD As New MySqlCommand
            ' A MySqlConnection cannot be opened while it is already open, so the connection is
            ' closed first. Each iteration therefore reopens DBCon and closes it again once its
            ' reader is finished.
            If DBCon Is Nothing = False Then
                DBCon.Close()
            End If
            DBCon.Open()
            myCMD.Connection = DBCon
            myCMD.CommandText = "SELECT * FROM confiterminales where id = @id;"
            ' The id is sent as a parameter holding the text of i, for example "3", and the server
            ' compares it against the id column.
            myCMD.Parameters.AddWithValue("@id", i.ToString())
            myCMD.CommandType = CommandType.Text

            Try
                dtr = myCMD.ExecuteReader

            Catch ex As Exception
                ' A failed query reports the full exception text, closes the connection and leaves
                ' the whole method. Later ids are then not loaded and the final Timer9 enable is
                ' skipped, while slots loaded in earlier iterations keep their values.
                ADD_aVISO("Error " & ex.ToString)
                DBCon.Close()
                Exit Sub
            End Try
            ' Every row matching the id is applied in turn, so with duplicate ids the last row
            ' read decides what the controls show. With no matching row, the loop body never runs.
            While dtr.Read
                Select Case i

                    Case 1
                        ip1.Text = dtr("ip")
                        ' An empty ip marks the slot as unused: nothing else is filled, no status
                        ' control is shown and no timer is started for it.
                        If ip1.Text <> "" Then
                            desc1.Text = dtr("descripcion")
                            ' Port and pass are each read inside their own Try block, so a NULL
                            ' value or a missing column only blanks that box instead of stopping
                            ' the load. Descripcion has no such guard.
                            Try
                                port_1.Text = dtr("port")
                            Catch ex As Exception
                                port_1.Text = ""
                            End Try
                            Try
                                pass_1.Text = dtr("pass")
                            Catch ex As Exception
                                pass_1.Text = ""
                            End Try
                            ' The dat window is shown for each configured slot and collects one
                            ' progress line per terminal in its ListBox1.
                            dat.Show()

                            ' The idioma setting picks the message language: "1" gives the Spanish
                            ' text, "2" the English text, and any other value falls back to the
                            ' Spanish text.
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Conectando con el Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Connecting to the Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Conectando con el Dispositivo " & (dtr("descripcion")))
                            End Select

                            ' Only slot 1 enables Timer9 here; for the other slots Timer9 is
                            ' switched on only after the loop. Every configured slot enables
                            ' Timer_reconexiones, and setting it again when it is already on
                            ' changes nothing.
                            Timer9.Enabled = True
                            Timer_reconexiones.Enabled = True
                            ' usando_t1 records that slot 1 holds a configured terminal, and each
                            ' other slot sets its own matching usando_t flag.
                            usando_t1 = True
                            desc1.Visible = True
                            e_p1.Visible = True
                            ' The status panel height is 25 plus 25 times the slot number, so slot
                            ' 1 gives 50 and slot 9 gives 250. Ids are processed upward and each
                            ' configured slot overwrites the height, so the final height follows
                            ' the highest configured slot. For example, with only slots 2 and 5
                            ' configured, the height ends at 150.
                            estadoterminales.Height = 50
                        End If
                    Case 2
                        ip2.Text = dtr("ip")
                        If ip2.Text <> "" Then
                            desc2.Text = dtr("descripcion")
                            Try
                                port_2.Text = dtr("port")
                            Catch ex As Exception
                                port_2.Text = ""
                            End Try
                            Try
                                pass_2.Text = dtr("pass")
                            Catch ex As Exception
                                pass_2.Text = ""
                            End Try
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    ' From slot 2 onward, the log line uses the
                                    ' Activando/Activating text instead of the
                                    ' Conectando/Connecting text used for slot 1.
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t2 = True
                            desc2.Visible = True
                            e_p2.Visible = True
                            estadoterminales.Height = 75
                        End If
                    Case 3
                        ip3.Text = dtr("ip")
                        If ip3.Text <> "" Then
                            ' Slots 3 to 9 read port and pass before descripcion, while slots 1
                            ' and 2 read descripcion first. The order only matters if reading
                            ' descripcion fails: then this slot's port and pass boxes are already
                            ' filled.
                            Try
                                port_3.Text = dtr("port")
                            Catch ex As Exception
                                port_3.Text = ""
                            End Try
                            Try
                                pass_3.Text = dtr("pass")
                            Catch ex As Exception
                                pass_3.Text = ""
                            End Try
                            desc3.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t3 = True
                            desc3.Visible = True
                            e_p3.Visible = True
                            estadoterminales.Height = 100
                        End If
                    Case 4
                        ip4.Text = dtr("ip")
                        If ip4.Text <> "" Then
                            Try
                                port_4.Text = dtr("port")
                            Catch ex As Exception
                                port_4.Text = ""
                            End Try
                            Try
                                pass_4.Text = dtr("pass")
                            Catch ex As Exception
                                pass_4.Text = ""
                            End Try
                            desc4.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t4 = True
                            desc4.Visible = True
                            e_p4.Visible = True
                            estadoterminales.Height = 125
                        End If
                    Case 5
                        ip5.Text = dtr("ip")
                        If ip5.Text <> "" Then
                            Try
                                port_5.Text = dtr("port")
                            Catch ex As Exception
                                port_5.Text = ""
                            End Try
                            Try
                                pass_5.Text = dtr("pass")
                            Catch ex As Exception
                                pass_5.Text = ""
                            End Try
                            desc5.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t5 = True
                            desc5.Visible = True
                            e_p5.Visible = True
                            estadoterminales.Height = 150
                        End If
                    Case 6
                        ip6.Text = dtr("ip")
                        If ip6.Text <> "" Then
                            Try
                                port_6.Text = dtr("port")
                            Catch ex As Exception
                                port_6.Text = ""
                            End Try
                            Try
                                pass_6.Text = dtr("pass")
                            Catch ex As Exception
                                pass_6.Text = ""
                            End Try
                            desc6.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t6 = True
                            desc6.Visible = True
                            e_p6.Visible = True
                            estadoterminales.Height = 175
                        End If
                    Case 7
                        ip7.Text = dtr("ip")
                        If ip7.Text <> "" Then
                            Try
                                port_7.Text = dtr("port")
                            Catch ex As Exception
                                port_7.Text = ""
                            End Try
                            Try
                                pass_7.Text = dtr("pass")
                            Catch ex As Exception
                                pass_7.Text = ""
                            End Try
                            desc7.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t7 = True
                            desc7.Visible = True

                            e_p7.Visible = True
                            estadoterminales.Height = 200
                        End If
                    Case 8
                        ip8.Text = dtr("ip")
                        If ip8.Text <> "" Then
                            Try
                                port_8.Text = dtr("port")
                            Catch ex As Exception
                                port_8.Text = ""
                            End Try
                            Try
                                pass_8.Text = dtr("pass")
                            Catch ex As Exception
                                pass_8.Text = ""
                            End Try
                            desc8.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True

                            usando_t8 = True
                            desc8.Visible = True

                            e_p8.Visible = True
                            estadoterminales.Height = 225
                        End If
                    Case 9
                        ip9.Text = dtr("ip")
                        If ip9.Text <> "" Then
                            Try
                                port_9.Text = dtr("port")
                            Catch ex As Exception
                                port_9.Text = ""
                            End Try
                            Try
                                pass_9.Text = dtr("pass")
                            Catch ex As Exception
                                pass_9.Text = ""
                            End Try
                            desc9.Text = dtr("descripcion")
                            dat.Show()
                            Select Case My.Settings.idioma
                                Case "1"
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                                Case "2"
                                    dat.ListBox1.Items.Add("Activating Device " & (dtr("descripcion")))
                                Case Else
                                    dat.ListBox1.Items.Add("Activando Dispositivo " & (dtr("descripcion")))
                            End Select

                            Timer_reconexiones.Enabled = True
                            usando_t9 = True
                            desc9.Visible = True

                            e_p9.Visible = True
                            ' Slot 9 gives 250, the largest height this method sets.
                            estadoterminales.Height = 250
                        End If


                End Select


            End While
            ' The reader is closed before the connection, so the next iteration can close and
            ' reopen DBCon for its own query. A MySqlConnection supports only one open reader at a
            ' time.
            dtr.Close()
            dtr = Nothing
            DBCon.Close()
        Next

        ' Reached only when all nine queries ran, and Timer9 is enabled even if no slot had an ip.
        Timer9.Enabled = True
    End Sub

    ''' <summary>
    ''' Takes the model of the first disk drive reported by WMI whose Model text is not empty,
    ''' stores it in modelo_disco and passes it to PasaANumerosH.
    ''' </summary>
    Private Sub ObtenerSerie()
        Try
            ' Win32_DiskDrive returns one object per physical disk drive, in the order WMI
            ' enumerates them.
            Dim infodisco As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            Dim diskDrive As discoduro
            For Each ddInfo As ManagementObject In infodisco.Get
                diskDrive = New discoduro
                ' If a drive reports no value for a property, ToString throws on it, which ends
                ' the search and goes to the Catch block.
                diskDrive.Tipo = ddInfo("InterfaceType").ToString
                diskDrive.Modelo = ddInfo("Model").ToString
                ' modelo_disco is overwritten for each drive checked. If every model is empty, it
                ' ends with the last drive's empty model; with no drives at all, it keeps its
                ' earlier value.
                modelo_disco = diskDrive.Modelo
                If diskDrive.Modelo <> "" Then Exit For
            Next
        Catch ex As Exception
            ' The error text is sent both to gestion_de_error and to the ADD_aVISO notice list.
            gestion_de_error(ex.ToString)
            ADD_aVISO(ex.ToString)
        End Try
        ' This call sits after the Try block, so PasaANumerosH runs even when the WMI query
        ' failed, using whatever modelo_disco held at that point.
        PasaANumerosH(modelo_disco)

    End Sub

    Private Sub comprobar_registro()
        ' Copies the stored registrado setting into regi as it is, with no check on its value.
        regi = My.Settings.registrado

    End Sub
    Private Sub comprobar_prueba()
        ' Copies the prueba and f_prueba settings into regipru and regipru2 without changing them.
        regipru = My.Settings.prueba
        regipru2 = My.Settings.f_prueba
    End Sub

End Class
