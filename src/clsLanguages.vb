' Two classes, Inglese and Italiano, hold the program's interface texts in English and Italian.
' Both declare the same public String fields, s0 to s56. Each constructor fills in its class's
' texts, so a new instance is ready to read at once. Because the field names are the same in both
' classes and Option Strict Off allows late binding, an Object variable holding either instance
' can read the same field names. Nothing is shared between the two classes, and the fields can be
' changed by any code that holds an instance.
Option Strict Off
Option Explicit On 
''' <summary>
''' English texts, one public field per slot. The numbered comments above the fields give the slot
''' index and say where in the interface the text is used.
''' </summary>
Public Class Inglese
    '0 STATUSBAR TASTO DESTRO
    Public s0 As String
    '1 TOOLTIP Pulsante STAMPA TUTTO
    Public s1 As String
    '2 TOOLTIP Pulsante STAMPA SELEZIONE
    Public s2 As String
    '3 TOOLTIP Pulsante ELIMINA SELEZIONE
    Public s3 As String
    '4 TOOLTIP Pulsante ELIMINA TUTTO
    Public s4 As String
    '5 OPZIONI
    Public s5 As String
    '6 STATO (vicino al nome stampante)
    Public s6 As String
    '7 LAVORI IN CODA (vicino al numero lavori)
    Public s7 As String
    '8 nomi pulsanti
    Public s8 As String
    ''' <summary>
    ''' s9 to s11 continue the button-name group that starts at s8.
    ''' </summary>
    Public s9 As String
    Public s10 As String
    Public s11 As String
    '12 menu del tasto destro
    Public s12 As String
    Public s13 As String
    Public s14 As String
    '15 configura
    Public s15 As String
    Public s16 As String
    ''' <summary>
    ''' The numbering jumps from s16 to s18 and there is no s17 field, so code that reads fields by
    ''' number has to skip 17.
    ''' </summary>
    Public s18 As String
    Public s19 As String
    Public s20 As String
    Public s21 As String
    Public s22 As String
    Public s23 As String
    Public s24 As String
    Public s25 As String
    Public s26 As String
    Public s27 As String
    Public s28 As String
    Public s29 As String
    Public s30 As String
    Public s31 As String
    Public s32 As String
    Public s33 As String
    Public s34 As String
    Public s35 As String
    Public s36 As String
    Public s37 As String
    Public s38 As String
    Public s39 As String
    Public s40 As String
    Public s41 As String
    Public s42 As String
    Public s43 As String
    Public s44 As String
    Public s45 As String
    Public s46 As String
    Public s47 As String
    Public s48 As String
    Public s49 As String
    Public s50 As String
    Public s51 As String
    Public s52 As String
    Public s53 As String

    ''' <summary>
    ''' s54 to s56 hold the restart notice, the register label and the invalid-code message.
    ''' </summary>
    Public s54 As String
    Public s55 As String
    Public s56 As String
    ''' <summary>
    ''' Every field from s1 to s56 is assigned here, but s0 never is, so s0 stays Nothing after
    ''' construction.
    ''' </summary>
    Public Sub New()
        s1 = "Print all documents"
        s2 = "Print selected documents"
        s3 = "Delete selected documents"
        s4 = "Delete all documents"
        s5 = "Options"
        ' s6 and s7 end with a space so that a value placed right after them reads cleanly, for
        ' example "Status: " followed by the printer status.
        s6 = "Status: "
        s7 = "Jobs Count: "
        s8 = "Print Selected"
        s9 = "Print All"
        s10 = "Delete Selected"
        s11 = "Delete All"
        s12 = "Printer Properties"
        s13 = "Print immediately"
        s14 = "The easy way to save paper, ink and money"
        s15 = "Printer"
        s16 = "Delete job after"
        ' This text completes the s16 label. A value of 0 in the delete-after setting means jobs
        ' are never deleted.
        s18 = "minutes (0=Never delete)"
        s19 = "Run at startup"
        s20 = "Run minimized"
        s21 = "Language"
        s22 = "Columns"
        s23 = "Cancel"
        s24 = "English"
        s25 = "Italian"
        s26 = "Configure PaperSaver.NET"
        s27 = "Select a printer"
        ' The doubled quotes inside the literal each produce one quote character, so the text
        ' reads: Set time for "Delete job after".
        s28 = "Set time for ""Delete job after"""
        s29 = "Select almost a column"
        s30 = "Change printer cause all quequed jobs to be printed. Continue?"
        s31 = "Actions"
        s32 = "Settings"
        s33 = "Save ink, paper and money!"
        s34 = "Select a printer"
        s35 = "Shutdown application"
        s36 = "No columns selected"
        s37 = "Print"
        s38 = "Delete"
        s39 = "Pause"
        s40 = "Show"
        s41 = "Close"
        s42 = "Printer"
        ' s43 and s44 go on either side of a number: "Trial: " & 12 & " days remaining" gives
        ' "Trial: 12 days remaining".
        s43 = "Trial: "
        s44 = " days remaining"
        s45 = "Right click on icon for menu"
        s46 = "Background execution"
        s47 = "Software Version:  "
        s48 = "This computer program is protected by copyright law and international treaties. Unauthorized duplication or distribution of this program, or any portion of it, may result in severe civil of criminal penalties, and will be prosecuted to the maximum extent possible under the law."
        s49 = "Registered to: "
        s50 = "Activation code:   "
        s51 = "Are you sure?"
        s52 = "Confirm..."
        ' s53 has a space at each end because it goes between a job count and a printer name, for
        ' example 3 followed by " jobs in queque on " and then the name.
        s53 = " jobs in queque on "
        s54 = "PaperSaver.NET: Close and restart application..."
        s55 = "Register"
        s56 = "Invalid activation code"
    End Sub
