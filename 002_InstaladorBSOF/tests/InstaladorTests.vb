Imports System.IO

''' <summary>
''' The installer's jobs, each through its own Form1 as a user clicks it. Run as the README starts
''' the installer: MONO_IOMAP=all, so its Windows paths reach the data folder, in a folder that holds
''' c:/infobso/configuracion (Mono's MkDir does not map the path that File.Open maps).
''' </summary>
Public Class InstaladorTests

    Private Shared ReadOnly raiz As String = Path.Combine(Path.GetTempPath(), "instalador_" & Guid.NewGuid().ToString("N"))

    Private Shared Function Nuevo() As InstaladorBSOF.Form1
        Dim dir As String = Path.Combine(raiz, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "c:", "infobso", "configuracion"))
        Directory.SetCurrentDirectory(dir)
        Dim f As New InstaladorBSOF.Form1
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub English_relabels_and_stores_idioma_2()
        EnUI(Sub()
                 Dim f = Nuevo()
                 f.ComboBox2.SelectedIndex = 1
                 Assert.Equal("Close", f.Button8.Text)
                 Assert.Equal("2", New InstaladorBSOF.encriptador().DesEncriptarCadena(File.ReadAllText("c:\infobso\configuracion\idioma.dp")))
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub Step1_without_32_or_64_warns_and_keeps_step2_disabled()
        EnUI(Sub()
                 Dim f = Nuevo()
                 f.ComboBox2.SelectedIndex = 0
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
                 CopiarDatos()
                 destino = Path.Combine(Directory.GetCurrentDirectory(), "D")
                 Directory.CreateDirectory(Path.Combine(destino, "windows", "system32"))
                 f.ComboBox1.Text = destino
                 f.Button11.PerformClick()
                 Assert.Equal(destino, f.un_d.Text)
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

    ''' <summary>The placeholder data folder of stubs/, as the README lays it beside the installer.</summary>
    Private Shared Sub CopiarDatos()
        Dim stubs As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(InstaladorTests).Assembly.CodeBase).LocalPath), "..", "..", "..", "..", "..", "stubs", "InstaladorBSOF", "data"))
        Directory.CreateDirectory("data")
        For Each archivo In Directory.GetFiles(stubs)
            File.Copy(archivo, Path.Combine("data", Path.GetFileName(archivo)))
        Next
    End Sub

End Class
