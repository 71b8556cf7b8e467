''' <summary>
''' Listado de Fichajes: Form1.llenarusuarios fills usuarioslistados and Form1.showgrid4 fills
''' DataGrid4 from fichajes between fechalistados1 and fechalistados2.
''' </summary>
Public Class listfich
    ''' <summary>
    ''' f is the next grid row to print and c the column being drawn. f keeps its value between
    ''' PrintPage calls, so each page carries on where the last one stopped.
    ''' </summary>
    Dim f, c As Integer
    ''' <summary>
    ''' Row and column counts captured when printing starts. Because they are held as Object, loop
    ''' bounds such as Columnas - 1 are evaluated with late binding.
    ''' </summary>
    Dim Filas, Columnas As Object
    ''' <summary>
    ''' The grid being printed, set to DataGrid4 in Button3_Click.
    ''' </summary>
    Dim datgr As DataGridView

    ''' <summary>
    ''' Clicking the start-date box shows MC1; the date comes back through MC1_DateChanged.
    ''' </summary>
    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados1.KeyPress
        ' Typed characters are discarded, so the date only changes through the calendar.
        e.KeyChar = Chr(0)
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistados2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistados2.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' Writes the first selected day as yyyy-MM-dd. The report footer repeats this text.
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' showgrid4 fills DataGrid4. Export and print are enabled only after it returns.
        Form1.showgrid4()

        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Exportar(DataGrid4)
    End Sub

    ''' <summary>
    ''' Prints DataGrid4 on the printer named in Form1.impre. An empty name, or the current
    ''' language's word for "no printer", stops the print.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Select Case My.Settings.idioma
            Case "1"
                If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
                    MsgBox("Por favor, primero seleccione impresora")
                    Exit Sub
                End If
            Case "2"
                If Form1.impre.Text = "" Or Form1.impre.Text = "None" Then
                    MsgBox("Please first select printer")
                    Exit Sub
                End If
            Case Else
                If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
                    MsgBox("Por favor, primero seleccione impresora")
                    Exit Sub
                End If
        End Select

        datgr = DataGrid4
        ' The counts are taken here, so rows added to the grid after this point are not printed.
        Filas = datgr.RowCount
        Columnas = datgr.ColumnCount

        Dim prt As New System.Drawing.Printing.PrintDocument
        prt.PrinterSettings.PrinterName = Form1.impre.Text
        ' prt.Print calls prt_PrintPage once per page for as long as the handler sets
        ' HasMorePages.
        AddHandler prt.PrintPage, AddressOf prt_PrintPage

        Try
            prt.Print()
        Catch ex As Exception
            ' Any printing exception is reported with its full text, and the handler carries on to
            ' reset f.
            MsgBox(ex.ToString)
        End Try

        ' Resetting f after Print returns makes the next print start again at the first row.
        f = 0
    End Sub

    ''' <summary>
    ''' Draws one page in this order: title, company block, column headers, then rows from f until
    ''' yPos reaches 1100, then a footer at a fixed y of 1140.
    ''' </summary>
    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim yPos As Single = e.MarginBounds.Top
        Dim fuente, fuentereport, fuentetitulo As Font
        Dim interlineado As Single

        fuentetitulo = New Font("Arial", 14, FontStyle.Bold)
        fuentereport = New Font("Arial", 8, FontStyle.Bold)

        Select Case My.Settings.idioma
            Case "1"
                e.Graphics.DrawString("GarriNo - Listado de Fichajes", fuentetitulo, Brushes.Black, 130, 120)
            Case "2"
                e.Graphics.DrawString("GarriNo - List of Transfers", fuentetitulo, Brushes.Black, 130, 120)
            Case Else
                e.Graphics.DrawString("GarriNo - Listado de Fichajes", fuentetitulo, Brushes.Black, 130, 120)
        End Select

        fuente = New Font("Arial", 8, FontStyle.Regular)

        ' The company lines are read from the empresa form's fields. They are drawn at x 500, 15
        ' units apart, from y 35 to 80.
        e.Graphics.DrawString(empresa.nempresa.Text, fuente, Brushes.Black, 500, 35)
        e.Graphics.DrawString(empresa.nif.Text, fuente, Brushes.Black, 500, 50)
        e.Graphics.DrawString(empresa.direccion.Text, fuente, Brushes.Black, 500, 65)
        e.Graphics.DrawString(empresa.telefono.Text, fuente, Brushes.Black, 500, 80)

        ' The headers always start at y 175, replacing the margin top assigned above.
        yPos = 175
        ' posxcambio is the x of the next column. Column 0 is 30 wide, column 1 is 70, column 2 is
        ' 200 and each later one is 80. Starting from 10, columns begin at 10, 40, 110, 310, 390,
        ' 470.
        Dim posxcambio As Integer = 10

        For c = 0 To Columnas - 1
            e.Graphics.DrawString(datgr.Columns(c).Name, fuentereport, Brushes.Black, posxcambio, yPos)
            If c = 0 Then
                posxcambio = posxcambio + 30
            ElseIf c = 1 Then
                posxcambio = posxcambio + 70
            ElseIf c = 2 Then
                posxcambio = posxcambio + 200
            Else
                posxcambio = posxcambio + 80
            End If
        Next

        ' The header line advances by the height of the regular 8-point font, the same step used
        ' for each data row.
        yPos += fuente.GetHeight(e.Graphics)
        posxcambio = 10

        ' Stops when every captured row is printed or the page reaches y 1100. A page therefore
        ' holds about (1100 - 175) divided by one line height rows.
        While f < Filas And yPos < 1100

            For c = 0 To Columnas - 1
                ' Item takes the column first and the row second. Column c of row f is drawn at
                ' the current x.
                e.Graphics.DrawString(CStr(datgr.Item(c, f).Value), fuente, Brushes.Black, posxcambio, yPos)
                If c = 0 Then
                    posxcambio = posxcambio + 30
                ElseIf c = 1 Then
                    posxcambio = posxcambio + 70
                ElseIf c = 2 Then
                    posxcambio = posxcambio + 200
                Else
                    posxcambio = posxcambio + 80
                End If
            Next

            yPos += fuente.GetHeight(e.Graphics)
            posxcambio = 10

            ' Advancing f here is what carries over to the next PrintPage call.
            f = f + 1
        End While
        yPos += interlineado
        yPos += interlineado

        Select Case My.Settings.idioma
            Case "1"
                ' The footer goes at y 1140, below the 1100 row limit, on every page. It shows the
                ' print time and the date range from this form.
                e.Graphics.DrawString("Informe Generado por GarriNo  el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistados1.Text & " hasta el " & fechalistados2.Text, fuente, Brushes.Black, 10, 1140)
            Case "2"
                e.Graphics.DrawString("Report Generated by GarriNo the day: " & Now.ToString & " - Filter search from the " & fechalistados1.Text & " to " & fechalistados2.Text, fuente, Brushes.Black, 10, 1140)
            Case Else
                e.Graphics.DrawString("Informe Generado por GarriNo  el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistados1.Text & " hasta el " & fechalistados2.Text, fuente, Brushes.Black, 10, 1140)
        End Select

        yPos += fuente.GetHeight(e.Graphics)
        yPos += interlineado

        ' The test uses yPos after the footer's line height is added. So it is true whenever the
        ' row loop stopped at the 1100 limit.
        If yPos >= 1100 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the window. Any print already sent is not affected.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
