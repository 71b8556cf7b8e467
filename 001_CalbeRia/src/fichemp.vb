''' <summary>
''' Windows form that filters, builds, exports and prints a list of paired clock records taken from
''' DataGrid4. Two date boxes accept input only from their pop-up calendars, which write yyyy-MM-dd
''' text. The department and section lists pass their leading codes to Form1 so it can refill the
''' section and user lists. Button1 has Form1 build the temporary table and then enables export and
''' print. Printing shares the form-level row cursor f between Button3_Click_1 and prt_PrintPage, so
''' a long grid continues across pages and then restarts from row 0.
''' </summary>
Public Class fichemp

    ''' <summary>
    ''' Clicking the first date box shows calendar MC1; choosing a day fills the box, and the
    ''' calendar hides again when it loses focus.
    ''' </summary>
    Private Sub fechalistados1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.Click

        MC1.Visible = True

    End Sub

    ''' <summary>
    ''' Setting KeyChar to Chr(0) throws away every typed key, so the box only ever holds text
    ''' written by MC1_DateChanged.
    ''' </summary>
    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp1.KeyPress

        e.KeyChar = Chr(0)

    End Sub

    Private Sub fechalistados1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.TextChanged

    End Sub

    ''' <summary>
    ''' Shows MC2 for the second date box, working the same way as the first.
    ''' </summary>
    Private Sub fechalistados2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.Click

        MC2.Visible = True

    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp2.KeyPress

        e.KeyChar = Chr(0)

    End Sub

    Private Sub fechalistados2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.TextChanged

    End Sub

    ''' <summary>
    ''' e.Start is the first day of the selection, written as a four-digit year, then a two-digit
    ''' month and day, joined by hyphens. The footer of the printed report repeats this text as its
    ''' lower bound.
    ''' </summary>
    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged

        Me.fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged

        Me.fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")

    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus

        MC1.Visible = False

    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus

        MC2.Visible = False

    End Sub
    ''' <summary>
    ''' Blocking typed keys means a user can only be picked from the list.
    ''' </summary>
    Private Sub usuariosempa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles usuariosempa.KeyPress

        e.KeyChar = Chr(0)

    End Sub

    Private Sub usuariosempa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usuariosempa.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Form1 builds the temporary table that fills DataGrid4, and export and print are enabled only
    ''' after this call returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.creartablatempfichajesemparaejados()
        Button2.Enabled = True
        Button3.Enabled = True

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub DataGrid4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Exports the same grid that Button3 prints.
        Form1.Exportar(DataGrid4)

    End Sub

    Private Sub fichemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' idioma "2" checks for the English placeholder "None", and any other value behaves like "1".
    ''' An empty printer name or the placeholder stops the print before any page is requested.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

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

        ' PrintPage runs once per page and reads the grid and its size from these fields instead
        ' of from parameters.
        datgr = DataGrid4
        Filas = datgr.RowCount
        Columnas = datgr.ColumnCount

        ' Print raises PrintPage repeatedly until a page sets HasMorePages to False. Any exception
        ' is shown in a message box.
        Dim prt As New System.Drawing.Printing.PrintDocument
        prt.PrinterSettings.PrinterName = Form1.impre.Text
        AddHandler prt.PrintPage, AddressOf prt_PrintPage
        Try
            prt.Print()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Resetting the cursor here makes the next print start again at the first row, even after
        ' a failed print.
        f = 0

    End Sub

    ''' <summary>
    ''' f is the next grid row to print and survives from one page to the next. c is the column
    ''' index used by the page loops.
    ''' </summary>
    Dim f As Integer
    Dim c As Integer
    Dim ft As Integer
    Dim ct As Integer
    Dim Filas
    Dim Columnas
    Dim datgr As DataGridView

    ''' <summary>
    ''' Each page redraws the logo, title, company details and column headers, then prints rows from
    ''' f onward while posy stays below 1100. It closes with a totals line and a footer at fixed
    ''' positions.
    ''' </summary>
    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim posy As Single = e.MarginBounds.Top
        Dim posx As Single = e.MarginBounds.Left
        Dim margen As Single
        Dim col() As String
        Dim fuente As Font
        Dim fuente2 As Font
        Dim lineas As Integer
        Dim posy_lineas As Integer
        Dim punto As System.Drawing.PointF
        punto = New System.Drawing.PointF
        fuente = New Font("Arial", 14, FontStyle.Bold)
        fuente2 = New Font("Arial", 8, FontStyle.Bold)
        ' The logo is read from the Resources folder beside the executable on every page and
        ' released at the end of the page.
        Dim imagen As Image = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath(), "Resources", "logotipo2.jpg"))

        punto.X = 15.0F : punto.Y = 15.0F
        e.Graphics.DrawImage(imagen, punto)

        Select Case My.Settings.idioma
            Case "1"
                e.Graphics.DrawString("GarriNo - Listado de Fichajes Emparejados", fuente, Brushes.Black, 130, 120)
            Case "2"
                e.Graphics.DrawString("GarriNo - Transfers Listing Matched", fuente, Brushes.Black, 130, 120)
            Case Else
                e.Graphics.DrawString("GarriNo - Listado de Fichajes Emparejados", fuente, Brushes.Black, 130, 120)
        End Select

        ' margen is never assigned, so it adds 0. Header rows and company lines use fixed
        ' coordinates, and posy is set to 175 before the table, so these increments do not move
        ' anything.
        posy += fuente.GetHeight(e.Graphics)
        posy += margen

        fuente.Dispose()
        fuente = New Font("Arial", 8, FontStyle.Regular)
        e.Graphics.DrawString(empresa.nempresa.Text, fuente, Brushes.Black, 500, 35)
        posy += fuente.GetHeight(e.Graphics)
        posy += margen

        e.Graphics.DrawString(empresa.nif.Text, fuente, Brushes.Black, 500, 50)
        posy += fuente.GetHeight(e.Graphics)
        posy += margen

        e.Graphics.DrawString(empresa.direccion.Text, fuente, Brushes.Black, 500, 65)
        posy += fuente.GetHeight(e.Graphics)
        posy += margen

        e.Graphics.DrawString(empresa.telefono.Text, fuente, Brushes.Black, 500, 80)
        posy += fuente.GetHeight(e.Graphics)
        posy += margen


        'dibujamos las cabeceras del datagrid en la impresora
        lineas = 0
        posy_lineas = 175
        posy = 175
        posx = 10

        ' The first ten columns get fixed short labels. Any further column shows the grid's own
        ' column name.
        For c = 0 To Columnas - 1

            Select Case c
                Case 0
                    e.Graphics.DrawString("ID", fuente2, Brushes.Black, posx, posy) ' lo dibujamos con la fuente que hemos declarado anteriormente
                Case 1
                    e.Graphics.DrawString("Cod Usu", fuente2, Brushes.Black, posx, posy)
                Case 2
                    e.Graphics.DrawString("Usuario", fuente2, Brushes.Black, posx, posy)
                Case 3
                    e.Graphics.DrawString("Fecha", fuente2, Brushes.Black, posx, posy)
                Case 4
                    e.Graphics.DrawString("Entrada", fuente2, Brushes.Black, posx, posy)
                Case 5
                    e.Graphics.DrawString("Salida", fuente2, Brushes.Black, posx, posy)
                Case 6
                    e.Graphics.DrawString("H. Traba", fuente2, Brushes.Black, posx, posy)
                Case 7
                    e.Graphics.DrawString("Tot. H Traba", fuente2, Brushes.Black, posx, posy)
                Case 8
                    e.Graphics.DrawString("H. Labo", fuente2, Brushes.Black, posx, posy)
                Case 9
                    e.Graphics.DrawString("H. Extra", fuente2, Brushes.Black, posx, posy)

                Case Else
                    e.Graphics.DrawString(datgr.Columns(c).Name, fuente2, Brushes.Black, posx, posy)
            End Select
            ' Column widths are 30, 65 and 200 for columns 0 to 2 and 70 for the rest. Column 3
            ' therefore starts at x = 10+30+65+200 = 305, and column 4 starts at 375.
            If c = 0 Then
                posx = posx + 30
            ElseIf c = 1 Then
                posx = posx + 65
            ElseIf c = 2 Then
                posx = posx + 200
            Else
                posx = posx + 70
            End If
        Next

        posy += fuente.GetHeight(e.Graphics)

        posy_lineas = posy_lineas + 15
        posx = 10
        col = Nothing

        'dibujamos el resto de filas y columnas del datagrid
        While f < Filas And posy < 1100
            For c = 0 To Columnas - 1
                Try
                    ' Any exception while drawing a cell is swallowed, so that cell stays blank
                    ' and the row continues with the next column.
                    e.Graphics.DrawString(datgr.Item(c, f).Value, fuente, Brushes.Black, posx, posy)
                Catch
                End Try
                If c = 0 Then
                    posx = posx + 30
                ElseIf c = 1 Then
                    posx = posx + 65
                ElseIf c = 2 Then
                    posx = posx + 200
                Else
                    posx = posx + 70
                End If
            Next
            posy += fuente.GetHeight(e.Graphics)
            lineas += 1
            posy_lineas += 15
            col = Nothing
            posx = 10
            f += 1

        End While

        posy += margen

        posy += margen
        ' The three total text boxes are printed on one line on every page, not only the last.
        e.Graphics.DrawString(tretraso.Text & " - " & tanticipo.Text & " - " & thoras.Text, fuente, Brushes.Black, 10, 1120)
        posy += fuente.GetHeight(e.Graphics)
        posy += margen

        Select Case My.Settings.idioma
            Case "1"
                ' The footer shows when the page was printed and the raw text of both date boxes.
                ' It is empty if no date was picked.
                e.Graphics.DrawString("Informe Generado por GarriNo  el dia: " & Now.ToString & " - Filtro de busqueda desde el " & Me.fechalistadosemp1.Text & " hasta el " & Me.fechalistadosemp2.Text, fuente, Brushes.Black, 10, 1140)
            Case "2"
                e.Graphics.DrawString("Report Generated by GarriNo the day:" & Now.ToString & "- Filter search from the" & Me.fechalistadosemp1.Text & "to" & Me.fechalistadosemp2.Text, fuente, Brushes.Black, 10, 1140)
            Case Else
                e.Graphics.DrawString("Informe Generado por GarriNo  el dia: " & Now.ToString & " - Filtro de busqueda desde el " & Me.fechalistadosemp1.Text & " hasta el " & Me.fechalistadosemp2.Text, fuente, Brushes.Black, 10, 1140)
        End Select

        posy += fuente.GetHeight(e.Graphics)
        posy += margen

        ' Asks for another page whenever the row area reached 1100 with rows left over. They are
        ' printed on the next call, starting from f.
        If f < Filas Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The image and both fonts are created fresh for each page and released here before the
        ' next page.
        imagen.Dispose()
        fuente.Dispose() : fuente2.Dispose()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Close ends ShowDialog; a modal form is not disposed, so its filter values remain for the
        ' next time it is shown.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The department code is the text before the first space, so "12 Sales" gives "12". With no
    ''' space, usuarioadeparta stays Nothing. Form1 refills the sections first, and the section is
    ''' read only after that refill.
    ''' </summary>
    Private Sub departamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged

        Dim usuarioadeparta As String = Nothing
        Dim usuarioaseccion As String = Nothing
        Dim longitud As Integer = Len(departamento.SelectedItem.ToString())
        For i As Integer = 1 To longitud
            Dim caracter As String = Mid(departamento.SelectedItem.ToString, i, 1)
            If caracter = " " Then
                Dim b As Integer = i - 1
                usuarioadeparta = Mid(departamento.SelectedItem.ToString, 1, b)
                Exit For
            End If
        Next
        Form1.llenarsecciones_list_fichajes(usuarioadeparta)

        ' If no section is selected after the refill, SelectedItem is Nothing, so ToString throws,
        ' and the catch sends "0" as the section.
        Try
            Dim longitud2 As Integer = Len(seccion.SelectedItem.ToString())
            For i As Integer = 1 To longitud2
                Dim caracter As String = Mid(seccion.SelectedItem.ToString, i, 1)
                If caracter = " " Then
                    Dim b As Integer = i - 1
                    usuarioaseccion = Mid(seccion.SelectedItem.ToString, 1, b)
                    Exit For
                End If
            Next
        Catch
            usuarioaseccion = "0"
        End Try

        ' Refills the user list limited to the chosen department and section codes.
        Form1.llenarusuarios_limitado(usuarioadeparta, usuarioaseccion)

    End Sub

    ''' <summary>
    ''' Uses the same before-the-first-space extraction as the department handler, but has no catch.
    ''' It therefore needs both a department and a section selected, or ToString on a Nothing item
    ''' throws.
    ''' </summary>
    Private Sub seccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seccion.SelectedIndexChanged

        Dim usuarioadeparta As String = Nothing
        Dim usuarioaseccion As String = Nothing
        Dim longitud As Integer = Len(departamento.SelectedItem.ToString())
        For i As Integer = 1 To longitud
            Dim caracter As String = Mid(departamento.SelectedItem.ToString, i, 1)
            If caracter = " " Then
                Dim b As Integer = i - 1
                usuarioadeparta = Mid(departamento.SelectedItem.ToString, 1, b)
                Exit For
            End If
        Next

        Dim longitud2 As Integer = Len(seccion.SelectedItem.ToString())
        For i As Integer = 1 To longitud2
            Dim caracter As String = Mid(seccion.SelectedItem.ToString, i, 1)
            If caracter = " " Then
                Dim b As Integer = i - 1
                usuarioaseccion = Mid(seccion.SelectedItem.ToString, 1, b)
                Exit For
            End If
        Next

        Form1.llenarusuarios_limitado(usuarioadeparta, usuarioaseccion)

    End Sub
End Class
