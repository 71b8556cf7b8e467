' Prints and exports the rows of DataGrid4, with a footer naming the date range picked through two
' read-only text boxes. Button1 has Form1 build the data, then enables export (Button2) and
' printing (Button3). Printing first checks the printer chosen in Form1.impre and stores the grid
' and its row and column counts in fields. It then runs a PrintDocument whose PrintPage handler
' draws a logo, a title, company details, column headers and as many rows as fit on the page. The
' field f is the row cursor that carries progress from one page to the next.
Imports System.Drawing.Printing

Public Class fichtotal
    ''' <summary>
    ''' f is the next grid row to print; as a field it survives between PrintPage calls, so each
    ''' page continues where the previous one stopped, and Button3 resets it to 0 once printing
    ''' ends.
    ''' </summary>
    Dim f, c, ft, ct As Integer
    ''' <summary>
    ''' Row and column counts taken by Button3 just before printing; PrintPage loops against these
    ''' rather than the live grid.
    ''' </summary>
    Dim Filas, Columnas As Object
    Dim datgr As DataGridView

    Private Sub fechalistados1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistados1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp1.KeyPress
        ' Discards every typed character, so the box text changes only through the MC1 DateChanged
        ' handler below.
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub fechalistados1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp1.TextChanged
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fechalistadosemp2.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub fechalistados2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fechalistadosemp2.TextChanged
    End Sub

    Private Sub MC1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged
        ' Writes the start of the selected range as year-month-day text; the printed footer
        ' repeats this text as the filter start.
        fechalistadosemp1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged
        fechalistadosemp2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus
        MC1.Visible = False
    End Sub

    Private Sub MC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC2.LostFocus
        MC2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Form1 builds the data for the grid; export and print are enabled only after this call
        ' returns without throwing.
        Form1.creartablatempfichajestotales()

        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub DataGrid4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Exportar(DataGrid4) 'Exportar a excel
    End Sub


    Private Sub fichemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' A printer must be chosen before printing; the placeholder text checked depends on the
        ' language setting, and "1" and any unknown value both check the Spanish placeholder.
        If My.Settings.idioma = "1" Then
            If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
                MsgBox("Por favor, primero seleccione impresora")
                Exit Sub
            Else
            End If
        ElseIf My.Settings.idioma = "2" Then
            If Form1.impre.Text = "" Or Form1.impre.Text = "None" Then
                MsgBox("Please first select printer")
                Exit Sub
            Else
            End If
        Else
            If Form1.impre.Text = "" Or Form1.impre.Text = "Ninguna" Then
                MsgBox("Por favor, primero seleccione impresora")
                Exit Sub
            Else
            End If
        End If

        datgr = DataGrid4
        ' Counts are read once here, so every page of one print job uses the same bounds.
        Filas = datgr.RowCount
        Columnas = datgr.ColumnCount


        Dim prt As New Drawing.Printing.PrintDocument
        prt.PrinterSettings.PrinterName = Form1.impre.Text
        ' PrintPage is raised once per page until the handler sets HasMorePages to False.
        AddHandler prt.PrintPage, AddressOf prt_PrintPage

        Try
            ' Print returns after all pages are produced, so resetting f afterwards is safe; any
            ' exception, including one thrown inside PrintPage, is shown in full instead of
            ' propagating.
            prt.Print()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


        ' Returns the row cursor to the first row for the next print job.
        f = 0
    End Sub
    Private Sub prt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)


        Dim yPos As Single = e.MarginBounds.Top
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim texto As PointF
        Dim fuente, fuentereport, fuentetitulo As Font
        Dim imagen As Image
        Dim interlineado As Single


        texto = New PointF()
        fuentetitulo = New Font("Arial", 14, FontStyle.Bold)
        fuentereport = New Font("Arial", 8, FontStyle.Bold)
        ' The logo is loaded from the Resources folder beside the executable on every page and
        ' disposed at the end of the handler; a missing file throws into the Try around prt.Print.
        imagen = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Resources", "logotipo2.jpg"))


        texto.X = 15
        texto.Y = 15

        e.Graphics.DrawImage(imagen, texto)


        Select Case My.Settings.idioma

            Case "1"
                e.Graphics.DrawString("GarriNo - Listado de Fichajes Totales", fuentetitulo, Brushes.Black, 130, 120)
            Case "2"
                e.Graphics.DrawString("GarriNo - Total Transfers Listing", fuentetitulo, Brushes.Black, 130, 120)
            Case Else
                e.Graphics.DrawString("GarriNo - Listado de Fichajes Totales", fuentetitulo, Brushes.Black, 130, 120)
        End Select

        yPos += fuentetitulo.GetHeight(e.Graphics)
        yPos += interlineado


        fuente = New Font("Arial", 8, FontStyle.Regular)

        ' Company details are read from text boxes on the empresa form and drawn at fixed
        ' coordinates in the upper right.
        e.Graphics.DrawString(empresa.nempresa.Text, fuente, Brushes.Black, 500, 35)
        yPos += fuente.GetHeight(e.Graphics)
        yPos += interlineado

        e.Graphics.DrawString(empresa.nif.Text, fuente, Brushes.Black, 500, 50)
        yPos += fuente.GetHeight(e.Graphics)
        yPos += interlineado

        e.Graphics.DrawString(empresa.direccion.Text, fuente, Brushes.Black, 500, 65)
        yPos += fuente.GetHeight(e.Graphics)
        yPos += interlineado


        e.Graphics.DrawString(empresa.telefono.Text, fuente, Brushes.Black, 500, 80)
        yPos += fuente.GetHeight(e.Graphics)
        yPos += interlineado

        Dim fila As Integer = 0

        Dim posycambio As Integer = 175
        ' The table always starts at y 175, below the fixed-position header, whatever yPos reached
        ' above.
        yPos = 175
        Dim posxcambio As Integer = 10

        ' X positions start at 10 and advance 30 after column 0, 70 after column 1, 200 after
        ' column 2 and 80 after each later column, so columns 0 to 4 start at 10, 40, 110, 310 and
        ' 390. The row loop below uses the same steps, so values line up under their headers.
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

        yPos += fuente.GetHeight(e.Graphics)
        posycambio = posycambio + 15
        posxcambio = 10

        Dim columnasizer As String() = Nothing
        ' Rows are drawn until the stored count is reached or yPos reaches 1100, which leaves room
        ' for the footer at 1140. Incrementing f here is what tells the next page where to resume.
        While f < Filas And yPos < 1100

            For c = 0 To Columnas - 1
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

            fila = fila + 1
            posycambio = posycambio + 15
            columnasizer = Nothing
            ' X returns to the left edge before each new row.
            posxcambio = 10


            f = f + 1
        End While
        yPos += interlineado
        yPos += interlineado


        Select Case My.Settings.idioma

            Case "1"
                ' Every page repeats the footer with the generation time and the two dates shown
                ' in the form's date boxes.
                e.Graphics.DrawString("Informe Generado por GarriNo  el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistadosemp1.Text & " hasta el " & fechalistadosemp2.Text, fuente, Brushes.Black, 10, 1140)
            Case "2"
                e.Graphics.DrawString("Report Generated by GarriNo the day: " & Now.ToString & " - Filter search from the " & fechalistadosemp1.Text & " to " & fechalistadosemp2.Text, fuente, Brushes.Black, 10, 1140)
            Case Else
                e.Graphics.DrawString("Informe Generado por GarriNo  el dia: " & Now.ToString & " - Filtro de busqueda desde el " & fechalistadosemp1.Text & " hasta el " & fechalistadosemp2.Text, fuente, Brushes.Black, 10, 1140)
        End Select


        yPos += fuente.GetHeight(e.Graphics)
        yPos += interlineado


        ' A page that stopped at the 1100 limit with rows left asks for another page. With no rows
        ' left, printing ends.
        If f < Filas Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The image and fonts are created anew on each page, so each call releases its own copies
        ' here.
        imagen.Dispose()
        fuente.Dispose() : fuentereport.Dispose() : fuentetitulo.Dispose()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Close ends ShowDialog; a modal form is not disposed, so this instance keeps its dates and
        ' grid contents.
        Me.Close()

    End Sub
End Class
