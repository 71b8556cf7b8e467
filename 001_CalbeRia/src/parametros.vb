''' <summary>
''' Editor for the general and terminal parameters kept in table configuracion (records 5-9, 12-19
''' and 23-25). Form1.llenarterminales and Form1.carparam fill it before it is shown.
''' </summary>
Public Class parametros

    ''' <summary>
    ''' Writes every field to its configuracion record, one call per record, with no validation.
    ''' Records 10, 11 and 20-22 are not touched here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.UPDATE_CONFIGURACION(TextBox1.Text, 5)
        ' Combos are stored as their SelectedIndex in text form, so the value is the item's
        ' position. The third item is saved as "2", and a combo with nothing selected saves "-1".
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox9.SelectedIndex), 6)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox10.SelectedIndex), 7)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox11.SelectedIndex), 8)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox12.SelectedIndex), 9)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox1.SelectedIndex), 12)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox2.SelectedIndex), 13)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox3.SelectedIndex), 14)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox4.SelectedIndex), 15)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox5.SelectedIndex), 16)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox6.SelectedIndex), 17)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox7.SelectedIndex), 18)
        Form1.UPDATE_CONFIGURACION(CStr(ComboBox8.SelectedIndex), 19)
        ' Text boxes are stored exactly as typed, including empty text.
        Form1.UPDATE_CONFIGURACION(TextBox2.Text, 23)
        Form1.UPDATE_CONFIGURACION(TextBox3.Text, 24)
        Form1.UPDATE_CONFIGURACION(TextBox4.Text, 25)
        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
            Case "2"
                MsgBox("Data Saved", MsgBoxStyle.Information)
            Case Else
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Closing does not save, so edits made since the last Button1 click are lost.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
