' Holds print jobs on one printer until the user releases or cancels them, shown as a form with a
' job list and a tray icon. The tmrPause tick polls Stampante.Jobs. It pauses every job it does
' not know, cancels jobs older than Timing minutes, and keeps the whole printer paused while no
' job has been released. The collections DaStampare and DaEliminare are shared with the tick. The
' print and delete actions fill them, and the tick drops IDs that have left the queue. Each is
' keyed by the job ID as text and holds the ID as an Integer. The tmrView tick rebuilds lstJobs,
' whose item Tags carry the job IDs those actions read. frmMain_Load reads settings and sets
' Lingua, and the tick's tray text needs Lingua, while frmMain_Closing writes the settings back.
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports PrnCommand


Public Class frmMain

#Region "Variabili"
    ''' <summary>
    ''' Re-entry guard for tmrPause_Tick. It is set for the whole body and cleared in Finally, so a
    ''' tick raised while an earlier one is still running returns at once.
    ''' </summary>
    Dim TickInCorso As Boolean

    ''' <summary>
    ''' Minutes a job may wait in the queue before the tick cancels it; 0 turns expiry off. It is
    ''' loaded from the Timing setting in frmMain_Load and is Friend, so other code in the assembly
    ''' can change it.
    ''' </summary>
    Friend Timing As Short
    ''' <summary>
    ''' Parallel snapshot of the queue, rebuilt on every tick: index n of arrID, arrSubmitted and
    ''' arrPaused describes the same job.
    ''' </summary>
    Dim arrID() As Integer
    Dim arrSubmitted() As DateTime
    Dim arrPaused() As Boolean
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' False when RunMinimized is 1, set before the window exists: under Mono a change once it
        ' exists recreates the window and raises Load again.
        Me.ShowInTaskbar = GetSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="RunMinimized", Default:="0") <> 1
    End Sub

#Region "Gestione Stampa"
    ''' <summary>
    ''' Runs the holding policy once per tick. First it sets the printer-wide pause state, then it
    ''' refreshes the tray text. Next it snapshots the queue, pauses unknown jobs and cancels
    ''' expired ones, and finally removes vanished IDs from both lists.
    ''' </summary>
    Private Sub tmrPause_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPause.Tick
        ' The MsgBox in the Catch block runs a modal message loop, and timer ticks keep arriving
        ' during it. Without this check a second tick could start while the first is still inside
        ' the handler.
        If TickInCorso = True Then Exit Sub

        TickInCorso = True
        Try
            'Rifermo o faccio partire la stampante
            If Me.chkStampaImmediatamente.Checked = True Then
                Stampante.ControlResume()
            Else
                ' In held mode the printer runs only while at least one released job is listed.
                ' For example, once the last released job leaves the queue and is dropped below, a
                ' later tick pauses the printer again.
                If DaStampare.Count = 0 Then
                    Stampante.ControlPause()
                Else
                    Stampante.ControlResume()
                End If
            End If

            'Aggiorno la traybar
            nico.Text = "PaperSaver.NET" & vbCrLf & _
                Stampante.Jobs.Count & Lingua.s53 & vbCrLf & _
                Stampante.DeviceName

            ' With an empty queue no listed job is left, so both lists are emptied and the next
            ' tick pauses the printer again; Finally still clears TickInCorso.
            If Stampante.Jobs.Count = 0 Then
                DaStampare.Clear()
                DaEliminare.Clear()
                Exit Sub
            End If

            Dim i As Integer
            Dim J As CPrinterJobInfo
            Dim n As Integer
            Dim boolTogliDaStampare As Boolean
            Dim IDDaStampare As Integer
            Dim IDDaEliminare As Integer
            Dim boolTogliDaEliminare As Boolean
            Dim tempo As DateTime

            'Incremento l'array
            i = 0
            ' Resets all three arrays to one slot, so no IDs from an earlier tick survive. The
            ' queue has at least one job here, so slot 0 is always overwritten. With 3 jobs the
            ' loop fills indices 0 to 2 and UBound is 2.
            ReDim arrID(i)
            ReDim arrSubmitted(i)
            ReDim arrPaused(i)

            For Each J In Stampante.Jobs
                ReDim Preserve arrID(i)
                arrID(i) = J.JobId

                ReDim Preserve arrSubmitted(i)
                arrSubmitted(i) = J.Submitted

                ReDim Preserve arrPaused(i)
                arrPaused(i) = J.IsPaused

                i += 1
            Next

            ' Works from the snapshot rather than from Stampante.Jobs, so pausing or cancelling a
            ' job does not change what this pass sees.
            For n = 0 To UBound(arrID)
                'Mettiamo in Pausa lavori sconosciuti
                If Me.chkStampaImmediatamente.Checked = False Then
                    ' A job counts as unknown when it is running and sits in neither list. Jobs
                    ' already paused, released (DaStampare) or being cancelled (DaEliminare) are
                    ' left alone. In print-immediately mode nothing is paused.
                    If arrPaused(n) = False And CheckDaStampare(CStr(arrID(n))) = False And CheckDaEliminare(CStr(arrID(n))) = False Then
                        Stampante.Jobs.ControlPause(arrID(n))
                    End If
                End If

                'Eliminiamo i Jobs scaduti
                If Me.Timing <> 0 Then
                    ' Worked example: a job submitted at 10:00 with Timing 30 gives 10:30, so the
                    ' first tick at or after 10:30 cancels it. The cancel is repeated on every
                    ' tick for as long as the job stays in the queue.
                    tempo = arrSubmitted(n).AddMinutes(Me.Timing)
                    If Now >= tempo Then
                        Stampante.Jobs.ControlCancel(arrID(n))
                        ' Collection.Add throws on a key that already exists, and the same expired
                        ' job comes through here on later ticks.
                        If CheckDaEliminare(CStr(arrID(n))) = False Then
                            Call DaEliminare.Add(arrID(n), CStr(arrID(n)))
                        End If
                    End If
                End If
            Next

            'Check program
            For Each IDDaStampare In DaStampare
                ' A listed ID survives only if it is still in the current snapshot; otherwise it
                ' is removed, so the DaStampare.Count test above sees only live jobs. The same
                ' check follows for DaEliminare.
                boolTogliDaStampare = True
                For Each i In arrID
                    If i = IDDaStampare Then
                        boolTogliDaStampare = False
                    End If
                Next
                If boolTogliDaStampare = True Then
                    'Remove item
                    DaStampare.Remove(CStr(IDDaStampare))
                End If
            Next

            For Each IDDaEliminare In DaEliminare
                boolTogliDaEliminare = True
                For Each i In arrID
                    If i = IDDaEliminare Then
                        boolTogliDaEliminare = False
                    End If
                Next
                If boolTogliDaEliminare = True Then
                    'Remove item
                    DaEliminare.Remove(CStr(IDDaEliminare))
                End If
            Next

        Catch ex As Exception
            ' Each failure shows its message and then stops tmrPause, so a persistent error is
            ' reported once instead of on every tick. Jobs then stay in whatever state they were
            ' left in.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Lingua.s54)
            tmrPause.Enabled = False
        Finally
            TickInCorso = False
        End Try

    End Sub

    Private Sub tmrView_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrView.Tick
        Call PopolaListView()
    End Sub

    ''' <summary>
    ''' Brings lstJobs in line with Stampante.Jobs in three passes: drop items whose job has gone,
    ''' rewrite items whose job is still queued, and add items for new jobs. Each item's Tag holds
    ''' the JobId and is the only link between a row and a job.
    ''' </summary>
    Friend Sub PopolaListView()
        Try
            'Puliamo
            Dim ItemCheck As ListViewItem
            Dim boolDaRimuovere As Boolean
            ' An item is kept only if some queued job has a JobId equal to its Tag.
            For Each ItemCheck In Me.lstJobs.Items
                boolDaRimuovere = True
                Dim JobCheck As CPrinterJobInfo
                For Each JobCheck In Stampante.Jobs
                    If JobCheck.JobId = ItemCheck.Tag Then
                        boolDaRimuovere = False
                    End If
                Next
                If boolDaRimuovere = True Then ItemCheck.Remove()
            Next

            'Aggiorniamo
            Dim Job As CPrinterJobInfo
            Dim ListItem As ListViewItem

            ' The item's main text shows the field of whatever column is first. Columns are picked
            ' by the user, so each column is identified by its header text rather than by
            ' position.
            For Each Job In Stampante.Jobs
                For Each ListItem In Me.lstJobs.Items
                    If Job.JobId = ListItem.Tag Then
                        ' Both the header and each case value pass through Traduci.Trad with the
                        ' current Lang, so the match works in whichever language the headers were
                        ' created in.
                        Select Case Traduci.Trad(Me.lstJobs.Columns(0).Text, Lang)
                            Case Traduci.Trad("Document", Lang)
                                ' The main text is written only when it differs, and numeric
                                ' fields are compared after CDbl of the shown text. Status Text is
                                ' the one field rewritten every time.
                                If ListItem.Text <> Job.Document Then ListItem.Text = Job.Document
                            Case Traduci.Trad("Job ID", Lang)
                                If CDbl(ListItem.Text) <> Job.JobId Then ListItem.Text = CStr(Job.JobId)
                            Case Traduci.Trad("Machine Name", Lang)
                                If ListItem.Text <> Job.MachineName Then ListItem.Text = Job.MachineName
                            Case Traduci.Trad("Notify Name", Lang)
                                If ListItem.Text <> Job.NotifyName Then ListItem.Text = Job.NotifyName
                            Case Traduci.Trad("Pages Printed", Lang)
                                If CDbl(ListItem.Text) <> Job.PagesPrinted Then ListItem.Text = CStr(Job.PagesPrinted)
                            Case Traduci.Trad("Position", Lang)
                                If CDbl(ListItem.Text) <> Job.Position Then ListItem.Text = CStr(Job.Position)
                            Case Traduci.Trad("Print Processor", Lang)
                                If ListItem.Text <> Job.PrintProcessor Then ListItem.Text = Job.PrintProcessor
                            Case Traduci.Trad("Priority", Lang)
                                If CDbl(ListItem.Text) <> Job.Priority Then ListItem.Text = CStr(Job.Priority)
                            Case Traduci.Trad("Size", Lang)
                                If CDbl(ListItem.Text) <> Job.Size Then ListItem.Text = CStr(Job.Size)
                            Case Traduci.Trad("Size Max", Lang)
                                If CDbl(ListItem.Text) <> Job.SizeMax Then ListItem.Text = CStr(Job.SizeMax)
                            Case Traduci.Trad("Start Time", Lang)
                                If CDbl(ListItem.Text) <> Job.StartTime Then ListItem.Text = CStr(Job.StartTime)
                            Case Traduci.Trad("Status Text", Lang)
                                ListItem.Text = Traduci.TradStatusText(Job.StatusText)
                            Case Traduci.Trad("Submitted", Lang)
                                If CDate(ListItem.Text) <> Job.Submitted Then ListItem.Text = CStr(Job.Submitted)
                            Case Traduci.Trad("Total Pages", Lang)
                                If CDbl(ListItem.Text) <> Job.TotalPages Then ListItem.Text = CStr(Job.TotalPages)
                            Case Traduci.Trad("Until Time", Lang)
                                If CDbl(ListItem.Text) <> Job.UntilTime Then ListItem.Text = CStr(Job.UntilTime)
                            Case Traduci.Trad("User Name", Lang)
                                If ListItem.Text <> Job.UserName Then ListItem.Text = Job.UserName
                        End Select

                        'Aggiorniamo gli altri campi
                        Dim i As Short
                        ' Column i matches SubItems(i) because the add pass below creates
                        ' sub-items in the same column order, starting at column 1.
                        For i = 1 To Me.lstJobs.Columns.Count - 1
                            Select Case Traduci.Trad(Me.lstJobs.Columns(i).Text, Lang)
                                Case Traduci.Trad("Document", Lang)
                                    ListItem.SubItems.Item(i).Text = Job.Document
                                Case Traduci.Trad("Job ID", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.JobId)
                                Case Traduci.Trad("Machine Name", Lang)
                                    ListItem.SubItems.Item(i).Text = Job.MachineName
                                Case Traduci.Trad("Notify Name", Lang)
                                    ListItem.SubItems.Item(i).Text = Job.NotifyName
                                Case Traduci.Trad("Pages Printed", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.PagesPrinted)
                                Case Traduci.Trad("Position", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.Position)
                                Case Traduci.Trad("Print Processor", Lang)
                                    ListItem.SubItems.Item(i).Text = Job.PrintProcessor
                                Case Traduci.Trad("Priority", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.Priority)
                                Case Traduci.Trad("Size", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.Size)
                                Case Traduci.Trad("Size Max", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.SizeMax)
                                Case Traduci.Trad("Start Time", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.StartTime)
                                Case Traduci.Trad("Status Text", Lang)
                                    ListItem.SubItems.Item(i).Text = Traduci.TradStatusText(Job.StatusText)
                                Case Traduci.Trad("Submitted", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.Submitted)
                                Case Traduci.Trad("Total Pages", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.TotalPages)
                                Case Traduci.Trad("Until Time", Lang)
                                    ListItem.SubItems.Item(i).Text = CStr(Job.UntilTime)
                                Case Traduci.Trad("User Name", Lang)
                                    ListItem.SubItems.Item(i).Text = Job.UserName
                            End Select
                        Next
                    End If
                Next
            Next

            'Aggiungiamo
            Dim boolDaAggiungere As Boolean
            Dim J As CPrinterJobInfo
            Dim Item As ListViewItem

            ' A job gets a new row only if no existing item's Tag matches its JobId, so a job
            ' never appears twice.
            For Each J In Stampante.Jobs
                boolDaAggiungere = True
                Dim ItemPresente As ListViewItem
                For Each ItemPresente In Me.lstJobs.Items
                    If J.JobId = ItemPresente.Tag Then boolDaAggiungere = False
                Next
                If boolDaAggiungere = True Then
                    'Aggiungiamo
                    Item = New ListViewItem
                    Select Case Traduci.Trad(Me.lstJobs.Columns(0).Text, Lang)
                        Case Traduci.Trad("Document", Lang)
                            Item.Text = J.Document
                        Case Traduci.Trad("Job ID", Lang)
                            Item.Text = CStr(J.JobId)
                        Case Traduci.Trad("Machine Name", Lang)
                            Item.Text = J.MachineName
                        Case Traduci.Trad("Notify Name", Lang)
                            Item.Text = J.NotifyName
                        Case Traduci.Trad("Pages Printed", Lang)
                            Item.Text = CStr(J.PagesPrinted)
                        Case Traduci.Trad("Position", Lang)
                            Item.Text = CStr(J.Position)
                        Case Traduci.Trad("Print Processor", Lang)
                            Item.Text = J.PrintProcessor
                        Case Traduci.Trad("Priority", Lang)
                            Item.Text = CStr(J.Priority)
                        Case Traduci.Trad("Size", Lang)
                            Item.Text = CStr(J.Size)
                        Case Traduci.Trad("Size Max", Lang)
                            Item.Text = CStr(J.SizeMax)
                        Case Traduci.Trad("Start Time", Lang)
                            Item.Text = CStr(J.StartTime)
                        Case Traduci.Trad("Status Text", Lang)
                            Item.Text = Traduci.TradStatusText(J.StatusText)
                        Case Traduci.Trad("Submitted", Lang)
                            Item.Text = CStr(J.Submitted)
                        Case Traduci.Trad("Total Pages", Lang)
                            Item.Text = CStr(J.TotalPages)
                        Case Traduci.Trad("Until Time", Lang)
                            Item.Text = CStr(J.UntilTime)
                        Case Traduci.Trad("User Name", Lang)
                            Item.Text = J.UserName
                    End Select

                    Dim i As Short
                    ' Sub-items are appended in column order, which is what lets the update pass
                    ' address them by column index.
                    For i = 1 To Me.lstJobs.Columns.Count - 1
                        Select Case Traduci.Trad(Me.lstJobs.Columns(i).Text, Lang)
                            Case Traduci.Trad("Document", Lang)
                                Item.SubItems.Add(J.Document)
                            Case Traduci.Trad("Job ID", Lang)
                                Item.SubItems.Add(CStr(J.JobId))
                            Case Traduci.Trad("Machine Name", Lang)
                                Item.SubItems.Add(J.MachineName)
                            Case Traduci.Trad("Notify Name", Lang)
                                Item.SubItems.Add(J.NotifyName)
                            Case Traduci.Trad("Pages Printed", Lang)
                                Item.SubItems.Add(CStr(J.PagesPrinted))
                            Case Traduci.Trad("Position", Lang)
                                Item.SubItems.Add(CStr(J.Position))
                            Case Traduci.Trad("Print Processor", Lang)
                                Item.SubItems.Add(J.PrintProcessor)
                            Case Traduci.Trad("Priority", Lang)
                                Item.SubItems.Add(CStr(J.Priority))
                            Case Traduci.Trad("Size", Lang)
                                Item.SubItems.Add(CStr(J.Size))
                            Case Traduci.Trad("Size Max", Lang)
                                Item.SubItems.Add(CStr(J.SizeMax))
                            Case Traduci.Trad("Start Time", Lang)
                                Item.SubItems.Add(CStr(J.StartTime))
                            Case Traduci.Trad("Status Text", Lang)
                                Item.SubItems.Add(Traduci.TradStatusText(J.StatusText))
                            Case Traduci.Trad("Submitted", Lang)
                                Item.SubItems.Add(CStr(J.Submitted))
                            Case Traduci.Trad("Total Pages", Lang)
                                Item.SubItems.Add(CStr(J.TotalPages))
                            Case Traduci.Trad("Until Time", Lang)
                                Item.SubItems.Add(CStr(J.UntilTime))
                            Case Traduci.Trad("User Name", Lang)
                                Item.SubItems.Add(J.UserName)
                        End Select
                    Next

                    ' The Tag is what every action on a selected row converts back to a job ID,
                    ' through CStr for the list keys and CInt for the printer calls.
                    Item.Tag = J.JobId
                    Me.lstJobs.Items.Add(Item)
                End If
            Next

            'Stato
            Me.lblQueque.Text = CStr(Stampante.Jobs.Count)
            Me.lblStatoStamp.Text = CStr(Traduci.Trad(Stampante.StatusText, Lang))
            Me.lblNomeStampante.Text = Stampante.DeviceName
            ' Forces the name label to repaint now rather than at the next paint cycle.
            Me.lblNomeStampante.Update()

        Catch ex As Exception
            ' Any failure is only reported, so the next tmrView tick tries the full refresh again.
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region " Form Handling "

    ''' <summary>
    ''' Restores saved state in a fixed order. First Timing and the language, which the later
    ''' message strings need, and the translated form texts. Then geometry, the minimized state and
    ''' the columns. Then it makes sure a valid printer and at least one column exist, and finally
    ''' it restores the print-immediately choice and the labels.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Carichiamo informazioni
        Me.Timing = GetSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="Timing", Default:="0")

        'Carichiamo Lingua
        Select Case Lang
            ' Only ITA and ENG are handled; any other Lang value leaves Lingua as it was.
            Case "ITA"
                Lingua = New Italiano
            Case "ENG"
                Lingua = New Inglese
        End Select

        'Carichiamo stringhe del form nella lingua impostata
        Call Traduci.TradAPP(Me)

        'Carichiamo le impostazioni del Form
        If GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Left", Default:="999999") <> 999999 Then
            ' 999999 is the value GetSetting returns when the key was never saved, so Left and Top
            ' fall back to 10. Height has no fallback and keeps the designer value, while Width
            ' falls back to the screen width minus 20.
            Me.Left = GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Left")
        Else
            Me.Left = 10
        End If

        If GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Top", Default:="999999") <> 999999 Then
            Me.Top = GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Top")
        Else
            Me.Top = 10
        End If

        If GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Height", Default:="999999") <> 999999 Then
            Me.Height = GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Height")
        End If
        If GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Width", Default:="999999") <> 999999 Then
            Me.Width = GetSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Width")
        Else
            Me.Width = Screen.PrimaryScreen.Bounds.Width - 20
        End If

        'Modalità minimizzata

        If GetSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="RunMinimized", Default:="0") = 1 Then
            ' After the position and size, which Mono keeps only for a window not yet minimized.
            Me.WindowState = FormWindowState.Minimized
        End If

        'StartUp - Generazione Colonne
        Dim Col As String
        Dim NewCol As ColumnHeader
        ' A column is created only when its COL setting is 1, and the setting keys use the
        ' translated column name. Columns appear in the order of Generale.arrColonne, which is the
        ' order PopolaListView's column matching relies on.
        For Each Col In Generale.arrColonne
            If GetSetting(AppName:="PaperSaver.NET", Section:="Columns", Key:="COL" & Traduci.Trad(Col, Lang), Default:="0") = 1 Then
                NewCol = Me.lstJobs.Columns.Add(CStr(Traduci.Trad(Col, Lang)), 60, HorizontalAlignment.Left)
                ' 9999 is the "no saved width" default, leaving the column at 60. frmMain_Closing
                ' writes the WHI keys back from the header text through Traduci.Trad.
                If GetSetting(AppName:="PaperSaver.NET", Section:="Columns", Key:="WHI" & Traduci.Trad(Col, Lang), Default:="9999") <> "9999" Then
                    NewCol.Width = GetSetting(AppName:="PaperSaver.NET", Section:="Columns", Key:="WHI" & Traduci.Trad(Col, Lang))
                End If
            End If
        Next

        'StartUp - Check Stampante
        Dim CheckStampante As String = GetSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="Printer", Default:="")
        ' An empty Printer setting means no printer was ever chosen, so the options dialog must be
        ' completed before the form can run.
        Select Case CheckStampante
            Case Is = ""
                'Nessuna stampante memorizzata
                MsgBox(Lingua.s34, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PaperSaver.NET")
                Dim frmStart As New frmOpzioni
                frmStart.frmMain = Me
                ' Cancelling the dialog ends the whole process through End, because the form
                ' cannot work without a printer.
                If frmStart.ShowDialog = DialogResult.Cancel Then
                    MsgBox(Lingua.s35, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "PaperSaver.NET")
                    End
                End If

            Case Else
                '0.2.3 Controllo Stampante
                Dim boolCheckPrinter As Boolean = True
                ' A stored printer that is no longer installed is treated like no printer. The
                ' setting is cleared first, so a cancelled dialog followed by End still leaves it
                ' empty for the next start.
                For Each CheckPrinterName As String In PrinterSettings.InstalledPrinters
                    If CheckPrinterName = CheckStampante Then
                        boolCheckPrinter = False
                        Exit For
                    End If
                Next
                If boolCheckPrinter = True Then
                    Call SaveSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="Printer", Setting:="")
                    MsgBox(Lingua.s34, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PaperSaver.NET")
                    Dim frmStart As New frmOpzioni
                    frmStart.frmMain = Me

                    If frmStart.ShowDialog = DialogResult.Cancel Then
                        MsgBox(Lingua.s35, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "PaperSaver.NET")
                        End
                    End If
                End If
        End Select

        ' Re-checked after the printer dialogs, since with no columns lstJobs has no header for
        ' PopolaListView to match.
        If Me.lstJobs.Columns.Count = 0 Then
            MsgBox(Lingua.s36, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PaperSaver.NET")
            Dim frmStart As New frmOpzioni
            frmStart.frmMain = Me
            If frmStart.ShowDialog = DialogResult.Cancel Then
                MsgBox(Lingua.s35, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "PaperSaver.NET")
                End
            End If
        End If

        'StartUp - CheckBox
        If GetSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="PrintDirectly", Default:="0") = 1 Then
            ' The checkbox alone decides print-immediately mode for the tick; the menu item is
            ' synced from it when the tray menu opens.
            Me.chkStampaImmediatamente.Checked = True
        Else
            Me.chkStampaImmediatamente.Checked = False
        End If

        'Carichiamo testi
        Me.lblStatoStampD.Text = Lingua.s6
        Me.lblQuequeD.Text = Lingua.s7

        'Carichiamo stampante
        Me.lblQueque.Text = CStr(Stampante.Jobs.Count)
        Me.lblStatoStamp.Text = CStr(Traduci.Trad(Stampante.StatusText, Lang))
        ' The count and status labels above are read before DeviceName is assigned; the next
        ' PopolaListView call rewrites all three labels from Stampante.
        Stampante.DeviceName = NomeStampante
        Me.lblNomeStampante.Text = NomeStampante

    End Sub

    ''' <summary>
    ''' Minimizing sends the window to the tray: it is hidden, a balloon is shown and list
    ''' refreshing stops. tmrPause keeps running, so jobs are still held and expired while hidden.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Visible = False
            nico.ShowBalloon(HansBlomme.Windows.Forms.NotifyIcon.EBalloonIcon.Info, _
                Lingua.s45, Lingua.s46, 15000)
            ' While the list cannot be seen it is not refreshed, so lstJobs may be stale until the
            ' window is restored.
            Me.tmrView.Enabled = False
        Else
            Me.tmrView.Enabled = True
        End If
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close, not only the tray's, leaves the printer running; a printer that is gone
        ' does not stop the close.
        Try
            Stampante.ControlResume()
        Catch ex As Exception
        End Try
        'Salviamo informazioni
        Call SaveSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Left", Setting:=Me.Left)
        Call SaveSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Top", Setting:=Me.Top)
        Call SaveSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Width", Setting:=Me.Width)
        Call SaveSetting(AppName:="PaperSaver.NET", Section:="Panel", Key:="Height", Setting:=Me.Height)
        ' Each visible column's current width is saved under its WHI key, which frmMain_Load reads
        ' back.
        Dim c As ColumnHeader
        For Each c In Me.lstJobs.Columns
            Call SaveSetting(AppName:="PaperSaver.NET", Section:="Columns", Key:="WHI" & Traduci.Trad(c.Text, Lang), Setting:=c.Width)
        Next
        ' Saved as "1" or "0" to match the comparison with 1 in frmMain_Load.
        If chkStampaImmediatamente.Checked = True Then
            Call SaveSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="PrintDirectly", Setting:="1")
        Else
            Call SaveSetting(AppName:="PaperSaver.NET", Section:="Config", Key:="PrintDirectly", Setting:="0")
        End If
    End Sub

    Private Sub mnuChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiudi.Click
        Stampante.ControlResume()
        Me.nico.Visible = False
        ' The tray icon is hidden first so it does not stay in the tray after the process exits.
        ' Close raises frmMain_Closing, which saves the settings before End stops the process.
        Me.Close()
        End
    End Sub

    Private Sub mnuRiprstina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRiprstina.Click
        PopolaListView()
        ' The form shows only once the window manager has restored it, so that frmMain_Resize
        ' does not find it still minimized and hide it again.
        Me.WindowState = FormWindowState.Normal
        Do While Me.WindowState = FormWindowState.Minimized
            Application.DoEvents()
        Loop
        Me.Visible = True
        ' A window that started in the tray was never minimized on the screen, so Mono raises no
        ' Resize for its restore and frmMain_Resize does not start tmrView again.
        Me.tmrView.Enabled = True
    End Sub

    Private Sub mnuStampaImmediatamente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaImmediatamente.Click
        ' The menu item and chkStampaImmediatamente hold the same state; the tick reads only the checkbox.
        Me.mnuStampaImmediatamente.Checked = Not mnuStampaImmediatamente.Checked
        Me.chkStampaImmediatamente.Checked = Me.mnuStampaImmediatamente.Checked
    End Sub

    Private Sub mnuStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampa.Click
        StampaSelezionati()
    End Sub

    Private Sub mnuElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuElimina.Click
        EliminaSelezionati()
    End Sub

    Private Sub mnuSospendi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSospendi.Click
        ' Returns the selected jobs to the held state. Each is removed from both lists, and the
        ' Remove that throws for an absent key is ignored. The job is then paused, and the tick
        ' leaves paused jobs alone. If this empties DaStampare, the next tick pauses the printer
        ' again.
        Dim Item As ListViewItem
        For Each Item In Me.lstJobs.SelectedItems
            Try
                DaStampare.Remove(CStr(Item.Tag))
            Catch ex As Exception
            End Try
            Try
                DaEliminare.Remove(CStr(Item.Tag))
            Catch ex As Exception
            End Try
            Stampante.Jobs.ControlPause(CInt(Item.Tag))
        Next
    End Sub

    Private Sub mnuStampaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaTutto.Click
        ' These items come from the tray menu, and tmrView is off while the window is minimized,
        ' so the list is refreshed first to include every queued job.
        PopolaListView()
        StampaTutti()
    End Sub

    Private Sub mnuEliminaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEliminaTutto.Click
        PopolaListView()
        EliminaTutti()
    End Sub

    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        Dim Info As New frmAbout
        Info.ShowDialog()
    End Sub

    Private Sub XPlklStampaALL_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPlklStampaALL.LinkClicked
        StampaTutti()
    End Sub

    Private Sub XPlklOpzioni_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPlklOpzioni.LinkClicked
        Dim frmStart As New frmOpzioni
        frmStart.frmMain = Me
        frmStart.ShowDialog()
    End Sub

    Private Sub XPlklStampaSel_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPlklStampaSel.LinkClicked
        StampaSelezionati()
    End Sub

    Private Sub XPlklEliminaSel_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPlklEliminaSel.LinkClicked
        EliminaSelezionati()
    End Sub

    Private Sub XPlklEliminaALL_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPlklEliminaALL.LinkClicked
        EliminaTutti()
    End Sub

    Private Sub lklPropStampante_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lklPropStampante.LinkClicked
        Stampante.ShowPropertiesDialog(0)
    End Sub

    Private Sub lklInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklInfo.LinkClicked
        Dim Info As New frmAbout
        Info.ShowDialog()
    End Sub

    Private Sub nico_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles nico.DoubleClick
        ' Same refresh and restore as mnuRiprstina, for a double click on the tray icon.
        mnuRiprstina_Click(sender, e)
        Me.Show()
    End Sub

    ''' <summary>
    ''' Syncs the menu item from the checkbox just before the tray menu opens, so the toggle in
    ''' mnuStampaImmediatamente_Click starts from the checkbox's current state.
    ''' </summary>
    Private Sub ctxICO_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxICO.Popup
        'Aggiorniamo menu
        Me.mnuStampaImmediatamente.Checked = Me.chkStampaImmediatamente.Checked
    End Sub

#End Region

#Region "Stampa Lavori"
    ''' <summary>
    ''' Releases the selected jobs: it adds each to DaStampare (skipping IDs already there, since
    ''' Add throws on a duplicate key), removes it from DaEliminare and resumes it. A non-empty
    ''' DaStampare makes the next tick resume the whole printer.
    ''' </summary>
    Public Sub StampaSelezionati()
        Dim Selezionato As ListViewItem
        For Each Selezionato In Me.lstJobs.SelectedItems
            If CheckDaStampare(CStr(Selezionato.Tag)) = False Then Call DaStampare.Add(Selezionato.Tag, CStr(Selezionato.Tag))        'Mettiamo in lista da stampare
            If CheckDaEliminare(CStr(Selezionato.Tag)) = True Then Call DaEliminare.Remove(CStr(Selezionato.Tag)) 'Togliamo dalla lista da eliminare
            Stampante.Jobs.ControlResume(CInt(Selezionato.Tag))
        Next
    End Sub

    ''' <summary>
    ''' Mirror of StampaSelezionati. Being listed in DaEliminare keeps the tick from pausing the job
    ''' again while the printer is still cancelling it.
    ''' </summary>
    Public Sub EliminaSelezionati()
        Dim Selezionato As ListViewItem
        For Each Selezionato In Me.lstJobs.SelectedItems
            If CheckDaEliminare(CStr(Selezionato.Tag)) = False Then Call DaEliminare.Add(Selezionato.Tag, CStr(Selezionato.Tag))        'Mettiamo in lista da eliminare
            If CheckDaStampare(CStr(Selezionato.Tag)) = True Then Call DaStampare.Remove(CStr(Selezionato.Tag)) 'Togliamo dalla lista da stampare
            Stampante.Jobs.ControlCancel(CInt(Selezionato.Tag))
        Next
    End Sub

    Public Sub EliminaTutti()
        ' Asks for confirmation and then cancels every job shown in lstJobs, not only the selected
        ' ones. StampaTutti uses the same prompt strings.
        If MsgBox(Lingua.s51, MsgBoxStyle.OKCancel + MsgBoxStyle.Exclamation, Lingua.s52) = MsgBoxResult.Cancel Then Exit Sub

        Dim Elemento As ListViewItem
        For Each Elemento In Me.lstJobs.Items
            If CheckDaEliminare(CStr(Elemento.Tag)) = False Then Call DaEliminare.Add(Elemento.Tag, CStr(Elemento.Tag))        'Mettiamo in lista da eliminare
            If CheckDaStampare(CStr(Elemento.Tag)) = True Then Call DaStampare.Remove(CStr(Elemento.Tag)) 'Togliamo dalla lista da stampare
            Stampante.Jobs.ControlCancel(CInt(Elemento.Tag))
        Next
    End Sub

    ''' <summary>
    ''' Like StampaSelezionati but over every row of lstJobs, after the same confirmation prompt.
    ''' </summary>
    Public Sub StampaTutti()
        If MsgBox(Lingua.s51, MsgBoxStyle.OKCancel + MsgBoxStyle.Exclamation, Lingua.s52) = MsgBoxResult.Cancel Then Exit Sub

        Dim Elemento As ListViewItem
        For Each Elemento In Me.lstJobs.Items
            If CheckDaStampare(CStr(Elemento.Tag)) = False Then Call DaStampare.Add(Elemento.Tag, CStr(Elemento.Tag))        'Mettiamo in lista da stampare
            If CheckDaEliminare(CStr(Elemento.Tag)) = True Then Call DaEliminare.Remove(CStr(Elemento.Tag)) 'Togliamo dalla lista da eliminare
            Stampante.Jobs.ControlResume(CInt(Elemento.Tag))
        Next
    End Sub

    ''' <summary>
    ''' Membership test on a keyed Collection: Item throws for a missing key, and the Catch turns
    ''' that into False. For example, with 17 stored under "17", CheckDaStampare("17") is True and
    ''' CheckDaStampare("18") is False. CheckDaEliminare works the same way on DaEliminare.
    ''' </summary>
    Public Function CheckDaStampare(ByVal JobID As String) As Boolean
        Try
            Dim i As Integer = CInt(DaStampare.Item(JobID))
            Return (True)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Public Function CheckDaEliminare(ByVal JobID As String) As Boolean
        Try
            Dim i As Integer = CInt(DaEliminare.Item(JobID))
            Return (True)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

#End Region

#Region "Suggerimenti"
    ''' <summary>
    ''' The tooltip is set on every mouse enter, so it always shows the label's current text.
    ''' </summary>
    Private Sub lblNomeStampante_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNomeStampante.MouseEnter
        Me.tlpStampante.SetToolTip(Me.lblNomeStampante, Me.lblNomeStampante.Text)
    End Sub

#End Region

    ''' <summary>
    ''' Opens frmRegistratore without blocking and gives it this form and MainAperto = True.
    ''' Minimizing the main form then runs frmMain_Resize, which hides it to the tray and stops
    ''' tmrView.
    ''' </summary>
    Private Sub lklRegistra_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklRegistra.LinkClicked
        Dim reg As New frmRegistratore
        reg.MainAperto = True
        reg.fMain = Me
        Me.WindowState = FormWindowState.Minimized
        reg.Show()
    End Sub
End Class
