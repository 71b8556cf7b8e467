' Switches the user interface to English by assigning fixed English captions to the controls of
' many forms and to this form's own menu items, labels and status bar. It reads no input and
' returns nothing: each assignment overwrites whatever the control held before, so the last
' caption set wins. The other forms are reached by name through With blocks, and their controls
' are addressed by generated names such as Label4 or Button2, whose numbers do not follow their
' order on screen. To change a wording, edit the string here. To support a new control, add an
' assignment to the block for its form.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private, so it can only be called from code inside Form1, in any partial part of it. It
    ''' takes no arguments, so calling it again simply reapplies the same captions. It has to run
    ''' after every control it names exists, because each line dereferences a control member.
    ''' </summary>
    Private Sub idioma_2()
        ' Fills the About box. Its two version-related labels receive only fixed heading text
        ' here, not the actual version values.
        With acercade
            .Label1.Text = "Velnenix Access Control and Presence"
            .Label2.Text = "Version GarriNo"
            .Label4.Text = "DB Version"
            .Label8.Text = "Serial Number"
            .Label6.Text = "All rights for VelneNix Biometry © 2016"
            .Button1.Text = "Close"
        End With

        ' The update dialog. Label6 carries a long sentence, so its width and wrapping decide
        ' whether the whole sentence stays visible.
        With Actualizacion
            .Text = "     Update"
            .Label1.Text = "Update details available:"
            .Label2.Text = "Software"
            .Label3.Text = "Version:"
            .Label4.Text = "Last Update"
            .Label5.Text = "Improved Version"
            .Label6.Text = "Please note that if you have contracted the Support & Updates Online, you should not update your software."
            .Button1.Text = "Download Update and Update"
            .Button2.Text = "Cancel"
            ' vbNewLine splits this caption over two lines, so the label must be tall enough for
            ' both.
            .Label7.Text = "Downloading, please wait" & vbNewLine & "It may take several minutes ..."

        End With

        ' Two groups, each with a code field, a repeat field and its own Save button. The code and
        ' repeat labels are Label1/Label2 in GroupBox1 but Label4/Label3 in GroupBox2, so editing
        ' by number alone can change the wrong group.
        With codadminusu
            .Text = "     Set Administrator and User code"
            .GroupBox1.Text = "Code Administrator"
            .Label1.Text = "Code"
            .Label2.Text = "Repeat Code"
            .Button1.Text = "Save"
            .GroupBox2.Text = "user code"
            .Label4.Text = "Code"
            .Label3.Text = "Repeat Code"
            .Button2.Text = "Save"
            .Button3.Text = "Close"
        End With

        ' Label5, Label1 and Label2 come before the Add button, and Label4, Label6 and Label3 come
        ' before the Modify button, with the same three texts. A wording change must therefore be
        ' made in both sets to keep them matching.
        With confiterminal
            .Text = "     Biometric Terminal Configuration"
            .Label5.Text = "Terminal ID"
            .Label1.Text = "IP Address"
            .Label2.Text = "Description Terminal"
            .Button3.Text = "Add"
            .Label4.Text = "Terminal ID"
            .Label6.Text = "IP Address"
            .Label3.Text = "Description Terminal"
            .guardep.Text = "Modify Terminal"
            .CheckBox1.Text = "Delete after import Transfers"
            ' This is caption text only. Nothing in this method sets an import interval, so
            ' editing the minutes here does not change any timing.
            .CheckBox2.Text = "Import automatically (every 5 min)"
            .Button2.Text = "Close"
        End With

        ' Backup dialog. Label2 and Label3 show an example path and a warning as static text; they
        ' validate nothing.
        With copiaseg
            .Text = "     Backup"
            .Label1.Text = "Path of the backup"
            .Label2.Text = "Example: 'c:\copies\copy.sql'"
            .Label3.Text = "NO SPACES"
            .Button1.Text = "Create Backup"
            .Button3.Text = "Restore backup seguirdad"
            .Button2.Text = "Close"
        End With

        ' Only the caption of CheckBox1 is set here; its checked state is left as it was.
        With CrearBD
            .Text = "     Create Database"
            .Label1.Text = "Server"
            .Label2.Text = "Password"
            .CheckBox1.Text = "Only save password"
            .Button1.Text = "Create Database"
        End With

        ' Only one label of this form is translated, so any other text it shows stays as it was.
        With dat
            .Label1.Text = "Start Events"
        End With

        ' As in the terminal form, Label1/Label2 sit before Add and Label4/Label3 before Modify
        ' (guardep), sharing the same texts.
        With departamentos
            .Text = "     Departments"
            .Label1.Text = "Department Code"
            .Label2.Text = "Description Department"
            .Button1.Text = "Add"
            .Label4.Text = "Department Code"
            .Label3.Text = "Description Department"
            .guardep.Text = "Modify"
            .Button2.Text = "Close"
        End With


        With empleact
            .Text = "     Employees currently working"
            .Label1.Text = "Currently working"
            .Label2.Text = "Absent today:"
            .Button1.Text = "Update"
            .Button2.Text = "Close"
        End With

        ' Company data form. Label2 keeps the literal abbreviation NIF unchanged.
        With empresa
            .Text = "     Company Data"
            .Label1.Text = "Company"
            .Label2.Text = "NIF"
            .Label3.Text = "Address"
            .Label4.Text = "Phone"
            .Button1.Text = "Save"
            .Button2.Text = "Close"
        End With

        ' The two date labels are numbered in reverse (Label5 "From", Label4 "Until"). Swapping
        ' the numbers would swap the captions on screen.
        With fich_man
            .Text = "     Transfers Manuals"
            .Label1.Text = "User:"
            .Label2.Text = "Status"
            .Label5.Text = "From the day:"
            .Label4.Text = "Until the day:"
            .Label3.Text = "Transfer ID"
            .Button6.Text = "Load Transfers between those dates"
            .Button3.Text = "Save Changes"
            .Button4.Text = "Delete Transfer"
            .Button5.Text = "Close"
        End With

        ' This list form and the two that follow (fichtotal, listfich) use the same control names
        ' for the search, export, print and close buttons, so a wording change usually belongs in
        ' all three blocks.
        With fichemp
            .Text = "     Transfers paired"
            .Label1.Text = "Show signings"
            .Label2.Text = "From the day:"
            .Label3.Text = "Until the day:"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel (.csv)"
            .Button3.Text = "Print"
            .Button4.Text = "Close"
        End With

        With fichtotal
            .Text = "     List of Total Transfers"
            .Label1.Text = "Show signings"
            .Label2.Text = "From day"
            .Label3.Text = "To Day"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel (.csv)"
            .Button3.Text = "Print"
            .Button4.Text = "Close"
        End With

        ' From here the assignments target Form1's own controls directly, with no With block. They
        ' are grouped by top-level menu, each parent item followed by its entries.
        ArchivoToolStripMenuItem1.Text = "File"
        MinimizarAIconoToolStripMenuItem.Text = "Minimize to Icon"

        UsuariosToolStripMenuItem1.Text = "Users"
        ListadoDeUsuariosToolStripMenuItem1.Text = "User List"
        ' The two import entries differ only by "new" versus "all"; the second caption warns in
        ' text that it is meant for a first run.
        ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.Text = "Import new users of Terminal 1"
        ImportarUsuariosDelTerminal1ToolStripMenuItem.Text = "Import all users of Terminal 1 (only use the 1st time)"

        DepartamentosToolStripMenuItem1.Text = "Departments"
        ' The parent menu item and its first child both read "Departments".
        DepartamentoToolStripMenuItem.Text = "Departments"
        SeccionesToolStripMenuItem1.Text = "Sections"

        FichajesToolStripMenuItem1.Text = "Transfers"
        ListadoDeFichajesToolStripMenuItem.Text = "List of Transfers"
        ListadoDeFichajesEmparejadosToolStripMenuItem1.Text = "List of Matched Transfers"
        ListadoDeFichajesTotalesToolStripMenuItem.Text = "List of Total Transfers"
        EmpleadosTrabajandoActualmenteToolStripMenuItem1.Text = "Employees Working"
        ImportarDatosDeTodosLosTerminalesToolStripMenuItem.Text = "Import Transfers of all terminals"
        ImportarFichajesDesdeArchivoToolStripMenuItem.Text = "Import from File Transfers"

        HorariosToolStripMenuItem1.Text = "work schedules"
        NuevoHorarioToolStripMenuItem1.Text = "New work schedule"
        ListadoDeHorariosToolStripMenuItem1.Text = "List of Schedule"

        BaseDeDatosToolStripMenuItem1.Text = "Database"
        CrearBaseDeDatosToolStripMenuItem1.Text = "Create Database"
        EliminarBaseDeDatosToolStripMenuItem.Text = "Delete Database"
        CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.Text = "Backup Database"
        ConfiguracionToolStripMenuItem.Text = "Settings"
        TerminalBiometricoToolStripMenuItem.Text = "Biometric Terminals"
        DistribuidorToolStripMenuItem.Text = "Distributor"
        ModificarCodigoAdministradorYUsuarioToolStripMenuItem.Text = "Modify Administrator and User code"
        FichajesEIncidenciasManualesToolStripMenuItem.Text = "Transfers Manuals"
        ImpresoraDePartesToolStripMenuItem.Text = "Report printer"
        EmpresaToolStripMenuItem.Text = "Company"
        IdiomaToolStripMenuItem.Text = "Language"

        AcercaDeDCPToolStripMenuItem.Text = "About GarriNo Off Face"
        AyudaToolStripMenuItem1.Text = "Help"

        RegistrarDCPToolStripMenuItem.Text = "Register GarriNo Off Face"
        VerVentanaEventosInicioToolStripMenuItem.Text = "View Events window Home"

        NotificarDeUnErrorToolStripMenuItem.Text = "Report a bug"

        ' The value labels below (est_Asis, f_hasta_asis, ultima_version_Autorizada, comen_asis)
        ' are reset to "undefined" or "No comment". Any real support status already shown is lost,
        ' so it must be filled in again after this method runs.
        Label12.Text = "Support / Updates"
        Label17.Text = "State"
        est_Asis.Text = "undefined"
        Label18.Text = "Valid until"
        f_hasta_asis.Text = "undefined"
        Label42.Text = "Version permitted"
        ultima_version_Autorizada.Text = "undefined"
        Label14.Text = "Note:"
        comen_asis.Text = "No comment"

        ' Only the notice and its hint text are set; whether they are visible is not changed here.
        Label48.Text = "Update Available"
        Label47.Text = "Click here for more information"

        Label7.Text = "Velnenix Access Control and Presence"

        ' carga and borrado only get captions here; their state is not touched.
        carga.Text = "Loading Automatic Transfers"
        borrado.Text = "Transfers Automatic Clearing"

        Label9.Text = "Software - Biometry - Security"
        Label3.Text = "Version:"

        ' ToolStripStatusLabel1 and impre are reset to placeholder text, which overwrites any
        ' status or printer name shown before the call, just like the support labels above.
        ToolStripStatusLabel1.Text = "No data"
        ToolStripStatusLabel5.Text = "Report printer"
        impre.Text = "None"

        ' Distributor form. Button1 ("Next") and Button2 ("Save") are translated together in one
        ' block.
        With frmdistri
            .Text = "     Distributor"
            .Label1.Text = "Security code"
            .Button1.Text = "Next"
            .Label2.Text = "Distributor"
            .Label3.Text = "Name in terminal"
            .Button2.Text = "Save"
        End With

        ' Splash form. REGISTRADOA, nmaquina and nserie are set to "Unregistered", so registration
        ' details must be written into them after this call, not before.
        With inicio
            .Label5.Text = "Velnenix Access Control and Presence"
            .Label1.Text = "Version:"
            .Label2.Text = "Registered to:"
            .Label4.Text = "Machine Number"
            .Label6.Text = "Serial Number"
            .REGISTRADOA.Text = "Unregistered"
            .nmaquina.Text = "Unregistered"
            .nserie.Text = "Unregistered"

            .Label8.Text = "Loading drivers ..."
            .Label9.Text = "All rights for VelneNix Biometry © 2016"
        End With

        With listfich
            .Text = "     List of Transfers"
            .Label1.Text = "Show signings"
            .Label2.Text = "From day"
            .Label3.Text = "To Day"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel (.csv)"
            .Button3.Text = "Print"
            .Button4.Text = "Close"
        End With

        ' The schedule list uses Label14 for "Weekday" and Label9–Label12 for the session times,
        ' with Label12 for input 2 and Label11 for output 2. The new schedule form below numbers
        ' these differently, so the two blocks cannot be copied into each other unchanged.
        With listhorarios
            .Text = "     List of Schedule"
            .GroupBox1.Text = "Select"
            .Label15.Text = "Select Time"
            .Button5.Text = "Next"
            .GroupBox2.Text = "Timetable"
            .Label13.Text = "Schedule No."
            .Label9.Text = "Time Input Session 1"
            .Label10.Text = "Time Out Session 1"
            .Label12.Text = "Time Input Session 2"
            .Label11.Text = "Time Out Session 2"
            .Label14.Text = "Weekday"
            .Label2.Text = "Monday"
            .Label3.Text = "Tuesday"
            .Label4.Text = "Wednesday"
            .Label5.Text = "Thursday"
            .Label6.Text = "Friday"
            .Label7.Text = "Saturday"
            .Label8.Text = "Sunday"
            .Button2.Text = "Save Changes"
            .Label1.Text = "Alias"
            .Button4.Text = "Back"
            .Button3.Text = "Close"

        End With

        ' User list form. Button7 and Button6 share the caption "<- Search"; this block sets no
        ' other difference between them.
        With listusu
            .Text = "     User List"
            .Label1.Text = "Code"
            .Label2.Text = "Full Name"
            .Label4.Text = "Phone"
            .Label6.Text = "Email"
            .Label5.Text = "Date Added"
            .Label22.Text = "Date Fired"
            .Button7.Text = "<- Search"
            .Button6.Text = "<- Search"
            .Label10.Text = "Department"
            .Label11.Text = "Section"
            .Label12.Text = "Work schedule"
            .Label8.Text = "Cargo"
            .Label9.Text = "Extra Info"
            .Label16.Text = "Prox Card."
            ' The caption keeps a trailing space inside the quotes.
            .Label26.Text = "DNI / NIF "

            .Button5.Text = "Export (.csv)"
            .modi.Text = "Modify"
            .guar.Text = "Save"
            .Button4.Text = "Search"
            .Button1.Text = "Close"
        End With
        ' Same layout as codadminusu above, including the swapped Label3/Label4 in the second
        ' group; only the group titles and the form title differ.
        With modcodadminusu
            .Text = "     Edit Code Administrator / User"
            .GroupBox1.Text = "New manager code"
            .Label1.Text = "Code"
            .Label2.Text = "Repeat Code"
            .Button1.Text = "Save"
            .GroupBox2.Text = "New user code"
            .Label4.Text = "Code"
            .Label3.Text = "Repeat Code"
            .Button2.Text = "Save"
            .Button3.Text = "Close"
        End With

        ' Prompt for the manager code. CheckBox1 gets only its caption; its checked state is left
        ' as it was.
        With msgseg
            .Text = "     Enter the manager code"
            .Label1.Text = "Code Administrator"
            .Button1.Text = "OK"
            .CheckBox1.Text = "Remember"
            .Button2.Text = "Cancel"
        End With

        ' New schedule form. Label13 is "Weekday" here, while Label14 is "Alias".
        With Nhorario
            .Text = "     New work schedule"
            .Label1.Text = "Schedule #"
            .Label14.Text = "Alias"
            .Label9.Text = "Time Input Session 1"
            .Label10.Text = "Time Out Session 1"
            .Label12.Text = "Time Input Session 2"
            .Label11.Text = "Time Out Session 2"
            ' Label14 is assigned the same text a second time; the later assignment is the one
            ' that stays.
            .Label14.Text = "Alias"
            .Label2.Text = "Monday"
            .Label3.Text = "Tuesday"
            .Label4.Text = "Wednesday"
            .Label5.Text = "Thursday"
            .Label6.Text = "Friday"
            .Label7.Text = "Saturday"
            .Label8.Text = "Sunday"
            .Label13.Text = "Weekday"
            .Button1.Text = "Save"
            .Button2.Text = "Close"
        End With

        ' Registration form. The two "(Required)" markers are caption text only; nothing here
        ' enforces them.
        With registro
            .Label1.Text = "Version:"
            .Label2.Text = "Was not yet registered Garrino"
            .Label8.Text = "Velnenix Access Control and Presence"
            .Label3.Text = "You need to contact VelneNix to get the serial number"
            .Label5.Text = "Email: (Required)"
            .Label11.Text = "Registered to: (Required)"
            .Label7.Text = "Machine Number"
            .Label6.Text = "Serial Number"
            .Button1.Text = "Register"
            .Button3.Text = "Trial"
            .Button2.Text = "Exit"
            .Label4.Text = "All rights for VelneNix Biometry © 2016"
        End With

        ' Sections form, with the same add and edit pairing: Label1–Label3 before Add and
        ' Label6–Label4 before guarsec, in reverse number order.
        With secciones
            .Text = "     Sections"
            .Label1.Text = "Department"
            .Label2.Text = "Code Section"
            .Label3.Text = "Description Section"
            .Button1.Text = "Add"
            .Label6.Text = "Department"
            .Label5.Text = "Code Section"
            .Label4.Text = "Description Section"
            .guarsec.Text = "Edit Section"
            .Button2.Text = "Close"
        End With

    End Sub
End Class
