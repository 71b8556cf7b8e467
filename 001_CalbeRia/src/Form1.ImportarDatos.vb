' Menu handlers for importing terminal data. One hands off to importar_usuarios_term1. The other
' queries every row of confiterminales over the shared DBCon3 connection. For each row it logs a
' progress line in dat.ListBox1, shows dat, enables Timer9 and calls traer_Datos_de_terminal with
' that row's id, ip, pass and port.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports zkemkeeper
Imports System.Web.HttpUtility
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "IMPORTAR DATOS"

    Private Sub ImportarUsuariosDelTerminal1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarUsuariosDelTerminal1ToolStripMenuItem.Click
        importar_usuarios_term1()
    End Sub

    Private Sub ImportarDatosDeTodosLosTerminalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarDatosDeTodosLosTerminalesToolStripMenuItem.Click
        Dim DBCommand3 As New MySql.Data.MySqlClient.MySqlCommand
        Dim DBReader3 As System.Data.IDataReader

        ' Closing first lets the following Open succeed when earlier code left the shared
        ' connection open.
        If DBCon3 IsNot Nothing Then
            DBCon3.Close()
        End If
        DBCon3.Open()
        DBCommand3.Connection = DBCon3
        DBCommand3.CommandText = "SELECT * FROM confiterminales;"

        DBCommand3.CommandType = CommandType.Text
        Try
            DBReader3 = DBCommand3.ExecuteReader()
        Catch ex As Exception
            ADD_aVISO("Error " & ex.ToString())
            Exit Sub
        End Try
        While DBReader3.Read
            ip1.Text = CStr(DBReader3("ip"))
            ' An empty ip skips only the log line and the timer; the row still reaches
            ' traer_Datos_de_terminal.
            If ip1.Text <> "" Then
                Dim i As String
                i = My.Settings.idioma
                ' A setting of "2" gives English text; "1" or any other value gives Spanish.
                If i = "1" Then
                    dat.ListBox1.Items.Add("Importando datos del terminal " & DBReader3("id") & " -> " & DBReader3("descripcion") & " - " & DBReader3("ip"))
                ElseIf i = "2" Then
                    dat.ListBox1.Items.Add("Importing data from terminal " & DBReader3("id") & " -> " & DBReader3("descripcion") & "-" & DBReader3("ip"))
                Else
                    dat.ListBox1.Items.Add("Importando datos del terminal " & DBReader3("id") & " -> " & DBReader3("descripcion") & " - " & DBReader3("ip"))
                End If
                dat.Show()
                Timer9.Enabled = True
            End If
            traer_Datos_de_terminal(CStr(DBReader3("id")), CStr(DBReader3("ip")), CStr(DBReader3("pass")), CStr(DBReader3("port")))
        End While
        DBReader3.Close()
        DBReader3 = Nothing
        DBCon3.Close()

    End Sub

#End Region
End Class