End Class
''' <summary>
''' Italian texts, with the same field names, order and numbered comments as Inglese, so field sN is
''' the same slot in both classes.
''' </summary>
Public Class Italiano
    '0 STATUSBAR TASTO DESTRO
    Public s0 As String
    '1 TOOLTIP Pulsante STAMPA TUTTO
    Public s1 As String
    '2 TOOLTIP Pulsante STAMPA SELEZIONE
    Public s2 As String
    '3 TOOLTIP Pulsante ELIMINA SELEZIONE
    Public s3 As String
    '4 TOOLTIP Pulsante ELIMINA TUTTO
    Public s4 As String
    '5 OPZIONI
    Public s5 As String
    '6 STATO (vicino al nome stampante)
    Public s6 As String
    '7 LAVORI IN CODA (vicino al numero lavori)
    Public s7 As String
    '8 nomi pulsanti
    Public s8 As String
    Public s9 As String
    Public s10 As String
    Public s11 As String
    '12 menu del tasto destro
    Public s12 As String
    Public s13 As String
    Public s14 As String
    '15 configura
    Public s15 As String
    Public s16 As String
    ''' <summary>
    ''' The same gap at s17 appears here, which keeps the numbering in step with Inglese.
    ''' </summary>
    Public s18 As String
    Public s19 As String
    Public s20 As String
    Public s21 As String
    Public s22 As String
    Public s23 As String
    Public s24 As String
    Public s25 As String
    Public s26 As String
    Public s27 As String
    Public s28 As String
    Public s29 As String
    Public s30 As String
    Public s31 As String
    Public s32 As String
    Public s33 As String
    Public s34 As String
    Public s35 As String
    Public s36 As String
    Public s37 As String
    Public s38 As String
    Public s39 As String
    Public s40 As String
    Public s41 As String
    Public s42 As String
    Public s43 As String
    Public s44 As String
    Public s45 As String
    Public s46 As String
    Public s47 As String
    Public s48 As String
    Public s49 As String
    Public s50 As String
    Public s51 As String
    Public s52 As String
    Public s53 As String

    Public s54 As String
    Public s55 As String
    Public s56 As String
    ''' <summary>
    ''' This constructor follows the same pattern as the one in Inglese: s1 to s56 are set and s0 is
    ''' left as Nothing.
    ''' </summary>
    Public Sub New()
        s1 = "Stampa tutti i documenti in coda"
        s2 = "Stampa documenti selezionati"
        s3 = "Elimina documenti selezionati"
        s4 = "Elimina tutti i documenti in coda"
        s5 = "Opzioni"
        ' The Italian labels keep the trailing space, so joining them to a value gives the same
        ' spacing as in English.
        s6 = "Stato: "
        s7 = "Processi in coda: "
        s8 = "Stampa Selezionati"
        s9 = "Stampa Tutti"
        s10 = "Elimina Selezionati"
        s11 = "Elimina Tutti"
        s12 = "Proprietà stampante"
        s13 = "Stampa immediatamente"
        s14 = "Il metodo più facile per risparmiare carta, inchiostro e soldi"
        s15 = "Stampante da monitorare"
        s16 = "Elimina processi dopo"
        ' This text keeps the same meaning for zero as the English one: 0 means jobs are not
        ' deleted.
        s18 = "minuti (0=Non eliminare)"
        s19 = "Lancia all'avvio"
        s20 = "Avvia ridotto a icona"
        s21 = "Lingua"
        s22 = "Colonne visualizzate"
        s23 = "Annulla"
        ' s24 and s25 are the names of the two languages, written here in Italian, so a language
        ' list built from them shows the names in the current language.
        s24 = "Inglese"
        s25 = "Italiano"
        s26 = "Configura PaperSaver.NET"
        s27 = "Selezionare una stampante"
        s28 = "Indicare un tempo di eliminazione"
        s29 = "Selezionare almeno una colonna"
        s30 = "Cambiando la stampante i documenti in coda verranno stampati. Proseguire?"
        s31 = "Azioni"
        s32 = "Configurazioni"
        s33 = "Risparmia inchiostro, carta e denaro"
        s34 = "Nessuna stampante attualmente configurata"
        s35 = "L'applicazione non può proseguire"
        s36 = "Nessuna colonna selezionata"
        s37 = "Stampa"
        s38 = "Elimina"
        s39 = "Sospendi"
        s40 = "Ripristina"
        s41 = "Chiudi"
        s42 = "Stampante"
        ' s43 and s44 go around a day count in the same way as in Inglese: "Valutazione: " & 12 &
        ' " giorni rimasti".
        s43 = "Valutazione: "
        s44 = " giorni rimasti"
        s45 = "Utilizzare il tasto destro del mouse per il menu"
        s46 = "Esecuzione in background"
        s47 = "Versione software:  "
        s48 = "Questo programma è tutelato dalle leggi sui diritti d'autore e dalle disposizioni dei trattati internazionali. La riproduzione o distribuzione non autorizzata di questo programma, o di parte di esso, sarà perseguibile civilmente o penalmente nella misura massima consentita dalla legge in vigore."
        s49 = "Registrato a:  "
        s50 = "Codice attivazione  "
        s51 = "Sei sicuro?"
        s52 = "Conferma..."
        ' The spaces at both ends keep the count and the printer name apart when the three parts
        ' are joined.
        s53 = " documenti in sospeso su "
        s54 = "PaperSaver.NET: Chiudere e riavviare l'applicazione..."
        s55 = "Registra"
        s56 = "Codice di attivazione non valido"
    End Sub
End Class
