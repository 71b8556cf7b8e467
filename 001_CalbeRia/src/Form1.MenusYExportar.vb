' Handles the main form's menu and tray actions. It loads one schedule row into the listhorarios
' form and drops the BS database after a confirmation code. It reads the first disk model through
' WMI to fill the machine number and key on the registro form. It exports a DataGridView to a
' semicolon-separated CSV file. The shared DBCon connection is closed and reopened by each method
' that queries. The listing menus store a selector in the shared m before showing msgseg.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.Odbc
Imports System.Management ' Muestra informacion de todo el hardware 
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the horarios row with this id into listhorarios. Column prefixes l, m, x, j, v, s, d
    ''' fill the controls suffixed _0 to _6, and each day's flag column sets labo_N. If no row
    ''' matches, the loop never runs and the form keeps its previous values.
    ''' </summary>
    Public Sub showdatahorarios(ByVal id As Integer)
        Dim l, m1, mm, j, v, s, d As Integer
        ' Closing first lets the shared connection be opened again even if another method left it
        ' open.
        If Not (DBCon Is Nothing) Then
            DBCon.Close()
        End If
        DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM horarios where id = @id"
        cmd.Parameters.AddWithValue("@id", id)
        cmd.CommandType = CommandType.Text

        Dim dr As System.Data.IDataReader

        ' If the query fails, the error text goes to ADD_aVISO and the method returns before
        ' touching the form.
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            ADD_aVISO("Error - " & ex.ToString)
            Return
        End Try

        Dim F As listhorarios
        While dr.Read

            ' F points at the listhorarios form instance, so every assignment below writes
            ' straight into its controls.
            F = listhorarios

            ' Labora lunes

            F.ali.Text = ""
            F.hentr1_0.Text = dr("lhe1")
            F.hsal1_0.Text = dr("lhs1")
            F.hentr2_0.Text = dr("lhe2")
            F.hsal2_0.Text = dr("lhs2")

            ' Alias is read inside its own Try, so a failure on that column leaves ali as the
            ' empty text set above.
            Try
                F.ali.Text = dr("alias")
            Catch
            End Try
            ' Only a flag of exactly 1 checks the box; for example 0 or 2 both leave labo_0
            ' unchecked.
            l = dr("ll")
            If l = 1 Then
                F.labo_0.Checked = True
            Else
                F.labo_0.Checked = False
            End If

            F.hentr1_1.Text = dr("mhe1")
            F.hsal1_1.Text = dr("mhs1")
            F.hentr2_1.Text = dr("mhe2")
            F.hsal2_1.Text = dr("mhs2")

            m1 = dr("ml")
            If m1 = 1 Then
                F.labo_1.Checked = True
            Else
                F.labo_1.Checked = False
            End If

            F.hentr1_2.Text = dr("xhe1")
            F.hsal1_2.Text = dr("xhs1")
            F.hentr2_2.Text = dr("xhe2")
            F.hsal2_2.Text = dr("xhs2")

            mm = dr("xl")
            If mm = 1 Then
                F.labo_2.Checked = True
            Else
                F.labo_2.Checked = False
            End If

            F.hentr1_3.Text = dr("jhe1")
            F.hsal1_3.Text = dr("jhs1")
            F.hentr2_3.Text = dr("jhe2")
            F.hsal2_3.Text = dr("jhs2")

            j = (dr("jl"))

            If j = 1 Then
                F.labo_3.Checked = True
            Else
                F.labo_3.Checked = False
            End If

            F.hentr1_4.Text = dr("vhe1")
            F.hsal1_4.Text = dr("vhs1")
            F.hentr2_4.Text = dr("vhe2")
            F.hsal2_4.Text = dr("vhs2")

            v = (dr("vl"))

            If v = 1 Then
                F.labo_4.Checked = True
            Else
                F.labo_4.Checked = False
            End If

            F.hentr1_5.Text = dr("she1")
            F.hsal1_5.Text = dr("shs1")
            F.hentr2_5.Text = dr("she2")
            F.hsal2_5.Text = dr("shs2")

            s = (dr("sl"))

            If s = 1 Then
                F.labo_5.Checked = True
            Else
                F.labo_5.Checked = False
            End If

            F.hentr1_6.Text = dr("dhe1")
            F.hsal1_6.Text = dr("dhs1")
            F.hentr2_6.Text = dr("dhe2")
            F.hsal2_6.Text = dr("dhs2")

            d = (dr("dl"))

            If d = 1 Then
                F.labo_6.Checked = True
            Else
                F.labo_6.Checked = False
            End If

            ' This clears only the local reference; the values already written stay on the form.
            F = Nothing
        End While

        dr.Close()
        dr = Nothing
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' The prompt language follows My.Settings.idioma: "1" is Spanish, "2" English, and any other
    ''' value falls back to Spanish.
    ''' </summary>
    Private Sub ElimiarBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElimiarBaseDeDatosToolStripMenuItem.Click
        Dim Input, sql, mensaje As String
        Select Case My.Settings.idioma
            Case "1"
                Input = InputBox("Por favor introduzca el codigo de confirmacion", "Password")
            Case "2"
                Input = InputBox("Please enter confirmation code", "Password")
            Case Else
                Input = InputBox("Por favor introduzca el codigo de confirmacion", "Password")
        End Select
        ' Only input equal to the text in inicio.nserie continues; any other input, including a
        ' cancelled box, shows the error message and changes nothing.
        If Input = inicio.nserie.Text Then
            If Not (DBCon Is Nothing) Then
                DBCon.Close()
            End If
            DBCon.Open()
            sql = "Drop database BS;"
            Dim cmd10 As New MySqlCommand
            cmd10.CommandText = sql
            cmd10.CommandType = CommandType.Text
            cmd10.Connection = DBCon
            cmd10.ExecuteNonQuery()
            DBCon.Close()

            ' Kill raises an error if this file does not exist, so it runs only when the file is there.
            If System.IO.File.Exists("c:\infoBS\bshubc.fdb") Then Kill("c:\infoBS\bshubc.fdb")

            ' After the message, End stops the whole application, because the BS database it uses
            ' has just been dropped.
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Base de Datos y Huellas Borrada")
                Case "2"
                    MsgBox("Database and Deleted Fingerprint")
                Case Else
                    MsgBox("Base de Datos y Huellas Borrada")
            End Select
            End
        Else
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Identificacion Erronea", MsgBoxStyle.Critical)
                Case "2"
                    MsgBox("Misidentification", MsgBoxStyle.Critical)
                Case Else
                    MsgBox("Identificacion Erronea", MsgBoxStyle.Critical)
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Stores the model of the first disk drive whose Model is non-empty in modelo_disco, then
    ''' derives the registration values from it. If no drive has a model, modelo_disco keeps the
    ''' last value read. On a WMI error the exception is logged, but PasaANumerosH still runs with
    ''' whatever modelo_disco holds.
    ''' </summary>
    Public Sub VolumeSerialNumber()
        Try
            Dim MIHDD As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            Dim M As ManagementObject
            For Each M In MIHDD.Get()
                ' The discoduro object only holds the type and model read from the current drive.
                Dim n As New discoduro
                n.Tipo = M("InterfaceType").ToString()
                n.Modelo = M("Model").ToString()
                modelo_disco = n.Modelo

                If n.Modelo <> "" Then
                    Exit For
                End If
            Next
        Catch ex As Exception
            gestion_de_error(ex.ToString)
            ADD_aVISO(ex.ToString)
        End Try
        PasaANumerosH(modelo_disco)
    End Sub

    ''' <summary>
    ''' Turns each character of texto into two hex digits and returns the first 30 of them, that is,
    ''' the first 15 characters. As a side effect, it writes the machine number and the key into the
    ''' registro form.
    ''' </summary>
    Public Function PasaANumerosH(ByVal texto As String) As String
        Dim numerosH, numerosHorquixote, Text As String
        Dim i As Long = 1
        numerosH = ""
        Dim L As Long
        L = Len(texto)

        For i = 1 To L
            Dim H As String
            ' Example: "A" has code 65, which is hex "41". A code below 16, such as 9, gives "9",
            ' which is padded to "09" so every character takes two digits.
            H = Hex(Asc(Mid(texto, i, 1)))
            If Len(H) = 1 Then
                H = "0" + H
            End If
            numerosH = numerosH + H
        Next i

        Text = Mid(numerosH, 1, 30)
        numerosHorquixote = numerosH
        Dim h1, h2, h3, h4, h5, h6, h7, h8 As Integer
        h1 = 999
        h2 = 999
        h3 = 999
        h4 = 999
        h5 = 999
        h6 = 999
        h7 = 999
        h8 = 999

        ' Each h starts at 999 and subtracts one digit, picked from a fixed position, times a
        ' constant. Val gives 0 for the letters A-F and for positions past the end of the string,
        ' so in those cases h stays 999. Example: a digit 5 at position 1 gives h1 = 999 - 5*73 =
        ' 634.
        h1 -= Val(Mid(numerosHorquixote, 1, 1)) * 73
        h2 -= Val(Mid(numerosHorquixote, 12, 1)) * 52
        h3 -= Val(Mid(numerosHorquixote, 3, 1)) * 5
        h4 -= Val(Mid(numerosHorquixote, 14, 1)) * 84
        h5 -= Val(Mid(numerosHorquixote, 25, 1)) * 13
        h6 -= Val(Mid(numerosHorquixote, 6, 1)) * 55
        h7 -= Val(Mid(numerosHorquixote, 27, 1)) * 90
        h8 -= Val(Mid(numerosHorquixote, 18, 1)) * 55

        ' The machine number is the eight values joined with dashes.
        registro.nmaquina.Text = h1 & "-" & h2 & "-" & h3 & "-" & h4 & "-" & h5 & "-" & h6 & "-" & h7 & "-" & h8

        Dim q1, q2, q3, q4 As String
        ' The q variables are Strings, so each sum is stored as text and converted back to a
        ' number by Hex. Example: h1 = 634 gives q1 = "711", and Hex("711") is "2C7".
        q1 = h1 + 77
        q2 = (h2 + 13 + (h3 + 13)) * 3
        q3 = h4 + 6 + (h6 - 241)
        q4 = h7 + (h8 * 3)

        registro.Label9.Text = "BSOF-" + Hex(q1) + "-" + Hex(q2) + "-" + Hex(q3) + "-" + Hex(q4)

        ' VolumeSerialNumber discards this return value; callers get the result through the
        ' registro controls.
        Return Text
    End Function

    Private Sub AcercaDeDCPRetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeDCPRetailToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Hides the window instead of minimizing it; clicking NotifyIcon1 shows it again.
    ''' </summary>
    Private Sub MinimizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizarToolStripMenuItem.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Each tray click toggles visibility, so one click hides the window and the next click
    ''' restores it.
    ''' </summary>
    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        If Me.Visible Then
            Me.Visible = False
        Else
            Me.Visible = True
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Opens the CHM help under AppPath\Resources. A failure is logged through gestion_de_error and
    ''' shown with a title in the language set by idioma.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Help.ShowHelp(Me, AppPath & "\Resources\Ayuda BSO.chm")
        Catch ex As Exception
            gestion_de_error(ex.ToString)
            Select Case My.Settings.idioma
                Case "1"
                    MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "2"
                    MessageBox.Show(ex.Message, "Error loading help", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        End Try
    End Sub

    Private Sub AcercaDeDCPRetailToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeDCPRetailToolStripMenuItem1.Click
        acercade.ShowDialog()
    End Sub

    Private Sub AyudaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.Click
        Try
            Help.ShowHelp(Me, AppPath & "\Resources\Ayuda BSO.chm")
        Catch ex As Exception
            gestion_de_error(ex.ToString)
            Select Case My.Settings.idioma
                Case "1"
                    MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "2"
                    MessageBox.Show(ex.Message, "Error loading help", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        End Try
    End Sub

    ''' <summary>
    ''' Button3 is disabled before registro is shown modally, so it stays disabled for that session
    ''' of the dialog.
    ''' </summary>
    Private Sub RegistrarDCPRetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarDCPRetailToolStripMenuItem.Click
        registro.Button3.Enabled = False
        registro.ShowDialog()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter
    End Sub

    ''' <summary>
    ''' Writes the grid to c:\Informes as CSV: a header of column Names, then one line per row, with
    ''' fields joined by ';'. It then opens the file with its associated application.
    ''' </summary>
    Public Function Exportar(ByVal datgr As DataGridView)
        Dim SaveFilename As String
        Dim numberofrows, numberofcolumns As Object
        Dim a, j As Object
        numberofrows = datgr.RowCount()
        numberofcolumns = datgr.ColumnCount()
        Dim ho As String = Now.ToString
        ' Slashes and colons from the current time are replaced because they are not allowed in
        ' Windows file names.
        ho = Replace(ho, "/", "-")
        ho = Replace(ho, ":", "-")

        SaveFilename = "c:\Informes\Informe - " + ho + ".csv"
        Try
            ' Deleting first matters because OpenWrite does not truncate, so leftover bytes from
            ' an older, longer file would remain. Errors are ignored, as is MkDir's error when the
            ' folder already exists.
            System.IO.File.Delete(SaveFilename)
        Catch
        End Try
        Try
            MkDir("c:\informes")
        Catch
        End Try

        Dim encabezado As Object
        Dim write As System.IO.Stream = System.IO.File.OpenWrite(SaveFilename)
        Dim fullWriter As New System.IO.StreamWriter(write, System.Text.Encoding.UTF8)
        For j = 0 To numberofcolumns - 1

            ' encabezado starts as Nothing, which & treats as an empty string, so the first name
            ' is not preceded by anything.
            encabezado = encabezado & datgr.Columns(j).Name & ";"
        Next
        ' Drops the trailing ';' left by the loop.
        encabezado = Mid(encabezado, 1, encabezado.ToString.Length - 1)
        fullWriter.WriteLine(encabezado)
        encabezado = Nothing
        ' RowCount includes the new-row placeholder when the grid allows adding rows; its cells
        ' are Nothing and become empty fields.
        For a = 0 To numberofrows - 1
            For j = 0 To numberofcolumns - 1
                ' Item takes the column index first, then the row index.
                encabezado = encabezado & datgr.Item(j, a).Value & ";"

            Next
            encabezado = Mid(encabezado, 1, encabezado.ToString.Length - 1)
            fullWriter.WriteLine(encabezado)
            encabezado = Nothing
        Next
        ' Closing flushes the UTF-8 writer so the file is complete before Process.Start opens it.
        fullWriter.Close()

        Try
            ' If opening the file fails, the error is logged and shown; the CSV stays on disk.
            Process.Start(SaveFilename)
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("El informe se guardo en la carpeta 'C:\Informes'")
                Case "2"
                    MsgBox("The report is saved in the folder 'C:\Informes'")
                Case Else
                    MsgBox("El informe se guardo en la carpeta 'C:\Informes'")
            End Select

        Catch ex As Exception
            gestion_de_error(ex.ToString)
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Function

    Private Sub ArchivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivoToolStripMenuItem.Click
    End Sub

    Private Sub MinimizarAIconoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizarAIconoToolStripMenuItem.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Sets m to 1 before showing msgseg modally; the other listing menus use 2, 3 and 4.
    ''' </summary>
    Private Sub AltaUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        m = 1
        msgseg.ShowDialog()
    End Sub

    Private Sub ListadoDeUsuariosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeUsuariosToolStripMenuItem1.Click
        m = 2
        msgseg.ShowDialog()
    End Sub

    ''' <summary>
    ''' The department, section and schedule lists and the grid are filled before listusu is shown,
    ''' because ShowDialog blocks until the dialog closes.
    ''' </summary>
    Sub listado_deusuarios_c()
        llenardepartamentos()
        llenarseccioneslistado()
        llenarhorarios()
        showgrid()
        listusu.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills departments and calls ultid3 before showing secciones modally.
    ''' </summary>
    Private Sub SeccionesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        llenardepartamentos()
        ultid3()
        secciones.ShowDialog()
    End Sub

    Private Sub ListadoDeFichajesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFichajesToolStripMenuItem.Click
        m = 3
        msgseg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the user list before listfich opens, so the dialog starts with current data.
    ''' </summary>
    Sub listadodefichajes_c()
        llenarusuarios()
        listfich.ShowDialog()
    End Sub


    ''' <summary>
    ''' Fills the user list before listacc opens, so the dialog starts with current data.
    ''' </summary>
    Sub listadodeaccesos_c()
        llenarusuarios()
        listacc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets m to 4 before showing msgseg modally.
    ''' </summary>
    Private Sub ListadoDeFichajesEmparejadosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeFichajesEmparejadosToolStripMenuItem1.Click
        m = 4
        msgseg.ShowDialog()
    End Sub


End Class
