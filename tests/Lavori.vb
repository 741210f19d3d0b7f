''' <summary>
''' One test for each job of the program, through its own forms as the program joins them, with
''' jobs sent to CUPS with lp and their state read back from CUPS.
''' </summary>
Public Class Lavori

    <Fact> Public Sub PrimoAvvio_ChiedeLaStampanteESalvaLeScelte()
        Esegui(60, Sub()
                       Azzera()
                       Rispondi(Premi("OK"), Opzioni(Sub(o)
                                                         o.cbxStampanti.SelectedItem = Coda
                                                         Colonne(o, "Document", "Status Text")
                                                     End Sub))
                       Dim f As New frmMain
                       f.Show()
                       Assert.Equal("Select a printer", Messaggi(0))
                       Assert.Equal(Coda, GetSetting("PaperSaver.NET", "Config", "Printer"))
                       ' Each column is saved as its own setting named "COL" plus its caption: "1"
                       ' for a chosen column and "0" for one left out. Status Text therefore gives
                       ' "1" and Job ID gives "0".
                       Assert.Equal("1", GetSetting("PaperSaver.NET", "Columns", "COLStatus Text"))
                       Assert.Equal("0", GetSetting("PaperSaver.NET", "Columns", "COLJob ID"))
                       ' Only the two columns picked in the dialog are built into the list.
                       Assert.Equal(2, f.lstJobs.Columns.Count)
                       Assert.Equal(Coda, f.lblNomeStampante.Text)
                       Assert.True(f.Visible)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub NuoviLavori_TrattenutiEMostrati()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document", "Job ID", "Status Text")
                       ' Invia gives back the CUPS job id. It is used below both to find the row
                       ' and as the key into LavoriInCoda.
                       Dim id As Integer = Invia("Relazione")
                       ' The row appears only after the list is refreshed, so the test waits for
                       ' it, with 1.5 as Attendi's second argument, instead of asserting at once.
                       Attendi(Function() Riga(f, id) IsNot Nothing, 1.5)
                       Assert.True(LavoriInCoda()(id))
                       Assert.True(CodaFerma())
                       ' Cells follow the order of the columns passed to ApriMain: Document is the
                       ' item text, Job ID is subitem 1 and Status Text is subitem 2.
                       Dim r As ListViewItem = Riga(f, id)
                       Assert.Equal("Relazione", r.Text)
                       Assert.Equal(CStr(id), r.SubItems(1).Text)
                       ' "Paused" is the StatusText that CPrinterJobInfo gives a job in CUPS state
                       ' 4, pending-held, so the new job was held and not printed.
                       Assert.Equal("Paused", r.SubItems(2).Text)
                       Assert.Equal("1", f.lblQueque.Text)
                       Assert.Equal("Paused", f.lblStatoStamp.Text)
                       Assert.Equal("PaperSaver.NET" & vbCrLf & "1 jobs in queque on " & vbCrLf & Coda, f.nico.Text)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub StampaSelezionati_RilasciaSoloQuelli()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Dim ids() As Integer = Elencati(f, "A", "B", "C")
                       Dim a As Integer = ids(0), b As Integer = ids(1), c As Integer = ids(2)
                       Seleziona(f, a)
                       ' Selection is followed by the action, once through the task-box link and
                       ' once through the menu. Each must release only the job selected at that
                       ' moment.
                       Evento(f, "XPlklStampaSel_LinkClicked")
                       ' A released job leaves both CUPS's not-completed jobs and the list, and
                       ' the test waits for both.
                       Attendi(Function() Not LavoriInCoda().ContainsKey(a) And Riga(f, a) Is Nothing)
                       Seleziona(f, b)
                       f.mnuStampa.PerformClick()
                       Attendi(Function() Not LavoriInCoda().ContainsKey(b) And Riga(f, b) Is Nothing)
                       ' The pause gives a wrong release of c time to show before c is checked.
                       Pompa(0.5)
                       Assert.True(LavoriInCoda()(c))
                       Assert.NotNull(Riga(f, c))
                       ' lpstat names jobs as queue-id. The -W completed list shows that a ran to
                       ' the end rather than still waiting.
                       Assert.Contains(Coda & "-" & a, Comando("lpstat", "-W completed -o " & Coda))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub EliminaSelezionati_CancellaSoloQuelli()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Dim ids() As Integer = Elencati(f, "A", "B", "C")
                       Dim a As Integer = ids(0), b As Integer = ids(1), c As Integer = ids(2)
                       Seleziona(f, a)
                       Evento(f, "XPlklEliminaSel_LinkClicked")
                       Seleziona(f, b)
                       f.mnuElimina.PerformClick()
                       Attendi(Function() f.lstJobs.Items.Count = 1)
                       ' Only c is left in CUPS; a went through the link and b through the menu.
                       Assert.Equal(New Integer() {c}, LavoriInCoda().Keys)
                       Assert.True(LavoriInCoda()(c))
                       ' CUPS lists cancelled jobs among its completed ones, so a shows here even
                       ' though it was deleted, not printed.
                       Assert.Contains(Coda & "-" & a, Comando("lpstat", "-W completed -o " & Coda))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Sospendi_RiportaInPausaUnLavoroRilasciato()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Dim a As Integer = Elencati(f, "A")(0)
                       Seleziona(f, a)
                       ' Release and hold come back to back: mnuSospendi must put the
                       ' just-released job back on hold before it prints.
                       f.mnuStampa.PerformClick()
                       f.mnuSospendi.PerformClick()
                       Pompa(1.5)
                       Assert.True(LavoriInCoda()(a))
                       ' After 1.5 seconds the job is still in CUPS and the queue is stopped.
                       ' CheckDaStampare also no longer reports a as a job to print.
                       Assert.True(CodaFerma())
                       Assert.False(f.CheckDaStampare(CStr(a)))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub StampaTutti_ChiedeConfermaERilasciaTutto()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Dim b As Integer = Elencati(f, "A", "B")(1)
                       ' A Cancel answer to the confirmation must leave both jobs in place,
                       ' checked after half a second.
                       Rispondi(Premi("Cancel"))
                       Evento(f, "XPlklStampaALL_LinkClicked")
                       Pompa(0.5)
                       Assert.Equal(2, LavoriInCoda().Count)
                       Rispondi(Premi("OK"))
                       f.mnuStampaTutto.PerformClick()
                       Attendi(Function() LavoriInCoda().Count = 0 And f.lstJobs.Items.Count = 0)
                       ' Both the link and the menu ask for confirmation, with the same text.
                       Assert.Equal(New String() {"Are you sure?", "Are you sure?"}, Messaggi)
                       Assert.Contains(Coda & "-" & b, Comando("lpstat", "-W completed -o " & Coda))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub EliminaTutti_ChiedeConfermaECancellaTutto()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Elencati(f, "A", "B")
                       ' The same pattern as for printing, with the menu and the link swapped:
                       ' Cancel first, then OK.
                       Rispondi(Premi("Cancel"))
                       f.mnuEliminaTutto.PerformClick()
                       Pompa(0.5)
                       Assert.Equal(2, LavoriInCoda().Count)
                       Rispondi(Premi("OK"))
                       Evento(f, "XPlklEliminaALL_LinkClicked")
                       Attendi(Function() LavoriInCoda().Count = 0 And f.lstJobs.Items.Count = 0)
                       ' Two confirmations, one for each attempt, are the only messages shown.
                       Assert.Equal(2, Messaggi.Count)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub StampaImmediatamente_NonTrattieneESiRicorda()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       ' The menu item and the checkbox share one state, so clicking the menu
                       ' checks the box.
                       f.mnuStampaImmediatamente.PerformClick()
                       Assert.True(f.chkStampaImmediatamente.Checked)
                       Pompa(0.3)
                       Dim a As Integer = Invia("A")
                       ' With the option on, a job sent afterwards is never held. Within a second
                       ' it has left the not-completed jobs and shows among the completed ones.
                       Pompa(1)
                       Assert.False(LavoriInCoda().ContainsKey(a))
                       Assert.Contains(Coda & "-" & a, Comando("lpstat", "-W completed -o " & Coda))
                       f.Close()
                       ' The choice is saved as PrintDirectly on close, and a new main window
                       ' reads it back.
                       Assert.Equal("1", GetSetting("PaperSaver.NET", "Config", "PrintDirectly"))
                       f = ApriMain("Document")
                       Assert.True(f.chkStampaImmediatamente.Checked)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub EliminaDopoMinuti_CancellaIScadutiE0MaiNessuno()
        ' More than 61 seconds are pumped here, hence 120 instead of 60 as Esegui's first
        ' argument.
        Esegui(120, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       ' Timing starts at 0, and 0 deletes nothing: Vecchio is still in CUPS after
                       ' 61 seconds.
                       Assert.Equal(0, f.Timing)
                       Dim vecchio As Integer = Invia("Vecchio")
                       Pompa(30)
                       Dim nuovo As Integer = Invia("Nuovo")
                       Pompa(31)
                       Assert.True(LavoriInCoda()(vecchio))
                       ' Worked case: at this point Vecchio is about 61 seconds old and Nuovo
                       ' about 31. With a limit of 1 minute, only Vecchio is over it and is
                       ' cancelled within 2 seconds, while Nuovo stays.
                       f.Timing = 1
                       Attendi(Function() Not LavoriInCoda().ContainsKey(vecchio), 2)
                       Pompa(0.5)
                       Assert.True(LavoriInCoda()(nuovo))
                       f.Close()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Three Options dialogs are answered in turn, with OK for the message each faulty one raises:
    ''' first no printer, then a printer with no column, then valid choices.
    ''' </summary>
    <Fact> Public Sub Opzioni_RifiutanoIVuotiESalvanoTutto()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Dim stampanti As New List(Of String)
                       Rispondi(Opzioni(Sub(o)
                                            For Each s As String In o.cbxStampanti.Items
                                                stampanti.Add(s)
                                            Next
                                            ' Index -1 leaves no printer selected, which must be
                                            ' refused with "Select a printer".
                                            o.cbxStampanti.SelectedIndex = -1
                                        End Sub), Premi("OK"),
                                Opzioni(Sub(o)
                                            o.cbxStampanti.SelectedItem = Coda
                                            ' Passing no column names must be refused with "Select
                                            ' almost a column".
                                            Colonne(o)
                                        End Sub), Premi("OK"),
                                Opzioni(Sub(o)
                                            Colonne(o, "Job ID", "User Name")
                                            o.nudEliminaDopo.Value = 5
                                            o.chkLanciaAvvio.Checked = True
                                            o.chkLanciaRidotto.Checked = True
                                        End Sub))
                       Evento(f, "XPlklOpzioni_LinkClicked")
                       Assert.Contains(Coda, stampanti)
                       ' Only the two refusals produce messages; the third, valid dialog shows
                       ' none.
                       Assert.Equal(New String() {"Select a printer", "Select almost a column"}, Messaggi)
                       Assert.Equal(5, f.Timing)
                       Assert.Equal("5", GetSetting("PaperSaver.NET", "Config", "Timing"))
                       Assert.Equal("1", GetSetting("PaperSaver.NET", "Config", "RunMinimized"))
                       Assert.Equal("0", GetSetting("PaperSaver.NET", "Columns", "COLDocument"))
                       Assert.Equal(New String() {"Job ID", "User Name"}, (From c As ColumnHeader In f.lstJobs.Columns Select c.Text).ToArray())
                       ' Launch at start-up is a value named PaperSaver.NET under the machine's
                       ' Run key, set to the executable path.
                       Dim run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                       Assert.Equal(Application.ExecutablePath, run.GetValue("PaperSaver.NET"))

                       Dim avvio As Boolean
                       ' When opened again, the dialog shows the saved start-up choice. The Cancel
                       ' answer must then discard the new limit and the new columns.
                       Rispondi(Opzioni(Sub(o)
                                            avvio = o.chkLanciaAvvio.Checked
                                            o.nudEliminaDopo.Value = 9
                                            Colonne(o, "Document")
                                        End Sub, "Cancel"))
                       Evento(f, "XPlklOpzioni_LinkClicked")
                       Assert.True(avvio)
                       Assert.Equal(5, f.Timing)
                       Assert.Equal(2, f.lstJobs.Columns.Count)

                       ' Unchecking launch at start-up and confirming removes the Run value.
                       Rispondi(Opzioni(Sub(o) o.chkLanciaAvvio.Checked = False))
                       Evento(f, "XPlklOpzioni_LinkClicked")
                       Assert.Null(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("PaperSaver.NET"))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Lingua_ItalianoPerDidascalieColonneEStati()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document", "Status Text")
                       Dim a As Integer = Elencati(f, "A")(0)
                       ' Index 1 of the language list is saved as "ITA". Captions, column headers
                       ' and status texts must all change together.
                       Rispondi(Opzioni(Sub(o) o.cbxLingue.SelectedIndex = 1))
                       Evento(f, "XPlklOpzioni_LinkClicked")
                       Assert.Equal("ITA", GetSetting("PaperSaver.NET", "Config", "Lang"))
                       Assert.Equal("Azioni", f.XpTBAzioni.HeaderText)
                       Assert.Equal("Stampa Selezionati", f.XPlklStampaSel.Text)
                       Assert.Equal("Ripristina", f.mnuRiprstina.Text)
                       Assert.Equal(New String() {"Documento", "Stato"}, (From c As ColumnHeader In f.lstJobs.Columns Select c.Text).ToArray())
                       ' The row's status text is rewritten only on a refresh, so the test waits
                       ' for it.
                       Attendi(Function() Riga(f, a) IsNot Nothing)
                       Assert.Equal("In pausa", Riga(f, a).SubItems(1).Text)
                       Assert.Equal("In pausa", f.lblStatoStamp.Text)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Vassoio_RiduceANascostoERipristinaLaLista()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Pompa(0.5)
                       ' The minimize button of the main panel, clicked as a user does.
                       Dim pulsante As Control = (From c As Control In f.npMain.Controls Where c.GetType().Name = "HeaderButton" And c.Visible Order By c.Left).First()
                       ' Of the visible header buttons, found by type name, the leftmost is taken.
                       ' xdotool moves the real pointer to its centre in screen coordinates and
                       ' clicks, so the click comes through the X server as a user's would.
                       Dim p As Drawing.Point = pulsante.PointToScreen(New Drawing.Point(pulsante.Width \ 2, pulsante.Height \ 2))
                       Comando("xdotool", "mousemove " & p.X & " " & p.Y & " click 1")
                       Attendi(Function() Not f.Visible)
                       ' While the window is hidden the refresh timer is off, so a job sent in
                       ' that time is not listed even after 1.5 seconds.
                       Assert.False(f.tmrView.Enabled)
                       Dim a As Integer = Invia("A")
                       Pompa(1.5)
                       Assert.Null(Riga(f, a))
                       ' Double-clicking the tray icon restores the window in Normal state,
                       ' restarts the timer and lists the waiting job.
                       Evento(f, "nico_DoubleClick")
                       Assert.True(f.Visible)
                       Assert.Equal(FormWindowState.Normal, f.WindowState)
                       Assert.True(f.tmrView.Enabled)
                       Assert.NotNull(Riga(f, a))
                       ' Closed as the window manager closes it, not through the tray's Close.
                       f.Close()
                       ' Closing must leave the queue not stopped.
                       Assert.False(CodaFerma())
                   End Sub)
    End Sub

    <Fact> Public Sub ProprietaStampante_MostraLaCoda()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Rispondi(Premi("OK"))
                       Evento(f, "lklPropStampante_LinkClicked")
                       Assert.Contains(Coda, Messaggi(0))
                       Assert.Contains("file:///dev/null", Messaggi(0))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Info_VersioneEDiritti()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Dim testi As New List(Of String)
                       ' leggi returns False for any other form. It returns True once it has read
                       ' the four labels of the about box and closed it, and it is queued once for
                       ' each way of opening the box.
                       Dim leggi As Func(Of Form, Boolean) = Function(o)
                                                                 Dim a As frmAbout = TryCast(o, frmAbout)
                                                                 If a Is Nothing Then Return False
                                                                 testi.AddRange({a.lblVersione.Text, a.lblDiritti.Text, a.lblLicensedTo.Text, a.lblCode.Text})
                                                                 a.Close()
                                                                 Return True
                                                             End Function
                       Rispondi(leggi)
                       Evento(f, "lklInfo_LinkClicked")
                       Rispondi(leggi)
                       f.mnuInfo.PerformClick()
                       ' Two openings of four texts each give 8; texts 0 to 3 come from the first.
                       Assert.Equal(8, testi.Count)
                       Assert.Equal("Software Version:  " & GetType(frmMain).Assembly.GetName().Version.ToString, testi(0))
                       Assert.StartsWith("This computer program is protected", testi(1))
                       ' With no registration, the owner and code labels hold only their captions.
                       Assert.Equal("Registered to: ", testi(2))
                       Assert.Equal("Activation code:   ", testi(3))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Registra_RifiutaCodiciErratiERiportaLaFinestra()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       Pompa(0.3)
                       Evento(f, "lklRegistra_LinkClicked")
                       ' Opening the registration window hides the main one.
                       Pompa(0.5)
                       Assert.False(f.Visible)
                       Dim r As frmRegistratore = Aperto(Of frmRegistratore)()
                       Assert.Equal("Register", r.npRegistra.HeaderText)
                       Assert.Equal("Activation code:   ", r.lblCodice.Text)
                       r.txtProprietario.Text = "Mario Rossi"
                       r.txtCodice.Text = "ABCD-EFGH-1234-5678"
                       ' One OK is queued for each refusal: first a well-formed but wrong code,
                       ' then an empty one.
                       Rispondi(Premi("OK"), Premi("OK"))
                       r.cmdRegistra.PerformClick()
                       r.txtCodice.Text = ""
                       r.cmdRegistra.PerformClick()
                       Assert.Equal(New String() {"Invalid activation code", "Invalid activation code"}, Messaggi)
                       ' Refused codes write neither the Type nor the Owner setting.
                       Assert.Equal("", GetSetting("PaperSaver.NET", "Config", "Type", ""))
                       Assert.Equal("", GetSetting("PaperSaver.NET", "Config", "Owner", ""))
                       r.Close()
                       ' Closing the registration window brings the main one back in Normal state.
                       Assert.True(f.Visible)
                       Assert.Equal(FormWindowState.Normal, f.WindowState)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Prova_15GiorniDalPrimoAvvio()
        Esegui(60, Sub()
                       Azzera()
                       SaveSetting("PaperSaver.NET", "Config", "Printer", Coda)
                       SaveSetting("PaperSaver.NET", "Columns", "COLDocument", "1")
                       ' A printer and a column are saved beforehand, so no first-start questions
                       ' need answers here.
                       Assert.Equal("PaperSaver.NET  (Trial: 15 days remaining)", Avvia())
                       ' The first start records "Demo" with a RegKey, and a second start leaves
                       ' that key unchanged.
                       Assert.Equal("Demo", GetSetting("PaperSaver.NET", "Config", "Type"))
                       Dim chiave As String = GetSetting("PaperSaver.NET", "Config", "RegKey")
                       Avvia()
                       Assert.Equal(chiave, GetSetting("PaperSaver.NET", "Config", "RegKey"))
                       ' Worked case: a key encoding a date three days back leaves 15 - 3 = 12
                       ' days.
                       SaveSetting("PaperSaver.NET", "Config", "RegKey", PaperSaver.NET.Keys.DemoEncrypt(Date.Today.AddDays(-3)))
                       Assert.Equal("PaperSaver.NET  (Trial: 12 days remaining)", Avvia())
                   End Sub)
    End Sub

    <Fact> Public Sub StampanteNonPiuInstallata_RichiedeLeOpzioni()
        Esegui(60, Sub()
                       Azzera()
                       ' "Scomparsa" is a queue name that CUPS does not have.
                       SaveSetting("PaperSaver.NET", "Config", "Printer", "Scomparsa")
                       SaveSetting("PaperSaver.NET", "Columns", "COLDocument", "1")
                       Dim durante As String = Nothing
                       Rispondi(Premi("OK"), Opzioni(Sub(o)
                                                         ' This is read while the dialog is open: the missing
                                                         ' printer has already been cleared from the
                                                         ' settings, so "" is expected.
                                                         durante = GetSetting("PaperSaver.NET", "Config", "Printer")
                                                         o.cbxStampanti.SelectedItem = Coda
                                                     End Sub))
                       Dim f As New frmMain
                       f.Show()
                       Assert.Equal("Select a printer", Messaggi(0))
                       Assert.Equal("", durante)
                       Assert.Equal(Coda, GetSetting("PaperSaver.NET", "Config", "Printer"))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub NomeStampante_SuggerimentoColNomeIntero()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       ' The tooltip is set on MouseEnter, so the event is raised before the
                       ' tooltip is read.
                       Evento(f, "lblNomeStampante_MouseEnter")
                       Assert.Equal(Coda, f.tlpStampante.GetToolTip(f.lblNomeStampante))
                       f.Close()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Starts the program with its own Sub Main and gives back the main window's header once it
    ''' shows; then closes the window.
    ''' </summary>
    Private Function Avvia() As String
        Dim testata As String = Nothing
        ' A Forms timer ticks only inside a message loop, so this one acts only while
        ' Generale.Main below is running the program.
        Dim tmr As New System.Windows.Forms.Timer
        tmr.Interval = 200
        AddHandler tmr.Tick, Sub()
                                 Dim f As frmMain = Aperto(Of frmMain)()
                                 ' The timer ticks every 200 ms, and earlier ticks do nothing
                                 ' until a main window is open and visible.
                                 If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                 tmr.Stop()
                                 ' testata is set only here, so Avvia gives back Nothing if
                                 ' Generale.Main returns before a main window becomes visible.
                                 testata = f.npMain.HeaderText
                                 f.Close()
                             End Sub
        tmr.Start()
        Generale.Main()
        Return testata
    End Function

End Class
