Partial Class frmOpzioni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblStampanteMonitorare As System.Windows.Forms.Label
    Friend WithEvents lblTimerDeleteJobs As System.Windows.Forms.Label
    Friend WithEvents lblMinuti As System.Windows.Forms.Label
    Friend WithEvents lblLanciaAvvio As System.Windows.Forms.Label
    Friend WithEvents lblLingue As System.Windows.Forms.Label
    Friend WithEvents lblColonne As System.Windows.Forms.Label
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents chklColonne As System.Windows.Forms.CheckedListBox
    Friend WithEvents cbxLingue As System.Windows.Forms.ComboBox
    Friend WithEvents chkLanciaAvvio As System.Windows.Forms.CheckBox
    Friend WithEvents cbxStampanti As System.Windows.Forms.ComboBox
    Friend WithEvents nudEliminaDopo As System.Windows.Forms.NumericUpDown
    Friend WithEvents npOpzioni As PureComponents.NicePanel.NicePanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLanciaRidotto As System.Windows.Forms.Label
    Friend WithEvents chkLanciaRidotto As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ContainerImage1 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim HeaderImage2 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOpzioni))
        PanelStyle1 = New PureComponents.NicePanel.PanelStyle
        ContainerStyle1 = New PureComponents.NicePanel.ContainerStyle
        PanelHeaderStyle1 = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle2 = New PureComponents.NicePanel.PanelHeaderStyle
        Me.lblStampanteMonitorare = New System.Windows.Forms.Label
        Me.lblTimerDeleteJobs = New System.Windows.Forms.Label
        Me.lblLanciaAvvio = New System.Windows.Forms.Label
        Me.lblLingue = New System.Windows.Forms.Label
        Me.lblColonne = New System.Windows.Forms.Label
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.chklColonne = New System.Windows.Forms.CheckedListBox
        Me.cbxLingue = New System.Windows.Forms.ComboBox
        Me.lblMinuti = New System.Windows.Forms.Label
        Me.nudEliminaDopo = New System.Windows.Forms.NumericUpDown
        Me.cbxStampanti = New System.Windows.Forms.ComboBox
        Me.chkLanciaAvvio = New System.Windows.Forms.CheckBox
        Me.npOpzioni = New PureComponents.NicePanel.NicePanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkLanciaRidotto = New System.Windows.Forms.CheckBox
        Me.lblLanciaRidotto = New System.Windows.Forms.Label
        CType(Me.nudEliminaDopo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.npOpzioni.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStampanteMonitorare
        '
        Me.lblStampanteMonitorare.BackColor = System.Drawing.Color.Transparent
        Me.lblStampanteMonitorare.ForeColor = System.Drawing.Color.Black
        Me.lblStampanteMonitorare.Location = New System.Drawing.Point(8, 12)
        Me.lblStampanteMonitorare.Name = "lblStampanteMonitorare"
        Me.lblStampanteMonitorare.Size = New System.Drawing.Size(136, 16)
        Me.lblStampanteMonitorare.TabIndex = 0
        Me.lblStampanteMonitorare.Text = "Stampante da monitorare"
        '
        'lblTimerDeleteJobs
        '
        Me.lblTimerDeleteJobs.BackColor = System.Drawing.Color.Transparent
        Me.lblTimerDeleteJobs.ForeColor = System.Drawing.Color.Black
        Me.lblTimerDeleteJobs.Location = New System.Drawing.Point(8, 36)
        Me.lblTimerDeleteJobs.Name = "lblTimerDeleteJobs"
        Me.lblTimerDeleteJobs.Size = New System.Drawing.Size(132, 16)
        Me.lblTimerDeleteJobs.TabIndex = 2
        Me.lblTimerDeleteJobs.Text = "Elimina processi dopo"
        '
        'lblLanciaAvvio
        '
        Me.lblLanciaAvvio.BackColor = System.Drawing.Color.Transparent
        Me.lblLanciaAvvio.ForeColor = System.Drawing.Color.Black
        Me.lblLanciaAvvio.Location = New System.Drawing.Point(8, 60)
        Me.lblLanciaAvvio.Name = "lblLanciaAvvio"
        Me.lblLanciaAvvio.Size = New System.Drawing.Size(132, 16)
        Me.lblLanciaAvvio.TabIndex = 6
        Me.lblLanciaAvvio.Text = "Lancia all'avvio"
        '
        'lblLingue
        '
        Me.lblLingue.BackColor = System.Drawing.Color.Transparent
        Me.lblLingue.ForeColor = System.Drawing.Color.Black
        Me.lblLingue.Location = New System.Drawing.Point(8, 106)
        Me.lblLingue.Name = "lblLingue"
        Me.lblLingue.Size = New System.Drawing.Size(132, 16)
        Me.lblLingue.TabIndex = 8
        Me.lblLingue.Text = "Lingua"
        '
        'lblColonne
        '
        Me.lblColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblColonne.ForeColor = System.Drawing.Color.Black
        Me.lblColonne.Location = New System.Drawing.Point(8, 132)
        Me.lblColonne.Name = "lblColonne"
        Me.lblColonne.Size = New System.Drawing.Size(132, 16)
        Me.lblColonne.TabIndex = 10
        Me.lblColonne.Text = "Colonne visualizzate"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(47, 287)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(93, 23)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(143, 287)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(104, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        '
        'chklColonne
        '
        Me.chklColonne.CheckOnClick = True
        Me.chklColonne.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklColonne.Location = New System.Drawing.Point(143, 132)
        Me.chklColonne.Name = "chklColonne"
        Me.chklColonne.Size = New System.Drawing.Size(177, 148)
        Me.chklColonne.TabIndex = 5
        '
        'cbxLingue
        '
        Me.cbxLingue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLingue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxLingue.ItemHeight = 13
        Me.cbxLingue.Items.AddRange(New Object() {"Inglese", "Italiano"})
        Me.cbxLingue.Location = New System.Drawing.Point(143, 103)
        Me.cbxLingue.Name = "cbxLingue"
        Me.cbxLingue.Size = New System.Drawing.Size(124, 21)
        Me.cbxLingue.TabIndex = 4
        '
        'lblMinuti
        '
        Me.lblMinuti.BackColor = System.Drawing.Color.Transparent
        Me.lblMinuti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinuti.ForeColor = System.Drawing.Color.Black
        Me.lblMinuti.Location = New System.Drawing.Point(188, 36)
        Me.lblMinuti.Name = "lblMinuti"
        Me.lblMinuti.Size = New System.Drawing.Size(136, 16)
        Me.lblMinuti.TabIndex = 5
        Me.lblMinuti.Text = "minuti (0=Non eliminare)"
        '
        'nudEliminaDopo
        '
        Me.nudEliminaDopo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEliminaDopo.Location = New System.Drawing.Point(143, 36)
        Me.nudEliminaDopo.Name = "nudEliminaDopo"
        Me.nudEliminaDopo.Size = New System.Drawing.Size(44, 21)
        Me.nudEliminaDopo.TabIndex = 1
        '
        'cbxStampanti
        '
        Me.cbxStampanti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxStampanti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxStampanti.ItemHeight = 13
        Me.cbxStampanti.Location = New System.Drawing.Point(143, 8)
        Me.cbxStampanti.Name = "cbxStampanti"
        Me.cbxStampanti.Size = New System.Drawing.Size(177, 21)
        Me.cbxStampanti.TabIndex = 0
        '
        'chkLanciaAvvio
        '
        Me.chkLanciaAvvio.BackColor = System.Drawing.Color.Transparent
        Me.chkLanciaAvvio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLanciaAvvio.ForeColor = System.Drawing.Color.White
        Me.chkLanciaAvvio.Location = New System.Drawing.Point(143, 56)
        Me.chkLanciaAvvio.Name = "chkLanciaAvvio"
        Me.chkLanciaAvvio.Size = New System.Drawing.Size(87, 24)
        Me.chkLanciaAvvio.TabIndex = 2
        '
        'npOpzioni
        '
        Me.npOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.npOpzioni.CloseButton = True
        Me.npOpzioni.CollapseButton = False
        ContainerImage1.Alignment = System.Drawing.ContentAlignment.BottomLeft
        ContainerImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        ContainerImage1.Image = Nothing
        ContainerImage1.Size = PureComponents.NicePanel.ContainerImageSize.Small
        ContainerImage1.Transparency = 0
        Me.npOpzioni.ContainerImage = ContainerImage1
        Me.npOpzioni.ContextMenuButton = False
        Me.npOpzioni.Controls.Add(Me.Panel1)
        Me.npOpzioni.Dock = System.Windows.Forms.DockStyle.Fill
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage1.Image = Nothing
        Me.npOpzioni.FooterImage = HeaderImage1
        Me.npOpzioni.FooterText = "Configure PaperSaver.NET"
        Me.npOpzioni.ForeColor = System.Drawing.Color.Black
        HeaderImage2.ClipArt = PureComponents.NicePanel.ImageClipArt.FolderGear
        HeaderImage2.Image = CType(resources.GetObject("HeaderImage2.Image"), System.Drawing.Image)
        Me.npOpzioni.HeaderImage = HeaderImage2
        Me.npOpzioni.HeaderText = "Opzioni"
        Me.npOpzioni.IsExpanded = True
        Me.npOpzioni.Location = New System.Drawing.Point(0, 0)
        Me.npOpzioni.MouseMoveTarget = CType(2, PureComponents.NicePanel.MouseMoveTarget)
        Me.npOpzioni.Name = "npOpzioni"
        Me.npOpzioni.OriginalFooterVisible = True
        Me.npOpzioni.OriginalHeight = 344
        Me.npOpzioni.Size = New System.Drawing.Size(328, 380)
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(241, Byte), Integer))
        ContainerStyle1.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.DoubleLine
        ContainerStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Left
        ContainerStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.FillStyle = PureComponents.NicePanel.FillStyle.Gradient
        ContainerStyle1.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        ContainerStyle1.Shape = PureComponents.NicePanel.Shape.Boxed
        PanelStyle1.ContainerStyle = ContainerStyle1
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.LightGradient
        PanelHeaderStyle1.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle1.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle1.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(245, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Medium
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.DarkGradient
        PanelHeaderStyle2.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle2.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle2.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Large
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.npOpzioni.Style = PanelStyle1
        Me.npOpzioni.TabIndex = 14
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkLanciaRidotto)
        Me.Panel1.Controls.Add(Me.lblLanciaRidotto)
        Me.Panel1.Controls.Add(Me.cmdOK)
        Me.Panel1.Controls.Add(Me.lblStampanteMonitorare)
        Me.Panel1.Controls.Add(Me.chkLanciaAvvio)
        Me.Panel1.Controls.Add(Me.cbxStampanti)
        Me.Panel1.Controls.Add(Me.nudEliminaDopo)
        Me.Panel1.Controls.Add(Me.lblMinuti)
        Me.Panel1.Controls.Add(Me.lblTimerDeleteJobs)
        Me.Panel1.Controls.Add(Me.chklColonne)
        Me.Panel1.Controls.Add(Me.cbxLingue)
        Me.Panel1.Controls.Add(Me.cmdAnnulla)
        Me.Panel1.Controls.Add(Me.lblColonne)
        Me.Panel1.Controls.Add(Me.lblLingue)
        Me.Panel1.Controls.Add(Me.lblLanciaAvvio)
        Me.Panel1.Location = New System.Drawing.Point(1, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(326, 316)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Tag = "NicePanelAutoScroll"
        Me.Panel1.Text = "NicePanelAutoScroll"
        '
        'chkLanciaRidotto
        '
        Me.chkLanciaRidotto.BackColor = System.Drawing.Color.Transparent
        Me.chkLanciaRidotto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLanciaRidotto.ForeColor = System.Drawing.Color.White
        Me.chkLanciaRidotto.Location = New System.Drawing.Point(143, 77)
        Me.chkLanciaRidotto.Name = "chkLanciaRidotto"
        Me.chkLanciaRidotto.Size = New System.Drawing.Size(87, 24)
        Me.chkLanciaRidotto.TabIndex = 3
        '
        'lblLanciaRidotto
        '
        Me.lblLanciaRidotto.BackColor = System.Drawing.Color.Transparent
        Me.lblLanciaRidotto.ForeColor = System.Drawing.Color.Black
        Me.lblLanciaRidotto.Location = New System.Drawing.Point(8, 81)
        Me.lblLanciaRidotto.Name = "lblLanciaRidotto"
        Me.lblLanciaRidotto.Size = New System.Drawing.Size(132, 16)
        Me.lblLanciaRidotto.TabIndex = 14
        Me.lblLanciaRidotto.Text = "Avvia ridotto a icona"
        '
        'frmOpzioni
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(328, 380)
        Me.Controls.Add(Me.npOpzioni)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpzioni"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.TopMost = True
        CType(Me.nudEliminaDopo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.npOpzioni.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
