''' <summary>
''' Holds every user-visible text of the program in German, English and French, and applies the
''' selected language to the controls of the program's forms. Each table is a rectangular String
''' array. The first index picks the language row (0 German, 1 English, 2 French, matching the index
''' fields), and the second index picks a text slot, so a text is read as table(selected_language,
''' slot). Slots are positional: inserting a string in the middle of a row shifts every later slot
''' for all readers. To switch language, set selected_language and then call load_language.
''' </summary>
Module languages
    'public variables
    Public selected_language As Integer

    'language
    Public german As Integer = 0
    ''' <summary>
    ''' english and french, like german, are plain Public Integer fields rather than constants, so
    ''' assigning to them changes the index they stand for. Their values must match the row order of
    ''' every table below. selected_language starts at 0 (the Integer default), so German is shown
    ''' until it changes, and any value outside 0 to 2 makes each table lookup throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public english As Integer = 1
    Public french As Integer = 2

    'Start.vb
    Public title(,) As String = { _
 {"Auswertesoftware für RFID-Handlesegerät ELRETRA LC M3"}, _
 {"Software for RFID reader type ELRETRA LC M3"}, _
 {"Logiciel pour lecteur RFID ELRETRA LC M3"}}

    ''' <summary>
    ''' Visual Basic requires every row of a rectangular initializer to have the same element count,
    ''' so adding a text to one language but not the others fails to compile. load_language reads
    ''' slots 0 to 4 here for the load, process, settings, exit and help menu items.
    ''' </summary>
    Public main_menue(,) As String = { _
 {"Datenbank laden", "Datenbank auswerten/bearbeiten", "Einstellungen", "Beenden", "Hilfe"}, _
 {"Load database", "Process database", "Settings", "Exit", "Help"}, _
 {"Charger base de données", "Modifier base de données", "Paramètres", "Quitter", "Aide"}}

    ''' <summary>
    ''' Slot 0 labels the synchronise item and slot 1 the load-from-PC item of the database submenu.
    ''' </summary>
    Public database_menue(,) As String = { _
 {"Datenbank mit ELRETRA LC synchronisieren", "Datenbank von PC laden"}, _
 {"Synchronise database with ELRETRA LC", "Load database from PC"}, _
 {"Synchronisation de la base de données avec ELRETRA LC", "Charger la base de données à partir de PC"}}

    ''' <summary>
    ''' Slot 0 labels the COM port item and slot 1 the language item of the settings menu.
    ''' </summary>
    Public settings_menue(,) As String = { _
 {"COM-Port wählen", "Sprache wählen"}, _
 {"Select COM port", "Select language"}, _
 {"Selection du port COM ", "Selection langue"}}

    Public help_menue(,) As String = { _
 {"Info", "Bedienungsanleitung"}, _
 {"Info", "Manual"}, _
 {"Info", "Manuel"}}

    ''' <summary>
    ''' Each row names all three languages in that row's own language. load_language maps slots 0, 1
    ''' and 2 to the German, English and French menu items, so the slot order must follow the
    ''' language index order.
    ''' </summary>
    Public language_menue(,) As String = { _
 {"Deutsch", "Englisch", "Französisch"}, _
 {"German", "English", "French"}, _
 {"allemand", "anglais", "français"}}

    ''' <summary>
    ''' One back text is shared by the Zurück menu item of four forms.
    ''' </summary>
    Public back_menue(,) As String = { _
 {"Zurück"}, _
 {"Back"}, _
 {"Retour"}}

    ''' <summary>
    ''' yes_button becomes the caption of the ok button on noConnection.
    ''' </summary>
    Public yes_button(,) As String = { _
 {"Ja"}, _
 {"Yes"}, _
 {"Oui"}}

    ''' <summary>
    ''' The same cancel text is applied to both noConnection and man_com_wahl.
    ''' </summary>
    Public cancel_button(,) As String = { _
 {"Abbrechen"}, _
 {"Cancel"}, _
 {"Abandonner"}}

    ''' <summary>
    ''' Twelve slots per row, not applied by load_language. Slots 2 to 11 pair a digit with a part
    ''' of the device, ending with "0 =" for the reset key. The English and French slot 2 contain
    ''' long runs of spaces inside the string.
    ''' </summary>
    Public info_text(,) As String = { _
 {"Auswerteprogramm für", "RFID-Handlesegerät ELRETRA LC M3+", "1 = Ladekabel mit USB-AnschlussPort", "2 = Display", "3 = LifeCheck Sensor", "4 = Scroll-Tasten", "5 = ESC-Taste", "6 = OK-Taste", "7 = OFF-Taste", "8 = ON-Taste", "9 = Steckernetzteil", "0 = RESET-Taste (Hardware Reset)"}, _
 {"Evaluation program for", "RFID reader type ELRETRA LC M3+", "1 = Charging cable with                              USB connection port", "2 = Display", "3 = LifeCheck sensor", "4 = Scroll keys", "5 = Escape key", "6 = OK key", "7 = OFF key", "8 = ON key", "9 = Plug-in power supply", "0 = RESET button (hardware reset)"}, _
 {"Programme d'évaluation pour", "Lecteur RFID ELRETRA LC M3+", "1 = câble de recharge avec                         port de connexion USB", "2 = écran", "3 = LifeCheck sensor", "4 = touche de défilement", "5 = touche ESC", "6 = touche OK (entrée)", "7 = touche OFF (quitte)", "8 = touche ON (marche)", "9 = bloc d'alimentation", "0 = touche RESET (reset matériel)"}}

    ''' <summary>
    ''' Two slots per row, not applied by load_language. Like every table here, all three rows must
    ''' keep the same length.
    ''' </summary>
    Public contact_text(,) As String = { _
 {"Kontakt", "Postfach 4711"}, _
 {"contact", "Postfach 4711"}, _
 {"contact", "Postfach 4711"}}

    ''' <summary>
    ''' vbCr splits the question into two lines, so a message shown with this text asks two things
    ''' at once.
    ''' </summary>
    Public DB_saved_text(,) As String = { _
 {"Wollen Sie wirklich zurück ins Hauptmenü ?" & vbCr & "Wurde die Datenbank bereits gesichert ?"}, _
 {"Back to main menu ?" & vbCr & "Saved database ?"}, _
 {"Retour au menu principal ?" & vbCr & " Avez-vous effectué une sauvegarde de la base de données ?"}}

    ''' <summary>
    ''' Fourteen slots per row, so slot 13 is the empty-database text. In the English and French
    ''' rows slots 2 and 3 are identical while the German row differs. Slot 8 ends with a colon, so
    ''' it reads as a prefix before a file name.
    ''' </summary>
    Public communication_texts(,) As String = { _
 {"Verbindung wurde hergestellt", "Datei wurde gesendet", "Verbindung konnte nicht hergestellt werden", "keine Verbindung möglich", "Erneut versuchen eine Verbindung zu erstellen ?", "CRC-Fehler", "Fehler aufgetreten -> Abbruch", "Übertragung abgeschlossen", "Ungültiger Dateiname: ", "Übertragung läuft", "kein ACK für Datenblock -> Abbruch", "kein ACK für EOT -> Abbruch", "Warte auf Herstellung der Verbindung", "leere Datenbank"}, _
 {"Connected", "File transmitted", "No connection possible", "No connection possible", " Connection error! Try again?", "CRC error", "Error -> Cancel", "Transmission completed", "Invalid file name :", "Transmission in process", "No ACK for data -> Cancel", "No ACK for EOT -> Cancel", "Waiting for connection", "Empty database"}, _
 {"Connexion établie", "Fichier envoyé", "Aucune connexion possible", "Aucune connexion possible", "Nouvel essai pour établir une connexion ?", "Erreur CRC", "Erreur survenue -> Abandonner", "Transfert terminé", "Nom du fichier non valide:", "Transfert commencé", "Aucun ACK pour bloc de données -> Abandonner", "Aucun ACK pour EOT -> Abandonner", "Attente connexion", "Base de données vide"}}

    ''' <summary>
    ''' Twelve slots per row. Slot 0 ends with a space in every language, so text placed directly
    ''' after it stays separated. Slots 2 to 5 all start with the same "changes not stored" sentence
    ''' before the specific cause.
    ''' </summary>
    Public database_error_labels(,) As String = { _
 {"Zeile ", "ungültig und wird deshalb nicht übernommen", "Änderungen können nicht übernommen werden! Datenreihe nicht vollständig!", "Änderungen können nicht übernommen werden! Eingabe darf kein ',' oder ';' enthalten", "Änderungen können nicht übernommen werden! Positionsnummer muss eine Zahl sein", "Änderungen können nicht übernommen werden! Eingabeformat ungültig", "Steckplatz mehrfach vergeben", "keine Datenbank geladen!", "Positions-Nr. mehrfach vergeben", "Sie müssen zuvor die zugehörige Datenbank vom PC laden!", "unterschiedliche DB Namen -> Abbruch !", "Zuvor Änderungen übernehmen !"}, _
 {"Line ", "Invalid, will be skipped.", "Changes will not be stored! Data incomplete!", "Changes will not be stored! Error! No ',' or ';'", "Changes will not be stored! Position No. must be a number", "Changes will not be stored! Invalid input format!", "Terminal in multiple use", "No database loaded!", "Position No. in multiple use", "Please load appropriate database from PC first!", "Different db names -> Cancel !", "Please save changes first !"}, _
 {"Ligne ", "N'est pas valide et sera sauté.", "Les modifications ne seront pas sauvegardées! Informations incomplètes!", "Les modifications ne seront pas sauvegardées! Entrée ne peut pas contenir une ',' ou ';'", "Les modifications ne seront pas sauvegardées! Position No. doit être un nombre", "Les modifications ne seront pas sauvegardées! Format d'entrée non valide!", "Usage multiple du terminal", "Aucune base de données chargée!", "Usage multiple de la même Position No.", "Avant la base de données doit être chargée à partir de PC!", "Noms de base de données différents -> Abandonner !", "Confirmation de modifications !"}}

    ''' <summary>
    ''' A single slot whose second line, after vbCr, lists the characters accepted in a database
    ''' name.
    ''' </summary>
    Public database_name(,) As String = { _
 {"Name der Datenbank ungültig !" & vbCr & "gültige Zeichen : 0,1,2...8,9 - A,B,C...Y,Z - a,b,c...y,z - !#$%&()*+-/?[]"}, _
 {"Invalid database name !" & vbCr & "valid characters : 0,1,2...8,9 - A,B,C...Y,Z - a,b,c...y,z - !#$%&()*+-/?[]"}, _
 {"Nome de base de données non valide !" & vbCr & "caractère valide : 0,1,2...8,9 - A,B,C...Y,Z - a,b,c...y,z - !#$%&()*+-/?[]"}}

    ''' <summary>
    ''' load_language uses only slot 0, as the window title prefix, and slot 11, for the name label.
    ''' The English and French slots 2 and 3 contain vbCr line breaks where the German ones do not.
    ''' </summary>
    Public database_labels(,) As String = { _
 {"Datenbank bearbeiten", "Datensatz-Nr.", "Steckplatz (7-stellig)", "Artikel-Nr. (6-stellig)", "Status", "Uhrzeit letzte Prüfung", "Datum letzte Prüfung", "letzte erfolgreiche Prüfung", "Kommentar", "Datenbank freigegeben", "Datenbank gesperrt", "Datenbankname (12-stellig) : "}, _
 {"Edit database", "Data record No.", "Terminal" & vbCr & "(7 characters)", "Part No. (6 characters)", "Status", "Time of last check", "Date of last check", "Last successful check", "Comments", "Database unlocked", "Database locked", "db name (12 characters) : "}, _
 {"Modifier la base de données", "Enregistrement No.", "Terminal" & vbCr & "(7 caractères)", "Référence" & vbCr & "(6 caractères)", "Etat", "Heure du dernier test", "Date du dernier test", "Dernier test réussi", "Commentaires", "Base de données ouverte", "Base de données fermée", "Nom base de données (12 caractères) : "}}

    ''' <summary>
    ''' load_language reads slots 0, 2, 3, 4 and 5 and leaves slot 1 unassigned. unlock_B receives
    ''' slot 0 and lock_B slot 3, so their captions are the edit and save-changes texts.
    ''' </summary>
    Public database_buttons(,) As String = { _
 {"Datenbank bearbeiten", "Datenbank von PC einlesen", "An Handlesegerät senden", "Änderungen übernehmen", "Datenbank auf PC speichern", "Bericht drucken"}, _
 {"Edit database", "Load database from PC", "Send to reader", "Save changes", "Save database to PC", "Print report"}, _
 {"Modifier la base de données", "Charger base de données à partir de PC", "Envoyer au lecteur", "Effectuer modifications ", "Sauvegarder base de données sur le PC", "Imprimer rapport"}}

    'receive_data.vb
    Public receive_buttons(,) As String = { _
 {"Datei von ELRETRA LC laden"}, _
 {"Load file from ELRETRA LC"}, _
 {"Charger fichier de ELRETRA LC"}}

    ''' <summary>
    ''' The six slots map in order to the form title, header, selected_L, connect_L, filename_L and
    ''' bytecount_L of receive_data. The header text uses vbCr to show three instruction lines.
    ''' </summary>
    Public receive_labels(,) As String = { _
 {"Datenbank synchronisieren", "Bitte das Handlesegerät ELRETRA LC mit der USB-Schnittstelle Ihres PC verbinden" & vbCr & " --> anschließend am Handlesegerät den Modus 'Datenbank: Transfer M3->PC' einstellen" & vbCr & "--> zuletzt 'Datei von ELRETRA LC laden' anklicken", "Ausgewählter COM Port:", "Verbindungsstatus:", "Empfangene Datei:", "Dateilänge [Byte]:"}, _
 {"Synchronise database", "Please connect the reader ELRETRA LC to the USB port of your PC" & vbCr & " --> then select the reader modus 'Send database'" & vbCr & " ---> finally click 'Load database from ELRETRA LC'", "Selected COM port:", "Line status", "Received file", "File length [byte]:"}, _
 {"Synchronisation de la base de données ", "SVP connectez le lecteur ELRETRA LC avec le port USB de votre PC" & vbCr & " --> Puis sur le lecteur sélectionnez le mode 'Base de données Envoyer'" & vbCr & " ---> Enfin cliquez 'Charger fichier de ELRETRA LC'", "Port COM selectionné:", "Etat de connexion", "Fichier reçu", "Longueur du fichier [byte]:"}}

    'send_data.vb
    Public send_buttons(,) As String = { _
 {"Datei an ELRETRA LC senden"}, _
 {"Send file to ELRETRA LC"}, _
 {"Envoyer fichier à ELRETRA LC"}}

    ''' <summary>
    ''' Four slots per row with the same roles as the first four of receive_labels, applied to
    ''' send_data.
    ''' </summary>
    Public send_labels(,) As String = { _
 {"Datenbank senden", "Bitte das Handlesegerät ELRETRA LC mit der USB-Schnittstelle Ihres PC verbinden" & vbCr & " --> anschließend 'Datei an ELRETRA LC senden' anklicken" & vbCr & " --> zuletzt am Handlesegerät den Modus 'Datenbank: Transfer PC->M3' einstellen", "Ausgewählter COM Port:", "Verbindungsstatus:"}, _
 {"Send database", "Please connect the reader ELRETRA LC to the USB port of your PC" & vbCr & " --> then click 'Send database to ELRETRA LC'" & vbCr & " --> Finally select the reader modus 'Load database'", "Selected COM port:", "Line status"}, _
 {"Envoyer base de données", "SVP connectez le lecteur ELRETRA LC avec le port USB de votre PC" & vbCr & " --> Puis cliquez 'Envoyer fichier à ELRETRA LC'" & vbCr & " --> Enfin sur le lecteur selectionnez le mode 'Base de données Recevoir'", "Port COM selectionné:", "Etat de connexion"}}

    'print_data.vb
    Public print_labels(,) As String = { _
 {"Bericht drucken", "Überschrift:", "erstellt durch:"}, _
 {"Print report", "Title:", "Author:"}, _
 {"Imprimer rapport", "Titre:", "Auteur:"}}

    ''' <summary>
    ''' Unlike print_labels, which holds the title and field labels, this table holds only the print
    ''' button caption.
    ''' </summary>
    Public print_buttons(,) As String = { _
 {"Bericht drucken"}, _
 {"Print report"}, _
 {"Imprimer rapport"}}

    ''' <summary>
    ''' Fifteen slots per row. Slot 2 starts with a space, so it can follow a name without extra
    ''' spacing.
    ''' </summary>
    Public report_labels(,) As String = { _
 {"RFID-Prüfbericht", "erstellt von : ", " am : ", "Seite ", "DB.Nr.", "Steckplatz", "Artikel Nr.", "Status", "Uhrzeit", "Datum", "geprüft", "Kommentar", "letzte Prüfung", "erfolgreich", "zuletzt"}, _
 {"RFID test report", "Written by : ", " Date : ", "Page ", "db No.", "Terminal", "Part No.", "Status", "Time", "Date", "Check", "Comments", "Last check", "Successful", "Last"}, _
 {"Rapport d'essai RFID", "Rédigé par : ", " Date : ", "Page ", "No.BD", "Terminal", "Référence", "Etat", "Heure", "Date", "Testé", "Commentaires", "Dernier test", "Reussi", "Dernier"}}

    'PCLoad / PCSave
    Public load_from_pc_labels(,) As String = { _
 {"Datei von PC laden", "Textdatei|*.txt|MS Excel|*.csv"}, _
 {"Load file from PC", "Text|*.txt|MS Excel|*.csv"}, _
 {"Charger fichier à partir de PC", "texte |*.txt|MS Excel|*.csv"}}

    ''' <summary>
    ''' Slot 1 uses the .NET FileDialog.Filter format of description|pattern pairs. It has one pair
    ''' here and two in load_from_pc_labels, and the number of parts separated by | must stay even
    ''' or the filter is rejected.
    ''' </summary>
    Public save_to_pc_labels(,) As String = { _
 {"Datei auf PC speichern", "Textdatei|*.txt"}, _
 {"Save file to PC", "Text|*.txt"}, _
 {"Charge fichier sur le PC", "texte |*.txt"}}

    'man_com_Wahl, noConnection 
    Public COMPort_labels(,) As String = { _
 {"COM Port wählen", "angewählter serieller Port:"}, _
 {"Select COM port", "Selected serial port:"}, _
 {"Sélectionner le port COM", "Port série selectionné:"}}

    ''' <summary>
    ''' A single slot, used as the title of the noConnection form.
    ''' </summary>
    Public no_connection_labels(,) As String = { _
 {"Kommunikationsproblem"}, _
 {"Communication problem"}, _
 {"Problème de communication "}}

    ''' <summary>
    ''' Slot 0 is ok, slot 1 replace, and slot 2 unchecked. The index order matters wherever a
    ''' status number picks one of these texts.
    ''' </summary>
    Public status_labels(,) As String = { _
 {"ok", "austauschen", "ungetestet"}, _
 {"ok", "Replace", "Unchecked"}, _
 {"ok", "Remplacer", "Non-testé"}}


    ''' <summary>
    ''' Copies the texts of the current selected_language into the controls of Start, receive_data,
    ''' send_data, database, print_report, noConnection and man_com_wahl, reached through their
    ''' default form instances. It only reads the tables and assigns Text properties, so calling it
    ''' again after changing selected_language relabels every listed control. Controls not named
    ''' here keep whatever text they already had.
    ''' </summary>
    Public Sub load_language()
        'load language in form Start
        Start.Text = title(selected_language, 0)
        ' The Start menu draws on four tables: main_menue for the top items, and database_menue,
        ' settings_menue and language_menue for the submenus.
        Start.DatenToolStripMenuItem.Text = main_menue(selected_language, 0)
        Start.EmpfangenToolStripMenuItem.Text = database_menue(selected_language, 0)
        Start.vonPCLadenToolStripMenuItem.Text = database_menue(selected_language, 1)
        Start.AnsichtToolStripMenuItem.Text = main_menue(selected_language, 1)
        Start.EinstellungenToolStripMenuItem.Text = main_menue(selected_language, 2)
        Start.VerbindungToolStripMenuItem.Text = settings_menue(selected_language, 0)
        Start.SpracheToolStripMenuItem.Text = settings_menue(selected_language, 1)
        Start.DeutschToolStripMenuItem.Text = language_menue(selected_language, 0)
        Start.EnglischToolStripMenuItem.Text = language_menue(selected_language, 1)
        Start.FranzToolStripMenuItem.Text = language_menue(selected_language, 2)
        Start.EndeToolStripMenuItem.Text = main_menue(selected_language, 3)
        Start.HilfeToolStripMenuItem.Text = main_menue(selected_language, 4)
        Start.InfoToolStripMenuItem.Text = help_menue(selected_language, 0)
        Start.BedienungsanleitungToolStripMenuItem.Text = help_menue(selected_language, 1)

        'load language in form receive_data
        receive_data.ZurückToolStripMenuItem.Text = back_menue(selected_language, 0)
        ' receive_data takes its title from slot 0 and its instruction header from slot 1 of
        ' receive_labels, with the remaining slots applied to the labels below.
        receive_data.Text = receive_labels(selected_language, 0)
        receive_data.header.Text = receive_labels(selected_language, 1)
        receive_data.selected_L.Text = receive_labels(selected_language, 2)
        receive_data.connect_L.Text = receive_labels(selected_language, 3)
        receive_data.filename_L.Text = receive_labels(selected_language, 4)
        receive_data.bytecount_L.Text = receive_labels(selected_language, 5)
        receive_data.connect_B.Text = receive_buttons(selected_language, 0)

        'load language in form send_data
        send_data.ZurückToolStripMenuItem.Text = back_menue(selected_language, 0)
        send_data.Text = send_labels(selected_language, 0)
        send_data.header.Text = send_labels(selected_language, 1)
        send_data.selected_L.Text = send_labels(selected_language, 2)
        send_data.connect_L.Text = send_labels(selected_language, 3)
        send_data.connect_B.Text = send_buttons(selected_language, 0)

        'load language in form database
        database.ZurückToolStripMenuItem.Text = back_menue(selected_language, 0)
        ' PCLoad.pc_datname is read at the moment of this call. If the database name changes
        ' later, the title keeps the old name until load_language runs again.
        database.Text = database_labels(selected_language, 0) & " : " & PCLoad.pc_datname
        database.DB_name_L.Text = database_labels(selected_language, 11)
        database.unlock_B.Text = database_buttons(selected_language, 0)
        database.send_B.Text = database_buttons(selected_language, 2)
        database.lock_B.Text = database_buttons(selected_language, 3)
        database.save_B.Text = database_buttons(selected_language, 4)
        database.print_B.Text = database_buttons(selected_language, 5)

        'load language in form print_report
        print_report.ZurückToolStripMenuItem.Text = back_menue(selected_language, 0)
        ' print_report takes its title, header and author label from print_labels slots 0 to 2,
        ' and its button from print_buttons.
        print_report.Text = print_labels(selected_language, 0)
        print_report.header.Text = print_labels(selected_language, 1)
        print_report.author_L.Text = print_labels(selected_language, 2)
        print_report.print_B.Text = print_buttons(selected_language, 0)

        'load language in form noConnection
        noConnection.Text = no_connection_labels(selected_language, 0)
        ' noConnection has no text table of its own for its buttons and reuses the shared cancel
        ' and yes texts.
        noConnection.cancel_B.Text = cancel_button(selected_language, 0)
        noConnection.ok_B.Text = yes_button(selected_language, 0)

        'load language in form man_com_wahl
        man_com_wahl.Text = COMPort_labels(selected_language, 0)
        ' man_com_wahl reuses cancel_button as well, so changing that text affects both dialogs.
        man_com_wahl.COM_selected_L.Text = COMPort_labels(selected_language, 1)
        man_com_wahl.cancel_B.Text = cancel_button(selected_language, 0)
    End Sub

End Module
