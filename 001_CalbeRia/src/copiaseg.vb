' Backs up and restores a local MySQL database named BSO by writing a one-line batch file that
' calls mysqldump.exe or mysql.exe, running it, waiting for it to finish and then deleting it.
' Both paths first read the operating system architecture through WMI and use it to pick the
' registry key that holds the MySQL install folder. The password from Form1 and the file path from
' TextBox1 pass through ArgumentoBat and RutaBat so they survive both cmd and program argument
' parsing. The fields tipo_bit and ruta_mysql are overwritten on each click.
Imports MySql.Data.MySqlClient
Imports System.Management
Public Class copiaseg
    Dim sql As String
    Private cm As MySqlCommand
    ''' <summary>
    ''' tipo_bit holds the latest GetOSArchitecture result. ruta_mysql holds the install folder that
    ''' the restore handler read from the registry.
    ''' </summary>
    Dim ruta_mysql As String, tipo_bit As String
    Private Sub copia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Reads OSArchitecture from the Win32_OperatingSystem WMI class. Returns "32-bit" if the
    ''' property is never found, and an empty string if WMI throws.
    ''' </summary>
    Function GetOSArchitecture() As String
        Dim mc As ManagementClass = Nothing

        'Valor predeterminado de la versión de 32 bits
        Dim osArchitecture As String = "32-bit"

        Try
            mc = New ManagementClass("Win32_OperatingSystem")
            ' Exit For below leaves only the inner loop, so if WMI returned several instances the
            ' last match would win.
            For Each managementObj As ManagementObject In mc.GetInstances()
                For Each propObj As PropertyData In managementObj.Properties
                    If propObj.Name = "OSArchitecture" Then
                        osArchitecture = propObj.Value.ToString
                        Exit For
                    End If
                Next
            Next


        Catch exception As Exception
            ' Ignora excepciones 
            osArchitecture = String.Empty
        Finally
            If mc IsNot Nothing Then
                mc.Dispose()
            End If
        End Try

        Return osArchitecture

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim linea, ruta_dr As String

        tipo_bit = GetOSArchitecture()
        Try

            ' Any value not listed, including the empty string from a WMI failure, reads the same
            ' key as the 32 bits case.
            Select Case tipo_bit
                Case "32 bits"
                    ruta_dr = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MYSQL Server 5.0", "Location", 0)
                Case "64 bits"
                    ruta_dr = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\MySQL AB\MYSQL Server 5.0", "Location", 0)
                Case Else
                    ruta_dr = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MYSQL Server 5.0", "Location", 0)
            End Select

            ' mysqldump.exe is given without a folder. It is found because the current directory
            ' is switched to the MySQL bin folder before the batch runs.
            linea = "mysqldump.exe --opt --password=" & ArgumentoBat(Form1.password.Text) & " --user=root BSO > " & RutaBat(TextBox1.Text)

            ' When the registry key is missing, GetValue returns Nothing and the concatenation
            ' gives just "bin\". The check below then falls back to a fixed install folder.
            ruta_dr = ruta_dr & "bin\"

            If ruta_dr = "bin\" Then
                ruta_dr = "C:\Archivos de programa\MySQL\MySQL Server 5.0\bin\"
            End If

            creararchivobat(linea, ruta_dr & "copia.bat")
            Label4.Text = ruta_dr & "copia.bat"
            ' The current directory must be the bin folder, because both the relative "copia.bat"
            ' passed to Shell and the bare mysqldump.exe inside it resolve against it.
            IO.Directory.SetCurrentDirectory(ruta_dr)
            ' Waits until the batch has finished, so the dump is complete before the file is deleted.
            Shell("copia.bat", AppWinStyle.MinimizedFocus, True)
            ' Removes the batch file, which holds the password in plain text. This runs only after
            ' Shell returns, because Shell was told to wait.
            Kill(ruta_dr & "copia.bat")

            Select Case My.Settings.idioma
                Case Is = "1"
                    MsgBox("Copia de seguridad Realizada")
                Case Is = "2"
                    MsgBox("Backup taken")
                Case Else
                    MsgBox("Copia de seguridad Realizada")
            End Select

            Me.Hide()
        Catch ex As Exception
            Form1.gestion_de_error(ex.ToString)
            Select Case My.Settings.idioma
                Case Is = "1"
                    MsgBox("Ha ocurrido un error al intentar respaldar la base de datos.", MsgBoxStyle.Critical, "Error al Respaldar")
                Case Is = "2"
                    MsgBox("An error occurred while trying to back up the database.", MsgBoxStyle.Critical, "Backup Error")
                Case Else
                    MsgBox("Ha ocurrido un error al intentar respaldar la base de datos.", MsgBoxStyle.Critical, "Error al Respaldar")
            End Select
        End Try

    End Sub

    ''' <summary>
    ''' Rejects characters that are invalid in a path and wraps the rest in double quotes. It
    ''' doubles % so cmd does not expand it, for example C:\b\100%.sql becomes "C:\b\100%%.sql".
    ''' </summary>
    Private Function RutaBat(ByVal ruta As String) As String
        If ruta.IndexOfAny(IO.Path.GetInvalidPathChars()) >= 0 Then
            Throw New ArgumentException("Ruta no valida")
        End If
        Return Chr(34) & ruta.Replace("%", "%%") & Chr(34)
    End Function

    ''' <summary>
    ''' Escapes a value in two layers. It applies backslash and quote rules for the program's own
    ''' argument parser, then caret escaping for cmd. Line breaks are refused because they would end
    ''' the batch command.
    ''' </summary>
    Private Function ArgumentoBat(ByVal valor As String) As String
        If valor.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Throw New ArgumentException("Valor no valido")
        End If
        Dim arg As New System.Text.StringBuilder()
        Dim barras As Integer = 0
        arg.Append(Chr(34))
        ' barras counts pending backslashes. Before a quote they are doubled plus one, so the
        ' quote becomes literal. Before any other character they are kept as they are.
        For Each c As Char In valor
            If c = "\"c Then
                barras += 1
            ElseIf c = Chr(34) Then
                arg.Append("\"c, barras * 2 + 1).Append(c)
                barras = 0
            Else
                arg.Append("\"c, barras).Append(c)
                barras = 0
            End If
        Next
        ' Trailing backslashes are doubled so the closing quote is not escaped. For example x\
        ' becomes "x\\".
        arg.Append("\"c, barras * 2).Append(Chr(34))
        Dim res As New System.Text.StringBuilder()
        ' Second layer, for cmd. Quotes and ^&|<>() get a caret and % is doubled. For example a\"b
        ' becomes "a\\\"b" after the first layer and ^"a\\\^"b^" after this one.
        For Each c As Char In arg.ToString()
            If c = "%"c Then
                res.Append("%%")
            ElseIf ("^&|<>()" & Chr(34)).IndexOf(c) >= 0 Then
                res.Append("^"c).Append(c)
            Else
                res.Append(c)
            End If
        Next
        Return res.ToString()
    End Function

    ''' <summary>
    ''' Overwrites the file at ruta with comand. Returns True only if both writing and closing
    ''' succeeded. On any exception it logs through Form1.gestion_de_error and returns False.
    ''' </summary>
    Function creararchivobat(ByVal comand As String, ByVal ruta As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim ok As Boolean = False
        Dim miArchivo As IO.StreamWriter
        Try
            miArchivo = New IO.StreamWriter(ruta)
            miArchivo.Write(comand)
            miArchivo.Close()
            ok = True
        Catch ex As Exception
            Form1.gestion_de_error(ex.ToString)
            ErrInfo = ex.Message
        End Try
        Return ok

    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim orden As String
        Dim respuesta As Integer

        Select Case My.Settings.idioma
            Case "1"
                respuesta = MsgBox("¿Estas seguro que quieres respaldar la base de datos?", MsgBoxStyle.YesNo, "¿Restaurar Base de Datos?")
            Case "2"
                respuesta = MsgBox("Are you sure that you want to restore the backup of the database?", MsgBoxStyle.YesNo, "Restore Database?")
            Case Else
                respuesta = MsgBox("¿Estas seguro que quieres respaldar la base de datos?", MsgBoxStyle.YesNo, "¿Restaurar Base de Datos?")
        End Select

        ' Only a Yes answer starts the restore. Any other answer ends the handler without action.
        Select Case respuesta
            Case MsgBoxResult.Yes
                Try
                    Dim retorno As Boolean
                    tipo_bit = GetOSArchitecture()

                    Select Case tipo_bit
                        Case "32 bits"
                            ruta_mysql = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MYSQL Server 5.0", "Location", 0)
                        Case "64 bits"
                            ruta_mysql = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\MySQL AB\MYSQL Server 5.0", "Location", 0)
                        Case Else
                            ruta_mysql = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MYSQL Server 5.0", "Location", 0)
                    End Select

                    ' The bin folder is quoted and mysql.exe follows the closing quote, so a space
                    ' in the path does not split the command. --force lets mysql keep going past
                    ' SQL errors in the dump.
                    orden = Chr(34) & ruta_mysql & "bin\" & Chr(34) & "mysql.exe --host=localhost" & " --user=root --password=" & ArgumentoBat(Form1.password.Text) & " --force BSO < " & RutaBat(TextBox1.Text)
                    Try
                        retorno = creararchivobat(orden, IO.Path.Combine(Application.StartupPath, "restaurar.bat"))
                        If retorno = True Then
                            ' WaitForExit keeps the restore batch, which also holds the password,
                            ' on disk until mysql has finished reading the file.
                            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "restaurar.bat")).WaitForExit()
                            Me.Hide()
                            Kill(IO.Path.Combine(Application.StartupPath, "restaurar.bat"))
                        Else
                            Select Case My.Settings.idioma
                                Case Is = "1"
                                    MsgBox("Sucedio un error al respaldar")
                                Case Is = "2"
                                    MsgBox("An error occurred while retrieving the backup of the database")
                                Case Else
                                    MsgBox("Sucedio un error al respaldar")
                            End Select
                        End If
                    Catch ex As Exception
                        Form1.gestion_de_error(ex.ToString)
                    End Try
                Catch ex As Exception
                    Form1.gestion_de_error(ex.ToString)
                    Select Case My.Settings.idioma
                        Case Is = "1"
                            MsgBox("Sucedio un error al respaldar")
                        Case Is = "2"
                            MsgBox("An error occurred while retrieving the backup of the database")
                        Case Else
                            MsgBox("Sucedio un error al respaldar")
                    End Select
                    Exit Sub

                End Try

        End Select
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs copia.bat from the folder in ruta_mysql, hidden, and waits for it. ruta_mysql is
        ' assigned only in the restore handler, so before a restore it is still Nothing.
        Shell(ruta_mysql & "copia.bat", AppWinStyle.Hide, True)
    End Sub

End Class
