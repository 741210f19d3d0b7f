''' <summary>
''' The rules that the jobs rest on: translation, the lists of released and cancelled jobs, the
''' queue pass of the timer, the list's three passes, the trial's header.
''' </summary>
Public Class Regole

    ''' <summary>
    ''' Translation works in both directions between English and Italian, and "ID" becomes "Job ID"
    ''' in English. A word already in the target language, or one with no entry, comes back
    ''' unchanged.
    ''' </summary>
    <Fact> Public Sub Trad_NeiDueSensiEConAltreLingue()
        Assert.Equal("In pausa", Traduci.Trad("Paused", "ITA"))
        Assert.Equal("Paused", Traduci.Trad("In pausa", "ENG"))
        Assert.Equal("Job ID", Traduci.Trad("ID", "ENG"))
        Assert.Equal("Documento", Traduci.Trad("Documento", "ITA"))
        ' A language code other than ITA or ENG gives Nothing rather than the input text.
        Assert.Null(Traduci.Trad("Paused", "FRA"))
        Assert.Equal("Sconosciuta", Traduci.Trad("Sconosciuta", "ITA"))
    End Sub

    ''' <summary>
    ''' A status made of two parts joined by " - " is translated part by part only while
    ''' Generale.Lang is ITA. Under ENG it is returned as given.
    ''' </summary>
    <Fact> Public Sub TradStatusText_StatiCompostiSoloInItaliano()
        Try
            Generale.Lang = "ITA"
            Assert.Equal("In pausa - Stampa...", Traduci.TradStatusText("Paused - Printing..."))
            Assert.Equal("Errore - Eliminazione...", Traduci.TradStatusText("Error - Deleting..."))
            Generale.Lang = "ENG"
            Assert.Equal("Paused - Printing...", Traduci.TradStatusText("Paused - Printing..."))
        Finally
            ' Generale.Lang is shared module state and the later tests expect ENG, so it is
            ' restored even when an assertion fails.
            Generale.Lang = "ENG"
        End Try
    End Sub

    <Fact> Public Sub CheckDaStampareEDaEliminare_SoloLeChiaviPresenti()
        Azzera()
        Generale.DaStampare.Add(7, "7")
        Generale.DaEliminare.Add(8, "8")
        Dim f As New frmMain
        ' The check looks at keys only: "7" is a key only in DaStampare and "8" only in
        ' DaEliminare, so each check is true for just its own collection.
        Assert.True(f.CheckDaStampare("7"))
        Assert.False(f.CheckDaStampare("8"))
        Assert.True(f.CheckDaEliminare("8"))
        Assert.False(f.CheckDaEliminare("7"))
        f.Dispose()
    End Sub

    <Fact> Public Sub CodaVuota_DopoLUltimaStampaINuoviSonoTrattenuti()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       ' Elencati returns only once the job's row is listed, so the selection
                       ' below finds it.
                       Dim a As Integer = Elencati(f, "A")(0)
                       Seleziona(f, a)
                       f.StampaSelezionati()
                       ' Job A is printed first; the queue is then expected to stop, with nothing
                       ' left in DaStampare.
                       Attendi(Function() Not LavoriInCoda().ContainsKey(a))
                       Attendi(Function() CodaFerma())
                       Assert.Equal(0, Generale.DaStampare.Count)
                       Assert.Equal("PaperSaver.NET" & vbCrLf & "0 jobs in queque on " & vbCrLf & Coda, f.nico.Text)
                       Dim b As Integer = Elencati(f, "B")(0)
                       ' True means lpstat reports job-hold-until-specified, so a job sent after
                       ' the last print is held.
                       Assert.True(LavoriInCoda()(b))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub ErroreDellaCoda_MessaggioETimerFermo()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document")
                       ' The answerer is registered before the fault, so the modal message box is
                       ' clicked on this thread while Attendi pumps messages.
                       Rispondi(Premi("OK"))
                       Generale.Stampante.DeviceName = "Inesistente"
                       ' Pumping lets tmrPause tick against the missing printer until the error
                       ' turns the timer off.
                       Attendi(Function() Not f.tmrPause.Enabled)
                       Assert.Equal("The printer or class does not exist.", Messaggi(0))
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub PopolaListView_ToglieAggiornaEAggiunge()
        Esegui(60, Sub()
                       Azzera()
                       Dim f As frmMain = ApriMain("Document", "Job ID")
                       ' With the view timer off, only the explicit PopolaListView call changes
                       ' the list.
                       f.tmrView.Enabled = False
                       Dim a As Integer = Invia("A")
                       Dim b As Integer = Invia("B")
                       Dim sparito As New ListViewItem(New String() {"Sparito", "99999"})
                       sparito.Tag = 99999
                       Dim vecchio As New ListViewItem(New String() {"Vecchio titolo", "0"})
                       vecchio.Tag = a
                       f.lstJobs.Items.AddRange({sparito, vecchio})
                       ' Job 99999 is not in the queue, so its row is removed. The row tagged with
                       ' A gets its title and ID rewritten from the queue, and B is added.
                       f.PopolaListView()
                       Assert.Equal(2, f.lstJobs.Items.Count)
                       Assert.Null(Riga(f, 99999))
                       Assert.Equal("A", Riga(f, a).Text)
                       Assert.Equal(CStr(a), Riga(f, a).SubItems(1).Text)
                       Assert.Equal("B", Riga(f, b).Text)
                       Assert.Equal("2", f.lblQueque.Text)
                       f.Close()
                   End Sub)
    End Sub

    <Fact> Public Sub Colonne_ChiaviNellaLinguaScelta()
        Esegui(60, Sub()
                       Azzera()
                       Generale.Lang = "ITA"
                       ' The English key "COLUser Name" is not read under ITA, so only the two
                       ' Italian columns appear.
                       SaveSetting("PaperSaver.NET", "Columns", "COLUser Name", "1")
                       SaveSetting("PaperSaver.NET", "Columns", "WHIPosizione", "123")
                       Dim f As frmMain = ApriMain("Documento", "Posizione")
                       Assert.Equal(New String() {"Documento", "Posizione"}, (From c As ColumnHeader In f.lstJobs.Columns Select c.Text).ToArray())
                       ' Documento has no saved WHI width and gets 60, while Posizione takes its
                       ' saved 123. Closing saves each width under "WHI" plus the header text.
                       Assert.Equal(60, f.lstJobs.Columns(0).Width)
                       Assert.Equal(123, f.lstJobs.Columns(1).Width)
                       f.Close()
                       Assert.Equal("60", GetSetting("PaperSaver.NET", "Columns", "WHIDocumento"))
                   End Sub)
    End Sub

    <Fact> Public Sub Prova_IntestazioneSoloConUnaDataValida()
        Esegui(60, Sub()
                       Azzera()
                       SaveSetting("PaperSaver.NET", "Config", "Type", "Demo")
                       SaveSetting("PaperSaver.NET", "Config", "RegKey", "manomessa")
                       Dim f As frmMain = ApriMain("Document")
                       ' An unreadable RegKey under Type Demo leaves the header plain.
                       Assert.Equal("PaperSaver.NET", f.npMain.HeaderText)
                       SaveSetting("PaperSaver.NET", "Config", "Type", "Scaduta")
                       SaveSetting("PaperSaver.NET", "Config", "RegKey", PaperSaver.NET.Keys.DemoEncrypt(Date.Today))
                       ' With Type not Demo, even a key holding today's date gives no trial header
                       ' once TradAPP applies the texts again.
                       Traduci.TradAPP(f)
                       Assert.Equal("PaperSaver.NET", f.npMain.HeaderText)
                       f.Close()
                   End Sub)
    End Sub

End Class
