' Gives Form1 handlers for its menu items and timers. One handler asks the user to describe an
' error, in the language set by My.Settings.idioma, and passes the text to gestion_de_error.
' Another stores the chosen invoice printer both in the user settings and through
' insertar_Configuracion. Timer5 makes the iad control blink. Timer4 queries a device through
' HwDevComm_h.HwDev_Execute and writes the returned records, or the error code, into Text1.
Imports System.Data.OleDb
Imports System.Convert
Imports System.Data.SqlClient
Imports System
Imports System.Management
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Web.HttpUtility

Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Data.OleDb.OleDbParameter
Imports System.Data.OleDb.OleDbConnection
Imports System.Drawing.Imaging

Partial Public Class Form1

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub NotificarDeUnErrorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotificarDeUnErrorToolStripMenuItem.Click

        Dim descripcion As String
        Dim t As String
        Dim msj As String
        ' Value "2" gets English text. "1" and every other value, including an unset setting, get
        ' the same Spanish prompt.
        Select Case My.Settings.idioma
            Case "1"
                t = "Notificar un Error"
                msj = "Describa por favor que operacion estaba realizando cuando aparecio el error." + vbNewLine + _
    "Describanos que Error le aparecio. " & vbNewLine _
    + "Su error quedará archivado en nuestra 'Area Privada', podra acceder para ver su evolucion."
                descripcion = InputBox(msj, t)
            Case "2"
                t = " Error Report "
                msj = "Please describe what operation was performing when the error occurred." + vbNewLine + _
    "Error Describe it appeared." & vbNewLine _
    + "Your mistake will be archived in our 'Private Area', you can access to see their evolution . "
                descripcion = InputBox(msj, t)
            Case Else
                t = "Notificar un Error"
                msj = "Describa por favor que operacion estaba realizando cuando aparecio el error." + vbNewLine + _
    "Describanos que Error le aparecio. " & vbNewLine _
    + "Su error quedará archivado en nuestra 'Area Privada', podra acceder para ver su evolucion."
                descripcion = InputBox(msj, t)
        End Select
        ' Whatever text the InputBox returns is passed on unchanged, with no check of its content.
        gestion_de_error(descripcion)
    End Sub

    Private Sub ImpresoraDePartesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraDePartesToolStripMenuItem.Click
        If prtDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Applies the chosen printer to PrintDocument1 for this session. The following lines
            ' keep the printer name in settings, show it in impre and record it under the key
            ' "imp_f.dp".
            PrintDocument1.PrinterSettings = prtDialog.PrinterSettings
            My.Settings.IMPRESORA_FACTURAS = prtDialog.PrinterSettings.PrinterName
            impre.Text = prtDialog.PrinterSettings.PrinterName
            My.Settings.Save()
            insertar_Configuracion("imp_f.dp", My.Settings.IMPRESORA_FACTURAS, True)
        End If
    End Sub

    Private Sub EmpresaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpresaToolStripMenuItem.Click
        empresa.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each tick flips the visibility of iad, so it blinks with a period of two timer intervals.
    ''' </summary>
    Private Sub Timer5_Tick_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        If iad.Visible Then
            iad.Visible = False
        Else
            iad.Visible = True
        End If
    End Sub

    Private Sub msgIAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msgIAD.Click

    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        ' Clearing Text1 first means each tick shows only the latest device reply.
        Text1.Text = ""
        Dim comando As String, dispositivo As String
        Dim idDispositivo As String = "1"
        dispositivo = "DeviceInfo(dev_id = """ + idDispositivo + """ dev_type = ""HW_HDCP"" comm_type = ""ip"" ip_address = ""192.168.0.102"" commukey = """")"
        ' Requests the records between the two fixed times given in the command.
        comando = "GetRecord(start_time= ""1900-01-01 00:00:00"" end_time= ""2099-12-31 24:00:00"")"
        Dim resultado As Short
        Dim registros As String
        Dim respuesta As String = Nothing
        Dim longitud As Integer = 0
        resultado = HwDevComm_h.HwDev_Execute(dispositivo, Len(dispositivo), comando, Len(comando), respuesta, longitud, 0)
        ' A result of 0 is treated as success. Any other value is shown as "error" followed by the
        ' code.
        If resultado = 0 Then
            ' The reply prefix is skipped by its length. With id "1", Mid starts at character 36
            ' and takes Len(respuesta) - 36 characters.
            registros = Mid(respuesta, 35 + Len(idDispositivo), Len(respuesta) - (35 + Len(idDispositivo)))
            Text1.Text = Text1.Text + vbCrLf + registros
            ' Appends the position of the first "name" in Text1, or 0 when it does not occur.
            Text1.Text = Text1.Text + vbCrLf + CStr(InStr(Text1.Text, "name"))
        Else
            Text1.Text = Text1.Text + vbCrLf + "error " + CStr(CInt(resultado))
        End If
    End Sub
End Class
