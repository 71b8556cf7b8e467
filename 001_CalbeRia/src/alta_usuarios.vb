''' <summary>
''' A user entry form: two calendar buttons write a picked date into text boxes as year-month-day,
''' and the save button checks the required fields before calling Form1.Guardar_alta, Form1.showgrid
''' and Form1.ultid. The setting idioma only chooses the language of the check messages. After a
''' save, every field goes back to its default, ready for the next entry. A separate button rewrites
''' the card number in Ntarjeta as "0x" text, shaped by the settings limitar_digitos, limit_digitos
''' and invertir_digitos.
''' </summary>
Public Class alta_usuarios

    ''' <summary>
    ''' Shows the MC2 calendar. Picking a date fills fecha_hasta, and losing focus hides the
    ''' calendar again.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MC2.Visible = True
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        ' e.Start is the first day of the selection. For example, 31 December 2099 becomes
        ' "2099-12-31", the same form the save handler uses when it resets this field.
        fecha_hasta.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Shows the mc1 calendar, which fills falta the same way as MC2 fills fecha_hasta.
        mc1.Visible = True
    End Sub

    Private Sub mc1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc1.DateChanged
        falta.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A closed modal dialog is only hidden, so the same instance is shown again, not rebuilt.
        Me.Close()
    End Sub

    Private Sub departamento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged
        ' This runs on every change of department, including the reset to index 0 after a save
        ' whenever that changes the selection.
        Call Form1.llenarsecciones3()
    End Sub

    Private Sub guar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guar.Click
        ' The checks are the same in every branch except for the message text, and any idioma
        ' other than "1" or "2" gets the Spanish messages. The first check that fails shows its
        ' message and exits, so nothing is saved.
        Select Case My.Settings.idioma
            Case "1"
                '0
                If (nombre.Text = "") Then
                    MsgBox("Introduzca Nombre")
                    Exit Sub
                End If

                '1
                If (departamento.SelectedIndex = 0 Or departamento.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                '2
                If (horario.SelectedIndex = 0 Or horario.SelectedIndex < 0) Then
                    MsgBox("Seleccione Horario")
                    Exit Sub
                End If

                '3
                If (fecha_hasta.Text = "") Then
                    MsgBox("Introduzca fecha de baja simbolica, por ejemplo 31-12-2099")
                    Exit Sub
                End If
            Case "2"
                '0
                If (nombre.Text = "") Then
                    MsgBox("Enter Name")
                    Exit Sub
                End If

                '1
                If (departamento.SelectedIndex = 0 Or departamento.SelectedIndex < 0) Then
                    MsgBox("Select Department")
                    Exit Sub
                End If
                '2
                If (horario.SelectedIndex = 0 Or horario.SelectedIndex < 0) Then
                    MsgBox("Select Schedule")
                    Exit Sub
                End If

                '3
                If (fecha_hasta.Text = "") Then
                    MsgBox("Introduzca fecha de baja simbolica, por ejemplo 31-12-2099")
                    Exit Sub
                End If
            Case Else
                If (nombre.Text = "") Then
                    MsgBox("Introduzca Nombre")
                    Exit Sub
                End If

                '1
                If (departamento.SelectedIndex = 0 Or departamento.SelectedIndex < 0) Then
                    MsgBox("Seleccione Departamento")
                    Exit Sub
                End If
                '2
                If (horario.SelectedIndex = 0 Or horario.SelectedIndex < 0) Then
                    MsgBox("Seleccione Horario")
                    Exit Sub
                End If

                '3
                If (fecha_hasta.Text = "") Then
                    MsgBox("Introduzca fecha de baja simbolica, por ejemplo 2099-12-31")
                    Exit Sub
                End If
        End Select
        ' This is reached only when all four checks pass. The Form1 calls run in this order before
        ' the fields are reset, and Form1.ultid runs once more after the reset.
        Call Form1.Guardar_alta()
        Call Form1.showgrid()
        Call Form1.ultid()
        cod.Text = ""
        nombre.Text = ""
        telefono.Text = ""
        email.Text = ""
        falta.Text = "1990-01-01"
        fecha_hasta.Text = "2099-12-31"
        departamento.SelectedIndex = 0
        seccion.SelectedIndex = 0
        horario.SelectedIndex = 0
        CARGO.Text = ""
        INFOEXTRA.Text = ""
        Ntarjeta.Text = ""
        dni.Text = ""
        Call Form1.ultid()
    End Sub

    ''' <summary>
    ''' Hiding the calendar when it loses focus means it stays open only while it is in use.
    ''' </summary>
    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub mc1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mc1.LostFocus
        mc1.Visible = False
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Text that already starts with a lowercase "0x" is left alone, so a second click does not
        ' convert it again.
        If (Mid(Ntarjeta.Text, 1, 2) = "0x") Then
            Exit Sub
        End If
        Dim l As String = Ntarjeta.Text 'string original
        Dim ilen As Integer = Len(l) 'longitud del string
        ' Lowercasing comes before trimming and the prefix, so any hex letters come out lowercase.
        l = l.ToLower() 'convierte a minusculas
        ' Keeps only the last limit_digitos characters. For example, with 10 characters and a
        ' limit of 8, it keeps characters 3 to 10; a shorter text is kept whole.
        If (My.Settings.limitar_digitos = "1") Then
            l = Microsoft.VisualBasic.Right(l, CInt(My.Settings.limit_digitos))
        End If
        ' Reverses the order of the last four character pairs. For example, "12345678" becomes
        ' "0x78563412". A text shorter than 8 is first padded with leading zeros, and the offsets
        ' use the length after any trimming.
        If (My.Settings.invertir_digitos = "1") Then
            l = l.PadLeft(8, "0"c) : ilen = Len(l)
            Ntarjeta.Text = ("0x") + ((Mid(l, ilen - 1, 2))) + ((Mid(l, ilen - 3, 2))) + ((Mid(l, ilen - 5, 2))) + ((Mid(l, ilen - 7, 2)))
        Else
            ' Without inversion there is no padding: the text is only prefixed, so "ABCD" gives
            ' "0xabcd".
            Ntarjeta.Text = ("0x") + l
        End If
    End Sub
End Class
