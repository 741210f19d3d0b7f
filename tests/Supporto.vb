Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a clean start (settings, module state, the CUPS queue), jobs sent with lp
''' and read back with lpstat, a UI thread with a bounded time, and an answerer for modal windows.
''' </summary>
Module Supporto
    Public Const Coda As String = "TestPrinter"
    ''' <summary>
    ''' The texts of the message boxes that the answerer has answered, in order.
    ''' </summary>
    Public Messaggi As New List(Of String)

    Public Sub Azzera()
        Try
            DeleteSetting("PaperSaver.NET")
        Catch ex As Exception
        End Try
        Comando("cancel", "-a " & Coda)
        Comando("cupsenable", Coda)
        Generale.Lang = "ENG"
        Generale.Lingua = New Inglese
        Generale.NomeStampante = ""
        Generale.Stampante.DeviceName = ""
        Generale.DaStampare = New Collection
        Generale.DaEliminare = New Collection
        Messaggi.Clear()
    End Sub

    Public Function Comando(ByVal nome As String, ByVal argomenti As String) As String
        Dim psi As New ProcessStartInfo(nome, argomenti)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p As Process = Process.Start(psi)
            Dim testo As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return testo
        End Using
    End Function

    ''' <summary>
    ''' Sends a file to the queue with lp and gives back the job's ID.
    ''' </summary>
    Public Function Invia(ByVal titolo As String) As Integer
        Dim uscita As String = Comando("lp", "-d " & Coda & " -t """ & titolo & """ /etc/hostname")
        Return CInt(Text.RegularExpressions.Regex.Match(uscita, Coda & "-(\d+)").Groups(1).Value)
    End Function

    ''' <summary>
    ''' Sends one job for each title and waits until the main window lists them all.
    ''' </summary>
    Public Function Elencati(ByVal f As frmMain, ByVal ParamArray titoli() As String) As Integer()
        Dim ids() As Integer = Array.ConvertAll(titoli, AddressOf Invia)
        Attendi(Function() ids.All(Function(id) Riga(f, id) IsNot Nothing))
        Return ids
    End Function

    ''' <summary>
    ''' The queue's jobs that are not finished, as CUPS reports them: ID and whether it is held.
    ''' </summary>
    Public Function LavoriInCoda() As Dictionary(Of Integer, Boolean)
        Dim r As New Dictionary(Of Integer, Boolean)
        Dim id As Integer = 0
        For Each riga As String In Comando("lpstat", "-l -o " & Coda).Split(ControlChars.Lf)
            Dim m = Text.RegularExpressions.Regex.Match(riga, "^" & Coda & "-(\d+)")
            If m.Success Then
                id = CInt(m.Groups(1).Value)
                r(id) = False
            ElseIf id <> 0 And riga.Contains("job-hold-until-specified") Then
                r(id) = True
            End If
        Next
        Return r
    End Function

    Public Function CodaFerma() As Boolean
        Return Comando("lpstat", "-p " & Coda).Contains("disabled")
    End Function

    ''' <summary>
    ''' Runs a test's body on a UI thread of its own and fails it when it takes longer than the
    ''' given seconds.
    ''' </summary>
    Public Sub Esegui(ByVal secondi As Integer, ByVal corpo As Action)
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    corpo()
                                Catch ex As Exception
                                    errore = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not t.Join(secondi * 1000) Then
            t.Abort()
            Throw New TimeoutException("test over " & secondi & " s")
        End If
        If errore IsNot Nothing Then Throw New Exception(errore.Message, errore)
    End Sub

    ''' <summary>
    ''' Pumps the thread's messages, so the forms' timers run, until the condition holds; fails
    ''' after the given seconds.
    ''' </summary>
    Public Sub Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Double = 5)
        Dim fine As Date = Date.Now.AddSeconds(secondi)
        Do Until condizione()
            If Date.Now > fine Then Throw New TimeoutException("condition not met in " & secondi & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Pompa(ByVal secondi As Double)
        Dim fine As Date = Date.Now.AddSeconds(secondi)
        Do While Date.Now < fine
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Answers the modal windows that come up from now on, one step each, with a timer on the
    ''' current thread: each step gets the open modal forms, newest first, until it handles one.
    ''' </summary>
    Public Sub Rispondi(ByVal ParamArray passi() As Func(Of Form, Boolean))
        Dim i As Integer = 0
        Dim tmr As New System.Windows.Forms.Timer
        tmr.Interval = 150
        AddHandler tmr.Tick, Sub()
                                 Dim modali As New List(Of Form)
                                 For Each f As Form In Application.OpenForms
                                     If f.Modal And f.Visible Then modali.Insert(0, f)
                                 Next
                                 tmr.Stop()
                                 For Each f As Form In modali
                                     If passi(i)(f) Then
                                         i += 1
                                         Exit For
                                     End If
                                 Next
                                 If i < passi.Length Then tmr.Start()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' A step for a message box: keeps its text and clicks the button with the given caption.
    ''' </summary>
    Public Function Premi(ByVal pulsante As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim campo As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                   If campo Is Nothing Then Return False
                   Messaggi.Add(CStr(campo.GetValue(f)))
                   Dim scelto As Button = Nothing
                   For Each c As Control In f.Controls
                       If TypeOf c Is Button AndAlso c.Text = pulsante Then scelto = CType(c, Button)
                   Next
                   scelto.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Calls a private handler of a form, as its control's event does.
    ''' </summary>
    Public Sub Evento(ByVal f As Object, ByVal nome As String)
        f.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f, Nothing})
    End Sub

    ''' <summary>
    ''' Saves a chosen printer and columns, as the Options dialog does, and opens the main window on
    ''' them.
    ''' </summary>
    Public Function ApriMain(ByVal ParamArray colonne() As String) As frmMain
        SaveSetting("PaperSaver.NET", "Config", "Printer", Coda)
        Generale.NomeStampante = Coda
        For Each c As String In colonne
            SaveSetting("PaperSaver.NET", "Columns", "COL" & c, "1")
        Next
        Dim f As New frmMain
        f.Show()
        Pompa(0.3)
        Return f
    End Function

    ''' <summary>
    ''' The list's row of a job, or Nothing.
    ''' </summary>
    Public Function Riga(ByVal f As frmMain, ByVal id As Integer) As ListViewItem
        For Each it As ListViewItem In f.lstJobs.Items
            If CInt(it.Tag) = id Then Return it
        Next
        Return Nothing
    End Function

    Public Sub Seleziona(ByVal f As frmMain, ByVal ParamArray ids() As Integer)
        For Each it As ListViewItem In f.lstJobs.Items
            it.Selected = Array.IndexOf(ids, CInt(it.Tag)) >= 0
        Next
    End Sub

    ''' <summary>
    ''' The open form of the given type, or Nothing.
    ''' </summary>
    Public Function Aperto(Of T As Form)() As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T Then Return CType(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A step for the Options dialog: sets it up and clicks OK (or Cancel).
    ''' </summary>
    Public Function Opzioni(ByVal imposta As Action(Of frmOpzioni), Optional ByVal pulsante As String = "OK") As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim o As frmOpzioni = TryCast(f, frmOpzioni)
                   If o Is Nothing Then Return False
                   imposta(o)
                   ' Clicked after this tick, since OK may open a message box of its own.
                   o.BeginInvoke(New Action(Sub() If pulsante = "OK" Then o.cmdOK.PerformClick() Else o.cmdAnnulla.PerformClick()))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Ticks exactly the given columns of the Options dialog.
    ''' </summary>
    Public Sub Colonne(ByVal o As frmOpzioni, ByVal ParamArray nomi() As String)
        For i As Integer = 0 To o.chklColonne.Items.Count - 1
            o.chklColonne.SetItemChecked(i, Array.IndexOf(nomi, CStr(o.chklColonne.Items(i))) >= 0)
        Next
    End Sub

End Module
