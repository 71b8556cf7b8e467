''' <summary>
''' Lets the user view two values held by Form1 and, after entering a code that matches
''' inicio.nserie.Text, edit and store them. Loading copies Form1.distri.Text and Form1.distrib into
''' TextBox2 and TextBox3. Button1 unlocks the boxes. Button2 passes them to
''' Form1.UPDATE_CONFIGURACION with keys "2" and "3", copies them back to Form1 and closes the form.
''' </summary>
Public Class frmdistri

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub distri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Text = Form1.distri.Text
        TextBox3.Text = Form1.distrib
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = inicio.nserie.Text Then
            TextBox2.Enabled = True
            TextBox3.Enabled = True
            Button2.Enabled = True
        Else
            ' Language setting "2" selects English, while "1" and any other value fall back to
            ' Spanish.
            Select Case My.Settings.idioma
                Case "1"
                    MsgBox("Codigo Erroneo")
                Case "2"
                    MsgBox("Wrong Code")
                Case Else
                    MsgBox("Codigo Erroneo")
            End Select
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Both values are stored before the boxes lock. If the first call throws, nothing after it
        ' runs.
        Form1.UPDATE_CONFIGURACION(TextBox2.Text, "2")
        Form1.UPDATE_CONFIGURACION(TextBox3.Text, "3")
        Select Case My.Settings.idioma
            Case "1"
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
            Case "2"
                MsgBox("Data saved", MsgBoxStyle.Information)
            Case Else
                MsgBox("Datos Guardados", MsgBoxStyle.Information)
        End Select

        TextBox2.Enabled = False
        TextBox3.Enabled = False
        Button2.Enabled = False
        ' Form1's copies are set to the same values just passed to UPDATE_CONFIGURACION, so the
        ' main form matches what was stored.
        Form1.distrib = TextBox3.Text
        Form1.distri.Text = TextBox2.Text
        ' Closed, not hidden: under Mono only a closed dialog enables the main window again. The
        ' boxes stay locked, so the code must be re-entered to edit.
        Me.Close()
    End Sub
End Class
