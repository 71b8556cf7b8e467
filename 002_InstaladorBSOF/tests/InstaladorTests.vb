Imports System.IO

''' <summary>
''' The installer's jobs, each through its own Form1 as a user clicks it. Run as the README starts
''' the installer: MONO_IOMAP=all, so its Windows paths reach the data folder, in a folder that holds
''' c:/infobso/configuracion (Mono's MkDir does not map the path that File.Open maps).
''' </summary>
Public Class InstaladorTests

    ''' <summary>
    ''' One folder per test run under the temp directory; each Nuevo makes a fresh subfolder inside
    ''' it.
    ''' </summary>
    Private Shared ReadOnly raiz As String = Path.Combine(Path.GetTempPath(), "instalador_" & Guid.NewGuid().ToString("N"))

    Private Shared Function Nuevo() As InstaladorBSOF.Form1
        Dim dir As String = Path.Combine(raiz, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "c:", "infobso", "configuracion"))
        ' The current directory is process-wide, and it is what places the installer's c:\ paths
        ' and its data folder inside this test's own folder.
        Directory.SetCurrentDirectory(dir)
        Dim f As New InstaladorBSOF.Form1
        ' Show raises Load, so whatever the form does on loading has run before the test clicks.
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub English_relabels_and_stores_idioma_2()
        EnUI(Sub()
                 Dim f = Nuevo()
                 f.ComboBox2.SelectedIndex = 1
                 Assert.Equal("Close", f.Button8.Text)
                 ' The language choice is stored encrypted; the installer's own encriptador reads
                 ' it back as "2".
                 Assert.Equal("2", New InstaladorBSOF.encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\idioma.dp")))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Step1_without_32_or_64_warns_and_keeps_step2_disabled()
        EnUI(Sub()
                 Dim f = Nuevo()
                 f.ComboBox2.SelectedIndex = 0
                 ' Neither the 32-bit nor the 64-bit option is checked, so step 1 only warns and
                 ' step 2 stays locked.
                 f.Button1.PerformClick()
                 Assert.False(f.Button5.Enabled)
                 f.Close()
             End Sub)
        Assert.Contains("32", Mensajes.Single())
    End Sub

    <Fact>
    Public Sub Establecer_and_step2_copy_the_data_files_into_the_drive()
        Dim destino As String = ""
        EnUI(Sub()
                 Dim f = Nuevo()
                 ' The data files and the drive folder must both exist before step 2 copies from
                 ' one into the other.
                 CopiarDatos()
                 destino = Unidad(f)
                 Assert.Equal(destino, f.unidad.Text)
                 f.RadioButton1.Checked = True
                 f.Button1.PerformClick()
                 Assert.True(f.Button5.Enabled)
                 f.Button5.PerformClick()
                 Assert.True(f.Button3.Enabled)
                 f.Close()
             End Sub)
        For Each archivo In {"HDCP_Utils.dll", "HwDevComm.dll", "MSADODC.DEP", "msadodc.ocx", "adodb.dll", "MySql.Data.dll"}
            Assert.True(File.Exists(Path.Combine(destino, "windows", "system32", archivo)), archivo)
        Next
    End Sub

    <Fact>
    Public Sub Step2_for_64_bits_copies_into_system32_and_syswow64_and_registers_the_control()
        ' regsvr32 is the test's own script, first on the PATH, that records the file it registers.
        Dim bin As String = Path.Combine(raiz, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(bin)
        ' The script writes reg.tmp and then renames it, so reg.txt appears only once complete and
        ' the polling below never reads it half-written.
        File.WriteAllText(Path.Combine(bin, "regsvr32"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & bin & "/reg.tmp"" && mv """ & bin & "/reg.tmp"" """ & bin & "/reg.txt""" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(bin, "regsvr32") & """").WaitForExit()
        Dim ruta As String = Environment.GetEnvironmentVariable("PATH")
        ' Prepending bin makes this script the regsvr32 found first; Finally restores PATH even if
        ' an assertion fails.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & ruta)
        Dim destino As String = ""
        Try
            EnUI(Sub()
                     Dim f = Nuevo()
                     CopiarDatos()
                     destino = Unidad(f)
                     f.RadioButton2.Checked = True
                     f.Button1.PerformClick()
                     f.Button5.PerformClick()
                     Assert.True(f.Button3.Enabled)
                     f.Close()
                 End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", ruta)
        End Try
        ' Registration may finish after the form closes, so the file is awaited for up to 10
        ' seconds, checked every 100 ms.
        Dim fin As Date = Now.AddSeconds(10)
        Do Until File.Exists(Path.Combine(bin, "reg.txt")) OrElse Now > fin
            Threading.Thread.Sleep(100)
        Loop
        ' The control is registered from system32 under its Windows-style path, even on the 64-bit
        ' path.
        Assert.Equal(destino & "\windows\system32\msadodc.ocx", File.ReadAllText(Path.Combine(bin, "reg.txt")))
        For Each archivo In {"HDCP_Utils.dll", "HwDevComm.dll"}
            Assert.True(File.Exists(Path.Combine(destino, "windows", "syswow64", archivo)), archivo)
        Next
    End Sub

    <Fact>
    Public Sub Step2_with_a_data_file_missing_shows_the_error_and_keeps_step3_locked()
        EnUI(Sub()
                 Dim f = Nuevo()
                 CopiarDatos()
                 ' Removing one of the six data files makes step 2's copy fail.
                 File.Delete(Path.Combine("data", "adodb.dll"))
                 Unidad(f)
                 f.RadioButton1.Checked = True
                 f.Button1.PerformClick()
                 f.Button5.PerformClick()
                 Assert.False(f.Button3.Enabled)
                 f.Close()
             End Sub)
        ' Only the second message is checked; it is the copy error, and Button3 stays disabled.
        Assert.Equal(2, Mensajes.Count)
        Assert.StartsWith("Error Copiando drivers.", Mensajes(1))
    End Sub

    ''' <summary>
    ''' A drive folder D with windows\system32 and windows\syswow64, typed in the drive box and set
    ''' with Establecer; returns its path.
    ''' </summary>
    Private Shared Function Unidad(ByVal f As InstaladorBSOF.Form1) As String
        Dim destino As String = Path.Combine(Directory.GetCurrentDirectory(), "D")
        Directory.CreateDirectory(Path.Combine(destino, "windows", "system32"))
        Directory.CreateDirectory(Path.Combine(destino, "windows", "syswow64"))
        f.ComboBox1.Text = destino
        ' Button11 is Establecer; the Establecer test checks that the unidad label then shows this
        ' path.
        f.Button11.PerformClick()
        Return destino
    End Function

    ''' <summary>The placeholder data folder of stubs/, as the README lays it beside the installer.</summary>
    Private Shared Sub CopiarDatos()
        ' The path is taken from the test assembly's location, five folders up to the stubs tree;
        ' the files are copied into data under the fresh current folder, so no earlier copy can
        ' collide.
        Dim stubs As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(InstaladorTests).Assembly.CodeBase).LocalPath), "..", "..", "..", "..", "..", "stubs", "InstaladorBSOF", "data"))
        Directory.CreateDirectory("data")
        For Each archivo In Directory.GetFiles(stubs)
            File.Copy(archivo, Path.Combine("data", Path.GetFileName(archivo)))
        Next
    End Sub

End Class
