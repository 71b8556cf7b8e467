' Declares the instance state of a Windows Forms class marked as designer-generated: one native
' import from kernel32, menu items, labels, text boxes, two timers and a long list of plain
' fields, with no logic in this part. Every other part of the partial class shares these fields,
' so a text box or flag read there is the same instance state declared here. Much of the state
' comes in parallel sets told apart only by a numeric suffix, such as usando_t1 to usando_t15 or
' the term1 to term5 strings, and each set stays consistent only if callers use matching suffixes.
' Apart from AppPath, no field is initialized here, so each holds its type's default until other
' code assigns it.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports System.Net.Sockets
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Management
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Binds to the ANSI entry point GetVolumeInformationA under a different name. Declare without
    ''' Ansi, Unicode or Auto marshals String as ANSI, which matches the A entry point. The serial
    ''' number comes back through the ByRef lpVolumeSerialNumber, and the Integer result is nonzero
    ''' on success and zero on failure. The root path must end in a backslash, as in "C:\". Each
    ''' size argument must not exceed the length of the string buffer passed with it, or the call
    ''' can write past that buffer.
    ''' </summary>
    Private Declare Function GetVolumeSerialNumber Lib "kernel32" Alias _
    "GetVolumeInformationA" (ByVal lpRootPathName As String, _
    ByVal lpVolumeNameBuffer As String, _
    ByVal nVolumeNameSize As Integer, _
    ByRef lpVolumeSerialNumber As Integer, _
    ByRef lpMaximumComponentLength As Integer, _
    ByRef lpFileSystemFlags As Integer, _
    ByVal lpFileSystemNameBuffer As String, _
    ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' Designer container for non-control components. This part never assigns it, so it stays
    ''' Nothing until other code does.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to these items with Handles clauses. Assigning a new instance
    ''' to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents AcercaDeDCPRetailToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AcercaDeDCPRetailToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents RegistrarDCPRetailToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsuariosToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ListadoDeUsuariosToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FichajesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ListadoDeFichajesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListadoDeFichajesEmparejadosToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EmpleadosTrabajandoActualmenteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents BaseDeDatosToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CrearBaseDeDatosToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EliminarBaseDeDatosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AcercaDeDCPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents RegistrarDCPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfiguracionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TerminalBiometricoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents distri As Label
    ''' <summary>
    ''' Fully qualified because Imports System.Threading also brings in a Timer type, and an
    ''' unqualified Timer would be ambiguous. The Windows Forms timer raises Tick on the UI thread,
    ''' so handlers can touch controls directly, but long work inside a handler freezes the form.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents DistribuidorToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Controls are declared Friend, so any class in the same assembly can read and write them
    ''' directly, not only this form.
    ''' </summary>
    Friend WithEvents estinip1 As TextBox
    Friend WithEvents estinip2 As TextBox
    Friend WithEvents estinip3 As TextBox
    Friend WithEvents estinip4 As TextBox
    Friend WithEvents segaper As TextBox
    Friend WithEvents codusu As TextBox
    Friend WithEvents ip3 As TextBox
    Friend WithEvents ip4 As TextBox
    Friend WithEvents ip5 As TextBox
    Friend WithEvents ip2 As TextBox
    Friend WithEvents ip1 As TextBox
    Friend WithEvents codadmin As TextBox
    Friend WithEvents rp1 As TextBox
    Friend WithEvents ipp1 As TextBox
    Friend WithEvents rp2 As TextBox
    Friend WithEvents ipp2 As TextBox
    Friend WithEvents rp4 As TextBox
    Friend WithEvents ipp4 As TextBox
    Friend WithEvents rp3 As TextBox
    Friend WithEvents ipp3 As TextBox
    ''' <summary>
    ''' Same full qualification as Timer1, for the same clash with System.Threading.Timer.
    ''' </summary>
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Despite its name, this is a status label and not a progress bar. It shows progress only
    ''' through its Text and has no Value property.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar1 As ToolStripStatusLabel
    Friend WithEvents ModificarCodigoAdministradorYUsuarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ipcam As TextBox
    Friend WithEvents ipcam2 As TextBox
    Friend WithEvents ipcam3 As TextBox
    Friend WithEvents ipcam4 As TextBox
    Friend WithEvents a As TextBox
    Friend WithEvents b As TextBox
    Friend WithEvents c As TextBox
    Friend WithEvents c2 As TextBox
    Friend WithEvents b2 As TextBox
    Friend WithEvents a2 As TextBox
    Friend WithEvents c3 As TextBox
    Friend WithEvents b3 As TextBox
    Friend WithEvents a3 As TextBox
    Friend WithEvents c4 As TextBox
    Friend WithEvents b4 As TextBox
    Friend WithEvents a4 As TextBox
    Friend WithEvents t4 As TextBox
    Friend WithEvents t3 As TextBox
    Friend WithEvents ip9 As TextBox
    Friend WithEvents ip8 As TextBox
    Friend WithEvents ip7 As TextBox
    Friend WithEvents AVISOS As TextBox
    ''' <summary>
    ''' The port_ and pass_ boxes run through matching suffixes 1 to 9, so slot 3's port is port_3
    ''' and its pass is pass_3.
    ''' </summary>
    Friend WithEvents port_6 As TextBox
    Friend WithEvents port_9 As TextBox
    Friend WithEvents port_8 As TextBox
    Friend WithEvents port_7 As TextBox
    Friend WithEvents port_1 As TextBox
    Friend WithEvents port_2 As TextBox
    Friend WithEvents port_5 As TextBox
    Friend WithEvents port_4 As TextBox
    Friend WithEvents port_3 As TextBox
    Friend WithEvents pass_6 As TextBox
    Friend WithEvents pass_9 As TextBox
    Friend WithEvents pass_8 As TextBox
    Friend WithEvents pass_7 As TextBox
    Friend WithEvents pass_1 As TextBox
    Friend WithEvents pass_2 As TextBox
    Friend WithEvents pass_5 As TextBox
    Friend WithEvents pass_4 As TextBox
    Friend WithEvents pass_3 As TextBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ImportarDesdeArchivoToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' The ult_id and ult_hora fields pair by suffix. An unassigned Date is Date.MinValue, so a
    ''' comparison or subtraction against ult_hora1 before it is set works from that minimum.
    ''' </summary>
    Private ult_id1 As String
    Private ult_id2 As String
    Private ult_hora1 As Date
    Private ult_hora2 As Date
    Private fecha_fin_Asis As Date
    Private en_Ello As Boolean
    ''' <summary>
    ''' Fifteen usando_t flags and fifteen desconex_t flags pair by suffix 1 to 15. All start False.
    ''' </summary>
    Private usando_t1 As Boolean
    Private usando_t2 As Boolean
    Private usando_t3 As Boolean
    Private usando_t4 As Boolean
    Private usando_t5 As Boolean
    Private usando_t6 As Boolean
    Private usando_t7 As Boolean
    Private usando_t8 As Boolean
    Private usando_t9 As Boolean
    Private usando_t10 As Boolean
    Private usando_t11 As Boolean
    Private usando_t12 As Boolean
    Private usando_t13 As Boolean
    Private usando_t14 As Boolean
    Private usando_t15 As Boolean
    Private desconex_t1 As Boolean
    Private desconex_t2 As Boolean
    Private desconex_t3 As Boolean
    Private desconex_t4 As Boolean
    Private desconex_t5 As Boolean
    Private desconex_t6 As Boolean
    Private desconex_t7 As Boolean
    Private desconex_t8 As Boolean
    Private desconex_t9 As Boolean
    Private desconex_t10 As Boolean
    Private desconex_t11 As Boolean
    Private desconex_t12 As Boolean
    Private desconex_t13 As Boolean
    Private desconex_t14 As Boolean
    Private desconex_t15 As Boolean
    ''' <summary>
    ''' Public so other classes can read or set them. All three start at 0.
    ''' </summary>
    Public horas_tiempo As Integer
    Public minutos_tiempo As Integer
    Public segundos_tiempo As Integer
    Private comando_iad As String
    Private mensaje_iad As String
    Private postcarga As Boolean
    ''' <summary>
    ''' Nothing until assigned, so any code that opens or uses it must first make sure it exists.
    ''' </summary>
    Public dbCon_ext As MySqlConnection
    Private id_usuario_licencia As String
    Private bEspAnsDisOBar As Boolean
    Private m_bOpenPort As Boolean
    Private nom As String
    Public sUserFIRb As String
    Public sUserFIRb2 As String
    Public sUserFIRb3 As String
    Public sUserFIRb4 As String
    Public sUserFIRb5 As String
    Public ruta As String
    Private tt As Integer
    Private xtb As Integer
    Private tb As Integer
    Private local As String
    ''' <summary>
    ''' These String fields start as Nothing, not "". VB's = operator treats Nothing and "" as
    ''' equal, but calling a member such as Length on an unassigned one throws.
    ''' </summary>
    Private tolerancia As String
    Private activa As String
    Private m_bSetUp As Boolean
    Public r As Integer
    Private tTimeOut As Integer
    Private siaccz1 As Integer
    Private term As String
    Private siaccz2 As Integer
    Private bdnec As String
    ''' <summary>
    ''' The b2 to b5 flag sets each have six members (enproceso, enprocesoa, enproceso2,
    ''' enprocesoa2, enproceso3 and enprocesoa3), and their declarations are scattered through this
    ''' list. Searching by prefix is the only way to find every member of a set.
    ''' </summary>
    Private b2enproceso As Boolean
    Private tipo2 As String
    Private b2enproceso2 As Boolean
    Private b2enprocesoa3 As Boolean
    Private b3enproceso2 As Boolean
    Private b3enprocesoa3 As Boolean
    Private b2enproceso3 As Boolean
    Private b3enproceso3 As Boolean
    Private tipo3 As String
    Private b4enproceso2 As Boolean
    Private b4enprocesoa3 As Boolean
    Private b4enproceso3 As Boolean
    Private b4enproceso As Boolean
    Private b4enprocesoa As Boolean
    Private b4enprocesoa2 As Boolean
    Private tipo4 As String
    ''' <summary>
    ''' The puerta, tipo, acchorario and accporhora fields follow the same numbering. The first slot
    ''' has no suffix and slots 2 to 5 carry the digit.
    ''' </summary>
    Private puerta4 As Integer
    Private b5enproceso2 As Boolean
    Private b5enprocesoa3 As Boolean
    Private b5enproceso3 As Boolean
    Private b5enproceso As Boolean
    Private b5enprocesoa As Boolean
    Private b5enprocesoa2 As Boolean
    Private tipo5 As String
    Private puerta5 As Integer
    Private siaccz3 As Integer
    Private siaccz4 As Integer
    Private acchorario As Integer
    Private acchorario2 As Integer
    Private acchorario3 As Integer
    Private acchorario4 As Integer
    Private acchorario5 As Integer
    Private haccz1 As Integer
    Private haccz2 As Integer
    Public m As Integer
    Private haccz3 As Integer
    Private accporhora As Boolean
    Private accporhora2 As Boolean
    Private accporhora3 As Boolean
    Private accporhora4 As Boolean
    Private accporhora5 As Boolean
    Private haccz4 As Integer
    Private sTipHard As String
    Private tTOutFinMis As Integer
    Public distrib As String
    Private ins2 As String
    ''' <summary>
    ''' Declared in pairs sHuellaBio1N and sHuellaBio2N for N from 2 to 5. sHuellaBio1 and
    ''' sHuellaBio2 are declared apart from these pairs.
    ''' </summary>
    Private sHuellaBio1 As String
    Private sHuellaBio12 As String
    Private sHuellaBio22 As String
    Private sHuellaBio13 As String
    Private sHuellaBio23 As String
    Private sHuellaBio14 As String
    Private sHuellaBio24 As String
    Private sHuellaBio15 As String
    Private sHuellaBio25 As String
    ''' <summary>
    ''' Only the term1 set is Public, so other classes can read or change it. The matching sets for
    ''' terminals 2 to 5 are Private to this class.
    ''' </summary>
    Public num_menu_term_1 As String
    Public inci_term1 As String
    Public inci_act_term1 As String
    Public idi_ult_inci_term1 As String
    Public estinciden_term1 As String
    Public nom_usu_term1 As String
    Public id_usu_term1 As String
    Public pass_usu_term1 As String
    Public tiempo_fichaje_term1 As String
    Private nhorariora_usu_term1 As String
    Private tiemp_inci_term1 As String
    Private id_usu_deID As String
    Private pass_usu_depass As String
    Private estadoinc As String
    Private seg_fich As String
    Private Estado As String
    Private num_menu_term_2 As String
    Private inci_term2 As String
    Private inci_act_term2 As String
    Private idi_ult_inci_term2 As String
    Private estinciden_term2 As String
    Private nom_usu_term2 As String
    Private id_usu_term2 As String
    Private pass_usu_term2 As String
    Private tiempo_fichaje_term2 As String
    Private nhorariora_usu_term2 As String
    Private tiemp_inci_term2 As String
    Private id_usu_deID2 As String
    Private pass_usu_depass2 As String
    Private estadoinc2 As String
    Private seg_fich2 As String
    Private Estado2 As String
    ''' <summary>
    ''' n2 to n5 and n are separate counters, one per suffix, and each starts at 0.
    ''' </summary>
    Private n2 As Integer
    Private num_menu_term_3 As String
    Private inci_term3 As String
    Private inci_act_term3 As String
    Private idi_ult_inci_term3 As String
    Private estinciden_term3 As String
    Private nom_usu_term3 As String
    Private id_usu_term3 As String
    Private pass_usu_term3 As String
    Private tiempo_fichaje_term3 As String
    Private nhorariora_usu_term3 As String
    Private tiemp_inci_term3 As String
    Private id_usu_deID3 As String
    Private pass_usu_depass3 As String
    Private estadoinc3 As String
    Private seg_fich3 As String
    Private Estado3 As String
    Private n3 As Integer
    Private num_menu_term_4 As String
    Private inci_term4 As String
    Private inci_act_term4 As String
    Private idi_ult_inci_term4 As String
    Private estinciden_term4 As String
    Private nom_usu_term4 As String
    Private id_usu_term4 As String
    Private pass_usu_term4 As String
    Private tiempo_fichaje_term4 As String
    Private nhorariora_usu_term4 As String
    Private tiemp_inci_term4 As String
    Private id_usu_deID4 As String
    Private pass_usu_depass4 As String
    Private estadoinc4 As String
    Private seg_fich4 As String
    Private Estado4 As String
    Private n4 As Integer
    Private num_menu_term_5 As String
    Private inci_term5 As String
    Private inci_act_term5 As String
    Private idi_ult_inci_term5 As String
    Private estinciden_term5 As String
    Private nom_usu_term5 As String
    Private id_usu_term5 As String
    Private pass_usu_term5 As String
    Private tiempo_fichaje_term5 As String
    Private nhorariora_usu_term5 As String
    Private tiemp_inci_term5 As String
    Private id_usu_deID5 As String
    Private pass_usu_depass5 As String
    Private estadoinc5 As String
    Private seg_fich5 As String
    Private Estado5 As String
    Private n5 As Integer
    Private zhe1 As String
    Private zhs1 As String
    Private zhe2 As String
    Private zhs2 As String
    Private zlab As String
    Private enproceso As Boolean
    Private puerta As Integer
    Private puerta2 As Integer
    Private puerta3 As Integer
    Private nhorariora As Integer
    Private b2enprocesoa As Boolean
    Private b2enprocesoa2 As Boolean
    Private b3enprocesoa As Boolean
    Private b3enprocesoa2 As Boolean
    Private b3enproceso As Boolean
    Private enprocesoa As Boolean
    Private enprocesoa3 As Boolean
    Private enprocesoa2 As Boolean
    Private tip As String
    Private bEspAnsActDigOut As Boolean
    Public inci As Integer
    ''' <summary>
    ''' Both start as Date.MinValue, as described for ult_hora1.
    ''' </summary>
    Private retraso As Date
    Private anticipo As Date
    Private sHuellaBio2 As String
    ''' <summary>
    ''' Three public connections, all Nothing until assigned. A MySqlConnection allows only one open
    ''' data reader at a time, so overlapping readers on the same object fail.
    ''' </summary>
    Public DBCon As MySqlConnection
    Public DBCon2 As MySqlConnection
    Public DBCon3 As MySqlConnection
    Private dato As String
    Private bd As String
    Private n As Integer
    Private versionDCP As String
    Private versionbd As String
    Private enproceso2 As Boolean
    Private usu As String
    Private tipo As String
    Private tabla As String
    Private FRUTA As String
    Private inciden As String
    Private PASS As String
    Private sRUTA As String
    Private serv As String
    Private reg As String
    Private aREG As String
    Private SREG As String
    Private tvalor As String
    Private MREG As String
    Private regi As String
    ''' <summary>
    ''' Each name has its own As clause, so regipru is a String and regipru2 is a Date.
    ''' </summary>
    Private regipru As String, regipru2 As Date
    Private modelo_disco As String
    Private pprue As Integer
    ''' <summary>
    ''' Public, so code outside this form can set the connection strings before any connection is
    ''' built from them.
    ''' </summary>
    Public constr As String
    Public constr_Ext As String
    ''' <summary>
    ''' The only field initialized in this part. Field initializers run before the constructor body,
    ''' so the value is ready when construction finishes. Application.StartupPath gives the
    ''' executable's folder without a trailing separator, so file names need a separator added, for
    ''' example with Path.Combine.
    ''' </summary>
    Public AppPath As String = Application.StartupPath

End Class
