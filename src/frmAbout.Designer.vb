Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Dispose override to clean up component list.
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

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents npActivation As PureComponents.NicePanel.NicePanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblVersione As System.Windows.Forms.Label
    Friend WithEvents lblDiritti As System.Windows.Forms.Label
    Friend WithEvents lblLicensedTo As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.npActivation = New PureComponents.NicePanel.NicePanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblCode = New System.Windows.Forms.Label
        Me.lblLicensedTo = New System.Windows.Forms.Label
        Me.lblDiritti = New System.Windows.Forms.Label
        Me.lblVersione = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.npActivation.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'npActivation
        '
        Me.npActivation.BackColor = System.Drawing.Color.Transparent
        Me.npActivation.CloseButton = True
        Me.npActivation.CollapseButton = False
        Dim ContainerImage1 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        ContainerImage1.Alignment = System.Drawing.ContentAlignment.MiddleRight
        ContainerImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        ContainerImage1.Image = Nothing
        ContainerImage1.Size = PureComponents.NicePanel.ContainerImageSize.Large
        ContainerImage1.Transparency = 0
        Me.npActivation.ContainerImage = ContainerImage1
        Me.npActivation.ContextMenuButton = False
        Me.npActivation.Controls.Add(Me.Panel1)
        Me.npActivation.Dock = System.Windows.Forms.DockStyle.Fill
        Dim FooterImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        FooterImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        FooterImage1.Image = Nothing
        Me.npActivation.FooterImage = FooterImage1
        Me.npActivation.FooterText = "PaperSaver.NET - Single printer version"
        Me.npActivation.ForeColor = System.Drawing.Color.Black
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.Information
        HeaderImage1.Image = Nothing
        Me.npActivation.HeaderImage = HeaderImage1
        Me.npActivation.HeaderText = "Info"
        Me.npActivation.IsExpanded = True
        Me.npActivation.Location = New System.Drawing.Point(0, 0)
        Me.npActivation.MouseMoveTarget = PureComponents.NicePanel.MouseMoveTarget.Control
        Me.npActivation.Name = "npActivation"
        Me.npActivation.OriginalFooterVisible = True
        Me.npActivation.OriginalHeight = 344
        Me.npActivation.Size = New System.Drawing.Size(289, 180)
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle = New PureComponents.NicePanel.ContainerStyle
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(241, Byte), Integer))
        ContainerStyle1.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.FadingFull
        ContainerStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Center
        ContainerStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.FillStyle = PureComponents.NicePanel.FillStyle.Solid
        ContainerStyle1.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        ContainerStyle1.Shape = PureComponents.NicePanel.Shape.Rectangular
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle
        PanelStyle1.ContainerStyle = ContainerStyle1
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalForward
        PanelHeaderStyle1.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle1.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle1.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(245, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Small
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.Gradient
        PanelHeaderStyle2.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle2.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle2.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Normal
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.npActivation.Style = PanelStyle1
        Me.npActivation.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblCode)
        Me.Panel1.Controls.Add(Me.lblLicensedTo)
        Me.Panel1.Controls.Add(Me.lblDiritti)
        Me.Panel1.Controls.Add(Me.lblVersione)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(287, 132)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Tag = "NicePanelAutoScroll"
        Me.Panel1.Text = "NicePanelAutoScroll"
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.ForeColor = System.Drawing.Color.Black
        Me.lblCode.Location = New System.Drawing.Point(7, 48)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(276, 16)
        Me.lblCode.TabIndex = 17
        Me.lblCode.Text = "License code:"
        '
        'lblLicensedTo
        '
        Me.lblLicensedTo.BackColor = System.Drawing.Color.Transparent
        Me.lblLicensedTo.ForeColor = System.Drawing.Color.Black
        Me.lblLicensedTo.Location = New System.Drawing.Point(7, 28)
        Me.lblLicensedTo.Name = "lblLicensedTo"
        Me.lblLicensedTo.Size = New System.Drawing.Size(276, 16)
        Me.lblLicensedTo.TabIndex = 16
        Me.lblLicensedTo.Text = "Registrato a:"
        '
        'lblDiritti
        '
        Me.lblDiritti.BackColor = System.Drawing.Color.Transparent
        Me.lblDiritti.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiritti.ForeColor = System.Drawing.Color.Black
        Me.lblDiritti.Location = New System.Drawing.Point(7, 72)
        Me.lblDiritti.Name = "lblDiritti"
        Me.lblDiritti.Size = New System.Drawing.Size(276, 60)
        Me.lblDiritti.TabIndex = 15
        Me.lblDiritti.Text = "Questo programma è tutelato dalle leggi sui diritti d'autore e dalle disposizioni" & _
            " dei trattati internazionali. La riproduzione o distribuzione non autorizzata di" & _
            " questo programma, o di parte di esso, sarà perseguibile civilmente o penalmente" & _
            " nella misura massima consentita dalla legge in vigore."
        '
        'lblVersione
        '
        Me.lblVersione.BackColor = System.Drawing.Color.Transparent
        Me.lblVersione.ForeColor = System.Drawing.Color.Black
        Me.lblVersione.Location = New System.Drawing.Point(7, 8)
        Me.lblVersione.Name = "lblVersione"
        Me.lblVersione.Size = New System.Drawing.Size(276, 16)
        Me.lblVersione.TabIndex = 14
        Me.lblVersione.Text = "Versione"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(263, 20)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "___________________________________________"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(289, 180)
        Me.Controls.Add(Me.npActivation)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAbout"
        Me.TopMost = True
        Me.npActivation.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
