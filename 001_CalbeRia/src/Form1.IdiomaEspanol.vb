' Sets the Spanish display text of the application. The one method, idioma_1, takes a list of
' other forms one at a time, each in its own With block, then sets Form1's own menu items, labels
' and status bar, then a further batch of forms. It only writes Text properties, reads no state
' and returns nothing. Several data-bearing labels are reset to placeholders such as "Sin
' determinar" and "Sin registrar", so calling it after those labels hold real values wipes them.
' Controls are addressed by designer name, not by meaning, so each caption lands wherever that
' control sits on its form.
Imports MySql.Data.MySqlClient
Imports System.Management


Imports Microsoft.Win32
Imports System.Threading.Thread

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There are no parameters and no branches, so every assignment runs on every call. Repeating
    ''' the call is harmless for fixed captions, and when a control is assigned more than once the
    ''' last assignment wins. A control renamed in a form's designer stops this method compiling
    ''' until the matching line here is updated.
    ''' </summary>
    Private Sub idioma_1()
        With acercade
            ' The title "Velnenix Control de Acceso y Presencia" is also written into Form1's
            ' Label7, inicio's Label5, and registro's title and Label8. There is no shared
            ' constant, so a rename has to touch each copy.
            .Label1.Text = "Velnenix Control de Acceso y Presencia"
            ' Label3, Label5 and Label7 of this form are not set here, so whatever they already
            ' hold is kept. Only the caption labels around them get text.
            .Label2.Text = "Versión GarriNo"
            .Label4.Text = "Versión BD"
            .Label8.Text = "Numero de Serie"

            .Label6.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2016" 'Copy
            .Button1.Text = "Cerrar"
        End With

        With Actualizacion
            ' This title starts with five spaces, and the spaces are part of the caption. Most
            ' titles here are padded the same way, but fichemp, listusu and registro are not, so
            ' match the neighbouring forms when adding one.
            .Text = "     Actualización"
            .Label1.Text = "Detalles de la Actualizacion disponible:"
            .Label2.Text = "Software:"
            .Label3.Text = "Versión:"
            .Label4.Text = "Fecha de Actualización:"
            .Label5.Text = "Mejoras de la Versión:"
            .Label6.Text = "Le recordamos que si usted no tiene contratada la Asistencia Tecnica y Actualizaciones Online, no debe actualizar su software." 'copia
            .Button1.Text = "Descargar Actualización y Actualizar"
            .Button2.Text = "Cancelar"
            ' vbNewLine splits this caption into two lines, so the label must be tall enough to
            ' show both.
            .Label7.Text = "Descargando, espere por favor" & vbNewLine & "Puede tardar varios minutos ..." 'copia

        End With

        With codadminusu
            .Text = "     Establecer codigo de Administrador y Usuario"
            .GroupBox1.Text = "Codigo de Administrador" 'copia
            .Label1.Text = "Codigo" 'copia
            .Label2.Text = "Repetir Codigo" 'copia
            .Button1.Text = "Guardar" 'copia

            ' Inside GroupBox2 the numbering is swapped: Label4 carries the first-entry caption
            ' and Label3 the repeat caption. modcodadminusu uses the same pattern further down.
            .GroupBox2.Text = "Codigo de Usuario" ' copia
            .Label4.Text = "Codigo" ' copia
            .Label3.Text = "Repetir Codigo" ' copia
            .Button2.Text = "Guardar" ' copia 
            .Button3.Text = "Cerrar" ' copia
        End With

        ' Labels here are numbered independently of their position on the screen. Check the name
        ' against the form before changing a caption.
        With confiterminal
            .Text = "     Configuración del Terminal Biometrico"
            .Label5.Text = "ID Terminal" 'copia
            .Label1.Text = "Dirección IP" 'copia
            .Label2.Text = "Descripción del Terminal" 'copia
            .Button3.Text = "Añadir" 'copia

            .Label4.Text = "ID Terminal" 'copia
            .Label6.Text = "Dirección IP" 'copia
            .Label3.Text = "Descripción del Terminal" 'copia
            .guardep.Text = "Modificar Terminal" 'copia
            .CheckBox1.Text = "Borrar los Fichajes despues de importarlos" 'copia
            ' The five-minute interval in this caption is plain text. Nothing in this method links
            ' it to a timer, so a change to the import interval has to be copied here by hand.
            .CheckBox2.Text = "Importar Automaticamente (cada 5 min)" 'copia

            .Button2.Text = "Cerrar" 'copia
        End With


        With copiaseg
            .Text = "     Copia de Seguridad"

            .Label1.Text = "Ruta de la copia de seguridad" 'copia
            ' Label2 shows a sample path and Label3 a warning against spaces. Both are captions
            ' only and check nothing the user types.
            .Label2.Text = "Ejemplo: 'c:\copias\copia_actual.sql'" 'copia
            .Label3.Text = "SIN ESPACIOS" 'copia
            .Button1.Text = "Crear copia de seguridad" 'copia
            .Button3.Text = "Restaurar copia de seguirdad" 'copia
            .Button2.Text = "Cerrar" 'copia

        End With


        With CrearBD '    || _________________________________________________________________ |
            .Text = "     Crear Base de Datos" 'copia
            .Label1.Text = "Servidor" 'copia
            .Label2.Text = "Password" 'copia
            .CheckBox1.Text = "Solo memorizar password" 'copia
            .Button1.Text = "Crear Base de Datos" 'copia
        End With


        With dat '  EVENTOS DE INICIO
            ' Only the heading label of this form is set; it gets no window title from this
            ' method.
            .Label1.Text = "Eventos de Inicio" 'copia
        End With


        With departamentos '   || _________________________________________________________________ |
            ' This follows the same add/modify split as confiterminal: Label1 and Label2 caption
            ' the add fields, Label4 and Label3 the modify fields. On both forms guardep is the
            ' control captioned as the modify button.
            .Text = "     Departamentos" ' copia
            .Label1.Text = "Codigo departamento" ' copia
            .Label2.Text = "Descripción departamento" ' copia
            .Button1.Text = "Añadir" ' copia
            .Label4.Text = "Codigo departamento" ' copia
            .Label3.Text = "Descripción departamento" ' copia
            .guardep.Text = "Modificar" ' copia
            .Button2.Text = "Cerrar" ' copia
        End With


        With empleact '   || _________________________________________________________________ |
            .Text = "     Empleados Trabajando Actualmente" ' copia
            .Label1.Text = "Trabajando actualmente:" ' copia
            .Label2.Text = "Ausentes actualmente:" ' copia
            .Button1.Text = "Actualizar" ' copia
            .Button2.Text = "Cerrar" ' copia
        End With


        With empresa
            .Text = "     Datos de Empresa"
            .Label1.Text = "Empresa" ' Copia
            .Label2.Text = "NIF" ' Copia
            .Label3.Text = "Dirección" ' Copia
            .Label4.Text = "Telefono" ' Copia
            .Button1.Text = "Guardar" ' Copia
            .Button2.Text = "Cerrar" ' Copia
        End With


        With fich_man
            .Text = "     Fichajes Manuales" ' Copia
            .Label1.Text = "Usuario:" ' Copia
            .Label2.Text = "Estado Actual:" ' Copia
            ' Label5 and Label4 take the from/to date captions and Label3 the record id caption.
            ' The numbering therefore does not follow the order of the captions, so check each
            ' name before editing.
            .Label5.Text = "Desde el dia:" ' Copia
            .Label4.Text = "Hasta el dia:" ' Copia
            .Label3.Text = "ID Fichaje:" ' Copia
            .Button6.Text = "Cargar Fichajes entre esas fechas" ' Copia
            .Button3.Text = "Guardar cambios" ' Copia
            .Button4.Text = "Eliminar Fichaje" ' Copia
            .Button5.Text = "Cerrar" ' Copia
        End With


        With fichemp
            .Text = "Fichajes emparejados" ' Copia
            .Label1.Text = "Mostrar fichajes de:" ' Copia
            .Label2.Text = "Desde el dia:" ' Copia
            .Label3.Text = "Hasta el dia:" ' Copia
            .Button1.Text = "Buscar" ' Copia
            .Button2.Text = "Exportar a Excel (.csv)" ' Copia
            .Button3.Text = "Imprimir" ' Copia
            .Button4.Text = "Cerrar" ' Copia
        End With


        With fichtotal ' || _________________________________________________________________ |
            ' fichemp, fichtotal and listfich give the same captions to Button1 to Button4
            ' (search, CSV export, print, close). Their Label1 to Label3 texts differ slightly in
            ' wording and colons, so a label change has to be copied to each form on its own.
            .Text = "     Listado de Fichajes Totales" ' Copia
            .Label1.Text = "Mostrar Fichajes de"
            .Label2.Text = "Desde dia"
            .Label3.Text = "Hasta dia"
            .Button1.Text = "Buscar"
            .Button2.Text = "Exportar a Excel (.csv)"
            .Button3.Text = "Imprimir"
            .Button4.Text = "Cerrar"
        End With

        '    || FORM1 - Formulario Estado VELNENIX CONTROL DE ACCESO Y PRESENCIA _________________________________________________________________ |

        ArchivoToolStripMenuItem1.Text = "Archivo"
        ' From here the assignments target Form1's own controls directly, with no With, because
        ' this method is part of Form1's partial class.
        MinimizarAIconoToolStripMenuItem.Text = "Minimizar a Icono"
        UsuariosToolStripMenuItem1.Text = "Usuarios"
        ListadoDeUsuariosToolStripMenuItem1.Text = "Listado de Usuarios" ' Copia
        ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.Text = "Importar los Nuevos Usuarios del Terminal 1" ' Copia
        ' The first-use-only warning exists only in this caption; nothing here stops the item
        ' being used again.
        ImportarUsuariosDelTerminal1ToolStripMenuItem.Text = "Importar Todos los Usuarios del Terminal 1 ( solo usar la 1ª vez)" ' Copia
        DepartamentosToolStripMenuItem1.Text = "Departamentos" ' Copia
        ' Two separate menu items both read "Departamentos". They are different controls, so
        ' changing one caption leaves the other as it was.
        DepartamentoToolStripMenuItem.Text = "Departamentos" 'copia
        SeccionesToolStripMenuItem1.Text = "Secciones"
        FichajesToolStripMenuItem1.Text = "Fichajes"
        ListadoDeFichajesToolStripMenuItem.Text = "Listado de Fichajes" ' Copia
        ListadoDeFichajesEmparejadosToolStripMenuItem1.Text = "Listado de Fichajes Emparejados" ' Copia
        ListadoDeFichajesTotalesToolStripMenuItem.Text = "Listado de Fichajes Totales" ' Copia
        EmpleadosTrabajandoActualmenteToolStripMenuItem1.Text = "Empleados Trabajando" ' Copia
        ImportarDatosDeTodosLosTerminalesToolStripMenuItem.Text = "Importar Fichajes de todos los terminales" ' Copia
        ImportarFichajesDesdeArchivoToolStripMenuItem.Text = "Importar Fichajes desde Archivo" ' Copia
        HorariosToolStripMenuItem1.Text = "Horarios"
        NuevoHorarioToolStripMenuItem1.Text = "Nuevo Horario" ' Copia
        ListadoDeHorariosToolStripMenuItem1.Text = "Listado de Horarios" ' Copia
        BaseDeDatosToolStripMenuItem1.Text = "Base de Datos"
        CrearBaseDeDatosToolStripMenuItem1.Text = "Crear Base de Datos" ' Copia
        EliminarBaseDeDatosToolStripMenuItem.Text = "Eliminar Base de Datos" ' Copia
        CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.Text = "Copia de Seguridad de la Base de Datos" ' Copia
        ConfiguracionToolStripMenuItem.Text = "Configuración"
        TerminalBiometricoToolStripMenuItem.Text = "Terminales Biométricos" ' Copia
        DistribuidorToolStripMenuItem.Text = "Distribuidor"  ' || COPIA NUEVA
        ModificarCodigoAdministradorYUsuarioToolStripMenuItem.Text = "Modificar codigo de Administrador y Usuario" ' Copia
        FichajesEIncidenciasManualesToolStripMenuItem.Text = "Fichajes Manuales" ' Copia
        ImpresoraDePartesToolStripMenuItem.Text = "Impresora de Partes" ' Copia
        EmpresaToolStripMenuItem.Text = "Empresa" ' Copia
        IdiomaToolStripMenuItem.Text = "Idioma" ' Copia
        ' The About and Register menu captions contain the same product name as the about form's
        ' Label2. Keep all three consistent.
        AcercaDeDCPToolStripMenuItem.Text = "Acerca de GarriNo Off Face"
        AyudaToolStripMenuItem1.Text = "Ayuda"
        RegistrarDCPToolStripMenuItem.Text = "Registrar GarriNo Off Face" ' Copia
        VerVentanaEventosInicioToolStripMenuItem.Text = "Ver ventana de Eventos de Inicio" ' Copia
        NotificarDeUnErrorToolStripMenuItem.Text = "Notificar de un error" ' Copia
        '------------------------

        Label12.Text = "Asistencia Tecnica / Actualizaciones" ' Copia
        Label17.Text = "Estado:" ' Copia
        ' est_Asis, f_hasta_asis, ultima_version_Autorizada and comen_asis receive placeholder
        ' text, not data. Calling this method after they were filled from the support status
        ' resets them, so whatever fills them has to run after it.
        est_Asis.Text = "Sin determinar" ' Copia
        Label18.Text = "Valida hasta:" ' Copia
        f_hasta_asis.Text = "Sin determinar" ' Copia
        Label42.Text = "Versión permitida:" ' Copia
        ultima_version_Autorizada.Text = "Sin determinar" ' Copia
        Label14.Text = "Nota:" ' Copia
        comen_asis.Text = "Sin comentarios" ' Copia
        Label48.Text = "Actualización disponible" ' Copia
        ' Label48 and Label47 only get their wording here. Whether they are visible is not decided
        ' in this method.
        Label47.Text = "Clic aqui para mas información" ' Copia

        Label7.Text = "Velnenix Control de Acceso y Presencia"
        carga.Text = "Carga Fichajes Automatica"
        borrado.Text = "Borrado Fichajes Automatico"
        Label9.Text = "Software - Biometría - Seguridad"

        Label3.Text = "Versión:" ' Copia
        ' ToolStripStatusLabel1 and impre are also reset to placeholders ("Sin datos", "Ninguna").
        ' For example, a printer name already shown in impre is replaced by "Ninguna" if this
        ' method runs after it was set.
        ToolStripStatusLabel1.Text = "Sin datos" ' Copia
        ToolStripStatusLabel5.Text = "Impresora partes:" ' Copia
        impre.Text = "Ninguna" ' Copia


        With frmdistri
            .Text = "     Distribuidor" ' Copia
            .Label1.Text = "Codigo de Seguridad" ' Copia
            ' Button1 is captioned as a "next" step after the security code, and Button2 as the
            ' save button for the distributor fields below it.
            .Button1.Text = "Siguiente" ' Copia
            .Label2.Text = "Distribuidor" ' Copia
            .Label3.Text = "Identificador en terminal" ' Copia
            .Button2.Text = "Guardar" ' Copia
        End With


        With inicio
            .Label5.Text = "Velnenix Control de Acceso y Presencia"
            .Label1.Text = "Versión:" ' Copia 
            .Label2.Text = "Registrado a:" ' Copia 
            .Label4.Text = "Numero de Máquina:" ' Copia 
            .Label6.Text = "Numero de Serie:" ' Copia 


            ' REGISTRADOA, nmaquina and nserie are set to "Sin registrar". Registration details
            ' written into them before this call are overwritten, so they must be loaded
            ' afterwards.
            .REGISTRADOA.Text = "Sin registrar" ' Copia 
            .nmaquina.Text = "Sin registrar" ' Copia 
            .nserie.Text = "Sin registrar" ' Copia 

            ' This is the start screen's initial progress text. Any progress message already in
            ' Label8 when this method runs is replaced.
            .Label8.Text = "Cargando controladores ..." ' Copia 

            .Label9.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2016"
        End With


        '          || _________________________________________________________________ |
        With listfich
            .Text = "     Listado de Fichajes" ' Copia
            .Label1.Text = "Mostrar fichajes de:" ' Copia
            .Label2.Text = "Desde dia" ' Copia
            .Label3.Text = "Hasta dia" ' Copia
            .Button1.Text = "Buscar" ' Copia
            .Button2.Text = "Exportar a Excel (.csv)" ' Copia
            .Button3.Text = "Imprimir" ' Copia
            .Button4.Text = "Cerrar" ' Copia
        End With


        '    || _________________________________________________________________ |
        With listhorarios
            .Text = "     Listado de Horarios" ' Copia
            .GroupBox1.Text = "Seleccione" ' Copia
            .Label15.Text = "Seleccione Horario" ' Copia
            .Button5.Text = "Siguiente" ' Copia
            .GroupBox2.Text = "Información del Horario" ' Copia
            .Label13.Text = "Horario Nº:" ' Copia
            ' In this form Label13 is the schedule-number caption and Label14 the working-day
            ' caption. Nhorario uses Label13 and Label14 the other way round, so the same name
            ' does not mean the same field on both forms.
            .Label9.Text = "Hora Entrada 1º Sesion" ' Copia
            .Label10.Text = "Hora Salida  1º Sesion" ' Copia
            .Label12.Text = "Hora Entrada 2º Sesion" ' Copia
            .Label11.Text = "Hora Salida 2º Sesion" ' Copia
            .Label14.Text = "Laborable" ' Copia
            .Label2.Text = "Lunes" ' Copia
            .Label3.Text = "Martes" ' Copia
            .Label4.Text = "Miercoles" ' Copia
            .Label5.Text = "Jueves" ' Copia
            .Label6.Text = "Viernes" ' Copia
            .Label7.Text = "Sabado" ' Copia
            .Label8.Text = "Domingo" ' Copia
            ' Label13 was already set at the top of this block. This later value, without the
            ' colon, is the one that stays, so editing only the earlier line has no visible
            ' effect.
            .Label13.Text = "Horario Nº" ' Copia
            .Button2.Text = "Guardar Cambios" ' Copia
            .Label1.Text = "Alias" ' Copia
            .Button4.Text = "Atras" ' Copia
            .Button3.Text = "Cerrar" ' Copia
        End With


        '    || _________________________________________________________________ |

        With listusu
            .Text = "Listado de Usuarios"
            .Label1.Text = "Codigo"
            .Label2.Text = "Nombre y Apellidos"
            .Label4.Text = "Telefono"
            .Label6.Text = "Email"
            .Label5.Text = "Fecha Alta"
            .Label22.Text = "Fecha Baja"
            ' Button7 and Button6 get the same arrow caption, while Button4 gets a plain "Buscar".
            ' Three buttons on this form search, so match them by name, not by text.
            .Button7.Text = "<- Buscar" ' Copia
            .Button6.Text = "<- Buscar" ' Copia

            .Label10.Text = "Departamento"
            .Label11.Text = "Sección"
            .Label12.Text = "Horario"
            .Label8.Text = "Cargo"
            .Label9.Text = "Info Extra"
            .Label16.Text = "Tarjeta Prox."
            .Label26.Text = "DNI / NIF" ' Copia
            .Button5.Text = "Exportar (.csv)" ' Copia
            .modi.Text = "Modificar" ' Copia
            .guar.Text = "Guardar" ' Copia
            .Button4.Text = "Buscar" ' Copia
            .Button1.Text = "Cerrar" ' Copia
        End With
        '    || _________________________________________________________________ |


        With modcodadminusu
            .Text = "     Modificar codigo de Administrador / Usuario" ' Copia
            .GroupBox1.Text = "Nuevo codigo de Administrador" ' Copia
            .Label1.Text = "Codigo" ' Copia
            .Label2.Text = "Repetir Codigo" ' Copia
            .Button1.Text = "Guardar" ' Copia
            .GroupBox2.Text = "Nuevo codigo de Usuario" ' Copia
            .Label4.Text = "Codigo" ' Copia
            .Label3.Text = "Repetir Codigo" ' Copia
            .Button2.Text = "Guardar" ' Copia
            .Button3.Text = "Cerrar" ' Copia
        End With

        '    || _________________________________________________________________ |
        With msgseg
            .Text = "     Introducir el codigo de Administrador" ' Copia
            .Label1.Text = "Codigo de Administrador" ' Copia
            .Button1.Text = "Aceptar" ' Copia
            .CheckBox1.Text = "Recordar" ' Copia
            ' This repeats the Button1 caption set two lines above. Because the later assignment
            ' wins, changing only the earlier line is overwritten here.
            .Button1.Text = "Aceptar" ' Copia
            .Button2.Text = "Cancelar" ' Copia
        End With


        '    || _________________________________________________________________ |
        With Nhorario
            .Text = "     Nuevo Horario" ' Copia
            .Label1.Text = "Horario Nº:" ' Copia
            .Label14.Text = "Alias" ' Copia
            .Label9.Text = "Hora Entrada 1º Sesion" ' Copia
            .Label10.Text = "Hora Salida 1º Sesion" ' Copia
            .Label12.Text = "Hora Entrada 2º Sesion" ' Copia
            .Label11.Text = "Hora Salida 2º Sesion" ' Copia
            ' Label14 is assigned "Alias" for the second time in this block; the two values are
            ' equal, so either line alone gives the same result.
            .Label14.Text = "Alias" ' Copia
            .Label2.Text = "Lunes" ' Copia
            .Label3.Text = "Martes" ' Copia
            .Label4.Text = "Miercoles" ' Copia
            .Label5.Text = "Jueves" ' Copia
            .Label6.Text = "Viernes" ' Copia
            .Label7.Text = "Sabado" ' Copia
            .Label8.Text = "Domingo" ' Copia
            ' Here Label13 captions the working-day column, unlike listhorarios, where Label13 is
            ' the schedule number.
            .Label13.Text = "Laborable" ' Copia
            .Button1.Text = "Guardar" ' Copia
            .Button2.Text = "Cerrar" ' Copia
        End With


        '    || _________________________________________________________________ |
        With registro
            ' This window title has no leading spaces, unlike most form titles here, and repeats
            ' the product title also used by Label8 just below.
            .Text = "Velnenix Control de Acceso y Presencia"
            .Label1.Text = "Versión:" ' Copia
            .Label2.Text = "GarriNo aun no ha sido Activado" ' Copia
            .Label8.Text = "Velnenix Control de Acceso y Presencia"
            ' The leading spaces are part of this caption, like the window titles, and indent the
            ' text within the label.
            .Label3.Text = "     Es preciso ponerse en contacto con  VelneNix para obtener el numero de Serie" ' Copia
            .Label5.Text = "Email: ( Obligatorio )" ' Copia
            ' The "( Obligatorio )" marks on the email and registered-to captions are text only;
            ' this method does not make either field required.
            .Label11.Text = "Registrado a: ( Obligatorio )" ' Copia
            .Label7.Text = "Numero de Máquina" ' Copia
            .Label6.Text = "Numero de Serie" ' Copia
            .Button1.Text = "Activar" ' Copia
            .Button3.Text = "Versión de Prueba" ' Copia
            .Button2.Text = "Salir" ' Copia
            .Label4.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2016"
        End With

        '    || _________________________________________________________________ |
        With secciones
            .Text = "     Secciones" ' Copia
            .Label1.Text = "Departamento" ' Copia
            .Label2.Text = "Codigo Sección" ' Copia
            .Label3.Text = "Descripción Sección" ' Copia
            .Button1.Text = "Añadir" ' Copia
            ' As in departamentos, the modify group is numbered in reverse (Label6, Label5,
            ' Label4), and guarsec is captioned as the modify button for a section.
            .Label6.Text = "Departamento" ' Copia    
            .Label5.Text = "Codigo Sección" ' Copia
            .Label4.Text = "Descripción Sección" ' Copia
            .guarsec.Text = "Modificar Sección" ' Copia
            .Button2.Text = "Cerrar" ' Copia

        End With


    End Sub


End Class
