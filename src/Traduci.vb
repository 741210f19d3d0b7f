''' <summary>
''' Translates printer and print-job wording between English and Italian, and applies localized
''' captions to the main form. Trad maps a fixed list of status and column words, accepting either
''' language's form as input. TradStatusText replaces phrases inside a whole status string when the
''' global Lang is "ITA". TradAPP copies strings from the Lingua members onto frmMain's controls
''' and, when the registry marks a demo, shows 15 minus the days elapsed since a decrypted date in
''' the header. The routines keep no state of their own; they read Lang, the Lingua members and
''' registry settings.
''' </summary>
Module Traduci

    ''' <summary>
    ''' Each Case lists the English and the Italian form, so a word in either language is turned
    ''' into the form for Lingua. For example, Trad("Carta inceppata", "ENG") and Trad("Paper Jam",
    ''' "ENG") both give "Paper Jam", and passing an already-translated word returns it unchanged.
    ''' Only "ITA" and "ENG" are handled: for any other Lingua a matched Case runs no Return, so the
    ''' function, declared without a return type, ends returning Nothing.
    ''' </summary>
    Public Function Trad(ByVal Parola As String, ByVal Lingua As String)
        Select Case Parola
            Case "Ready", "Pronta"
                If Lingua = "ITA" Then Return "Pronta"
                If Lingua = "ENG" Then Return "Ready"

            Case "Paused", "In pausa"
                If Lingua = "ITA" Then Return "In pausa"
                If Lingua = "ENG" Then Return "Paused"

            Case "Error", "Errore"
                If Lingua = "ITA" Then Return "Errore"
                If Lingua = "ENG" Then Return "Error"

            Case "Deleting...", "Eliminazione in corso..."
                If Lingua = "ITA" Then Return "Eliminazione in corso..."
                If Lingua = "ENG" Then Return "Deleting..."

            Case "Paper Jam", "Carta inceppata"
                If Lingua = "ITA" Then Return "Carta inceppata"
                If Lingua = "ENG" Then Return "Paper Jam"

            Case "Paper Out", "Mancanza Carta"
                If Lingua = "ITA" Then Return "Mancanza Carta"
                If Lingua = "ENG" Then Return "Paper Out"

            Case "Manual Feed Required", "Caricare manualmente"
                If Lingua = "ITA" Then Return "Caricare manualmente"
                If Lingua = "ENG" Then Return "Manual Feed Required"

            Case "Paper Problem", "Problema carta"
                If Lingua = "ITA" Then Return "Problema carta"
                If Lingua = "ENG" Then Return "Paper Problem"

            Case "Offline", "Disconnessa"
                If Lingua = "ITA" Then Return "Disconnessa"
                If Lingua = "ENG" Then Return "Offline"

            Case "Downloading Job", "Scaricamento processo"
                If Lingua = "ITA" Then Return "Scaricamento processo"
                If Lingua = "ENG" Then Return "Downloading Job"

            Case "Busy", "Occupata"
                If Lingua = "ITA" Then Return "Occupata"
                If Lingua = "ENG" Then Return "Busy"

            Case "Printing", "Stampa in corso"
                If Lingua = "ITA" Then Return "Stampa in corso"
                If Lingua = "ENG" Then Return "Printing"

            Case "Output Bill Full", "Cassetto pieno"
                If Lingua = "ITA" Then Return "Cassetto pieno"
                If Lingua = "ENG" Then Return "Output Bill Full"

            Case "Not Available", "Non disponibile"
                If Lingua = "ITA" Then Return "Non disponibile"
                If Lingua = "ENG" Then Return "Not Available"

            Case "Waiting", "In attesa"
                If Lingua = "ITA" Then Return "In attesa"
                If Lingua = "ENG" Then Return "Waiting"

            Case "Processing Job", "Accodamento documenti"
                If Lingua = "ITA" Then Return "Accodamento documenti"
                If Lingua = "ENG" Then Return "Processing Job"

            Case "Initializing", "Inizializzazione"
                If Lingua = "ITA" Then Return "Inizializzazione"
                If Lingua = "ENG" Then Return "Initializing"

            Case "Warming Up", "Riscaldamento"
                If Lingua = "ITA" Then Return "Riscaldamento"
                If Lingua = "ENG" Then Return "Warming Up"

            Case "Toner Low", "Inchiostro basso"
                If Lingua = "ITA" Then Return "Inchiostro basso"
                If Lingua = "ENG" Then Return "Toner Low"

            Case "Toner Out", "Inchiostro esaurito"
                If Lingua = "ITA" Then Return "Inchiostro esaurito"
                If Lingua = "ENG" Then Return "Toner Out"

            Case "Page too Complex", "Pagine troppo complesse"
                If Lingua = "ITA" Then Return "Pagine troppo complesse"
                If Lingua = "ENG" Then Return "Page too Complex"

            Case "User Intervention Required", "Intervento utente richiesto"
                If Lingua = "ITA" Then Return "Intervento utente richiesto"
                If Lingua = "ENG" Then Return "User Intervention Required"

            Case "Out of Memory", "Memoria piena"
                If Lingua = "ITA" Then Return "Memoria piena"
                If Lingua = "ENG" Then Return "Out of Memory"

            Case "Door Open", "Cassetto aperto"
                If Lingua = "ITA" Then Return "Cassetto aperto"
                If Lingua = "ENG" Then Return "Door Open"

            Case "Unable to connect", "Impossibile connettersi"
                If Lingua = "ITA" Then Return "Impossibile connettersi"
                If Lingua = "ENG" Then Return "Unable to connect"

            Case "Power Save Mode", "Modalità risparmio energetico"
                If Lingua = "ITA" Then Return "Modalità risparmio energetico"
                If Lingua = "ENG" Then Return "Power Save Mode"

            Case "Document", "Documento"
                If Lingua = "ITA" Then Return "Documento"
                If Lingua = "ENG" Then Return "Document"

            Case "Job ID", "ID"
                If Lingua = "ITA" Then Return "ID"
                If Lingua = "ENG" Then Return "Job ID"

            Case "Machine Name", "Nome Computer"
                If Lingua = "ITA" Then Return "Nome Computer"
                If Lingua = "ENG" Then Return "Machine Name"

            Case "Notify Name", "Notifica"
                If Lingua = "ITA" Then Return "Notifica"
                If Lingua = "ENG" Then Return "Notify Name"

            Case "Pages Printed", "Pagine Stampate"
                If Lingua = "ITA" Then Return "Pagine Stampate"
                If Lingua = "ENG" Then Return "Pages Printed"

            Case "Position", "Posizione"
                If Lingua = "ITA" Then Return "Posizione"
                If Lingua = "ENG" Then Return "Position"

            Case "Print Processor", "Processore"
                If Lingua = "ITA" Then Return "Processore"
                If Lingua = "ENG" Then Return "Print Processor"

            Case "Priority", "Priorità"
                If Lingua = "ITA" Then Return "Priorità"
                If Lingua = "ENG" Then Return "Priority"

            Case "Size", "Dimensioni"
                If Lingua = "ITA" Then Return "Dimensioni"
                If Lingua = "ENG" Then Return "Size"

            Case "Size Max", "Dimensioni Massime"
                If Lingua = "ITA" Then Return "Dimensioni Massime"
                If Lingua = "ENG" Then Return "Size Max"

            Case "Start Time", "Inizio"
                If Lingua = "ITA" Then Return "Inizio"
                If Lingua = "ENG" Then Return "Start Time"

            Case "Status Text", "Stato"
                If Lingua = "ITA" Then Return "Stato"
                If Lingua = "ENG" Then Return "Status Text"

            Case "Submitted", "Inoltro"
                If Lingua = "ITA" Then Return "Inoltro"
                If Lingua = "ENG" Then Return "Submitted"

            Case "Total Pages", "Pagine totali"
                If Lingua = "ITA" Then Return "Pagine totali"
                If Lingua = "ENG" Then Return "Total Pages"

            Case "Total Pages Max", "Pagine totali massime"
                If Lingua = "ITA" Then Return "Pagine totali massime"
                If Lingua = "ENG" Then Return "Total Pages Max"

            Case "Until Time", "Fine"
                If Lingua = "ITA" Then Return "Fine"
                If Lingua = "ENG" Then Return "Until Time"

            Case "User Name", "Utente"
                If Lingua = "ITA" Then Return "Utente"
                If Lingua = "ENG" Then Return "User Name"

            Case Else
                ' Words outside the table, including any spelled differently from the listed
                ' forms, are passed back as given, whatever Lingua is.
                Return Parola
        End Select
    End Function

    ''' <summary>
    ''' Fills captions, menu texts and panel header/footer texts of the given form from the Lingua
    ''' string members. It only assigns Text, HeaderText and FooterText properties, so calling it
    ''' again simply overwrites the same values.
    ''' </summary>
    Public Sub TradAPP(ByVal f As PaperSaver.NET.frmMain)

        ' Lingua here is the string source referenced by name, not the Trad parameter of the same
        ' name, which exists only inside Trad.
        f.XPlklStampaSel.Text = Lingua.s8
        f.XPlklStampaALL.Text = Lingua.s9
        f.XPlklEliminaSel.Text = Lingua.s10
        f.XPlklEliminaALL.Text = Lingua.s11
        f.lklPropStampante.Text = Lingua.s12
        f.lblStatoStampD.Text = Lingua.s6
        f.lblQuequeD.Text = Lingua.s7
        f.chkStampaImmediatamente.Text = Lingua.s13
        f.XPlklOpzioni.Text = Lingua.s32
        f.XpTBAzioni.HeaderText = Lingua.s31
        f.XPTBOpzioni.HeaderText = Lingua.s5
        f.npMain.FooterText = Lingua.s33
        f.mnuStampa.Text = Lingua.s37
        f.mnuElimina.Text = Lingua.s38
        f.mnuSospendi.Text = Lingua.s39
        f.mnuStampaImmediatamente.Text = Lingua.s13
        f.mnuEliminaTutto.Text = Lingua.s11
        f.mnuStampaTutto.Text = Lingua.s9
        f.mnuRiprstina.Text = Lingua.s40
        f.mnuChiudi.Text = Lingua.s41

        'Tab Impostazioni
        f.XPlklOpzioni.Text = Lingua.s32
        ' Apart from lblNomeStampante and lblQueque, these lines repeat assignments made above
        ' with the same Lingua members. A caption changed in one block must be changed in the
        ' other, or the later assignment wins.
        f.lklPropStampante.Text = Lingua.s12
        f.lblNomeStampante.Text = Lingua.s42
        f.chkStampaImmediatamente.Text = Lingua.s13
        f.lblQueque.Text = Lingua.s7
        f.lblStatoStampD.Text = Lingua.s6
        f.XPlklEliminaALL.Text = Lingua.s11
        f.XPlklEliminaSel.Text = Lingua.s10
        f.XPlklStampaALL.Text = Lingua.s9
        f.XPlklStampaSel.Text = Lingua.s8

        'info
        f.lklRegistra.Text = Lingua.s55
        ' GetSetting reads from the Visual Basic per-user registry area under application
        ' "PaperSaver.NET", section "Config". The header is changed only when Type equals "Demo".
        If GetSetting("PaperSaver.NET", "Config", "Type") = "Demo" Then
            Dim InstallDate As Object
            ' The RegKey setting is passed through Keys.DemoDecrypt and held as Object. It is
            ' checked with IsDate before use, so a result that does not read as a date leaves the
            ' header as it is.
            InstallDate = Keys.DemoDecrypt(GetSetting("PaperSaver.NET", "Config", "RegKey", ""))

            If IsDate(InstallDate) Then
                Dim G As Short
                ' DateDiff counts day boundaries crossed between the decrypted date and now. With
                ' a date 10 days back, G is 15 - 10 = 5; after more than 15 days G goes negative,
                ' and a future date gives more than 15. The Long result is narrowed into a Short.
                G = 15 - DateDiff(DateInterval.Day, InstallDate, Date.Now)
                ' With G = 5 the header reads "PaperSaver.NET  (" followed by s43, "5", s44 and
                ' ")". Any spacing around the number must come from s43 and s44.
                f.npMain.HeaderText = "PaperSaver.NET  (" & Lingua.s43 & G & Lingua.s44 & ")"
            End If
        End If

    End Sub


    ''' <summary>
    ''' Unlike Trad, this works on a whole status string and replaces every occurrence of each
    ''' English phrase, so a combined value such as "Paused - Printing..." becomes "In pausa -
    ''' Stampa...". For any Lang other than "ITA" the text comes back untouched. Its Italian wording
    ''' is its own and differs in places from Trad's, e.g. "Disconnesso" here and "Disconnessa"
    ''' there.
    ''' </summary>
    Friend Function TradStatusText(ByVal JS As String) As String
        If Lang = "ITA" Then

            'Paused => “In pausa” 
            'Error => “Errore” 
            'User Intervention Required => “Richiesto intervento utente” 
            'Offline => “Disconnesso” 
            'Paper Out => “Mancanza carta” 
            'Deleting... => “Eliminazione...” 
            'Printing... => “Stampa...” 
            'Restarting... => “Riavvio...” 
            'Printed => “Stampato” 
            'Deleted => “Eliminato” 
            'Cannot Print => “Impossibile stampare” 


            JS = Replace(JS, "Paused", "In pausa")
            ' Replacements run in this order, each on the output of the previous one. None of the
            ' Italian results contains an English key used later, so no phrase is translated
            ' twice.
            JS = Replace(JS, "Error", "Errore")
            JS = Replace(JS, "User Intervention Required", "Richiesto intervento utente")
            JS = Replace(JS, "Offline", "Disconnesso")
            JS = Replace(JS, "Paper Out", "Mancanza carta")
            JS = Replace(JS, "Deleting...", "Eliminazione...")
            ' "Printing..." matches only with its three dots, so a bare "Printing" stays in
            ' English; the same holds for "Deleting..." and "Restarting...".
            JS = Replace(JS, "Printing...", "Stampa...")
            JS = Replace(JS, "Restarting...", "Riavvio...")
            JS = Replace(JS, "Printed", "Stampato")
            JS = Replace(JS, "Deleted", "Eliminato")
            JS = Replace(JS, "Cannot Print", "Impossibile stampare")
        End If
        Return JS

    End Function



End Module
