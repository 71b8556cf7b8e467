Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property idioma() As String
            Get
                Return CType(Me("idioma"), String)
            End Get
            Set(ByVal value As String)
                Me("idioma") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property password() As String
            Get
                Return CType(Me("password"), String)
            End Get
            Set(ByVal value As String)
                Me("password") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")> _
        Public Property servidor() As String
            Get
                Return CType(Me("servidor"), String)
            End Get
            Set(ByVal value As String)
                Me("servidor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Borrar_dato_al_traer() As String
            Get
                Return CType(Me("Borrar_dato_al_traer"), String)
            End Get
            Set(ByVal value As String)
                Me("Borrar_dato_al_traer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property temporizar_recogida_datos() As String
            Get
                Return CType(Me("temporizar_recogida_datos"), String)
            End Get
            Set(ByVal value As String)
                Me("temporizar_recogida_datos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property controlar_seguidos() As String
            Get
                Return CType(Me("controlar_seguidos"), String)
            End Get
            Set(ByVal value As String)
                Me("controlar_seguidos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property invertir_digitos() As String
            Get
                Return CType(Me("invertir_digitos"), String)
            End Get
            Set(ByVal value As String)
                Me("invertir_digitos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property limitar_digitos() As String
            Get
                Return CType(Me("limitar_digitos"), String)
            End Get
            Set(ByVal value As String)
                Me("limitar_digitos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8")> _
        Public Property limit_digitos() As String
            Get
                Return CType(Me("limit_digitos"), String)
            End Get
            Set(ByVal value As String)
                Me("limit_digitos") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property modo_pass_port() As Boolean
            Get
                Return CType(Me("modo_pass_port"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("modo_pass_port") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property prueba() As String
            Get
                Return CType(Me("prueba"), String)
            End Get
            Set(ByVal value As String)
                Me("prueba") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property registrado() As String
            Get
                Return CType(Me("registrado"), String)
            End Get
            Set(ByVal value As String)
                Me("registrado") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2000-01-01")> _
        Public Property f_prueba() As Date
            Get
                Return CType(Me("f_prueba"), Date)
            End Get
            Set(ByVal value As Date)
                Me("f_prueba") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property n_serie() As String
            Get
                Return CType(Me("n_serie"), String)
            End Get
            Set(ByVal value As String)
                Me("n_serie") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property maquina() As String
            Get
                Return CType(Me("maquina"), String)
            End Get
            Set(ByVal value As String)
                Me("maquina") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property empresa() As String
            Get
                Return CType(Me("empresa"), String)
            End Get
            Set(ByVal value As String)
                Me("empresa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property email() As String
            Get
                Return CType(Me("email"), String)
            End Get
            Set(ByVal value As String)
                Me("email") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property email_pendiente() As String
            Get
                Return CType(Me("email_pendiente"), String)
            End Get
            Set(ByVal value As String)
                Me("email_pendiente") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property enviado_Email() As Boolean
            Get
                Return CType(Me("enviado_Email"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("enviado_Email") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property cod_admin() As String
            Get
                Return CType(Me("cod_admin"), String)
            End Get
            Set(ByVal value As String)
                Me("cod_admin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ID_IAE() As String
            Get
                Return CType(Me("ID_IAE"), String)
            End Get
            Set(ByVal value As String)
                Me("ID_IAE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ID_licencia() As String
            Get
                Return CType(Me("ID_licencia"), String)
            End Get
            Set(ByVal value As String)
                Me("ID_licencia") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property IMPRESORA_FACTURAS() As String
            Get
                Return CType(Me("IMPRESORA_FACTURAS"), String)
            End Get
            Set(ByVal value As String)
                Me("IMPRESORA_FACTURAS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ult_com_iad() As String
            Get
                Return CType(Me("ult_com_iad"), String)
            End Get
            Set(ByVal value As String)
                Me("ult_com_iad") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ult_version_Autorizada() As String
            Get
                Return CType(Me("ult_version_Autorizada"), String)
            End Get
            Set(ByVal value As String)
                Me("ult_version_Autorizada") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property fecha_hasta_Asistencia() As String
            Get
                Return CType(Me("fecha_hasta_Asistencia"), String)
            End Get
            Set(ByVal value As String)
                Me("fecha_hasta_Asistencia") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t1() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t1"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t2() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t2"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t3() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t3"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t4() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t4"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t5() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t5"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t6() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t6"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t7() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t7"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1900-01-01 00:00:00")> _
        Public Property ULT_FICHAJA_TRAIDO_t8() As String
            Get
                Return CType(Me("ULT_FICHAJA_TRAIDO_t8"), String)
            End Get
            Set(ByVal value As String)
                Me("ULT_FICHAJA_TRAIDO_t8") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.CalbeRia.My.MySettings
            Get
                Return Global.CalbeRia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
