Partial Class frmRegistratore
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

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents npRegistra As PureComponents.NicePanel.NicePanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblProprietario As System.Windows.Forms.Label
    Friend WithEvents txtProprietario As System.Windows.Forms.TextBox
    Friend WithEvents lblCodice As System.Windows.Forms.Label
    Friend WithEvents txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents cmdRegistra As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.npRegistra = New PureComponents.NicePanel.NicePanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblProprietario = New System.Windows.Forms.Label
        Me.txtProprietario = New System.Windows.Forms.TextBox
        Me.lblCodice = New System.Windows.Forms.Label
        Me.txtCodice = New System.Windows.Forms.TextBox
        Me.cmdRegistra = New System.Windows.Forms.Button
        Me.npRegistra.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'npRegistra
        '
        Me.npRegistra.BackColor = System.Drawing.Color.Transparent
        Me.npRegistra.CloseButton = True
        Me.npRegistra.Controls.Add(Me.Panel1)
        Me.npRegistra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.npRegistra.FooterText = "PaperSaver.NET"
        Me.npRegistra.ForeColor = System.Drawing.Color.Black
        Me.npRegistra.HeaderText = "Register"
        Me.npRegistra.Location = New System.Drawing.Point(0, 0)
        Me.npRegistra.Name = "npRegistra"
        Me.npRegistra.Size = New System.Drawing.Size(289, 180)
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle = New PureComponents.NicePanel.ContainerStyle
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(241, Byte), Integer))
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle
        PanelStyle1.ContainerStyle = ContainerStyle1
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalForward
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(245, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Small
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.Gradient
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Normal
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.npRegistra.Style = PanelStyle1
        Me.npRegistra.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblProprietario)
        Me.Panel1.Controls.Add(Me.txtProprietario)
        Me.Panel1.Controls.Add(Me.lblCodice)
        Me.Panel1.Controls.Add(Me.txtCodice)
        Me.Panel1.Controls.Add(Me.cmdRegistra)
        Me.Panel1.Location = New System.Drawing.Point(1, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(287, 132)
        Me.Panel1.TabIndex = 0
        '
        'lblProprietario
        '
        Me.lblProprietario.BackColor = System.Drawing.Color.Transparent
        Me.lblProprietario.Location = New System.Drawing.Point(7, 12)
        Me.lblProprietario.Name = "lblProprietario"
        Me.lblProprietario.Size = New System.Drawing.Size(273, 16)
        Me.lblProprietario.TabIndex = 0
        Me.lblProprietario.Text = "Registered to:"
        '
        'txtProprietario
        '
        Me.txtProprietario.Location = New System.Drawing.Point(7, 30)
        Me.txtProprietario.Name = "txtProprietario"
        Me.txtProprietario.Size = New System.Drawing.Size(273, 21)
        Me.txtProprietario.TabIndex = 1
        '
        'lblCodice
        '
        Me.lblCodice.BackColor = System.Drawing.Color.Transparent
        Me.lblCodice.Location = New System.Drawing.Point(7, 56)
        Me.lblCodice.Name = "lblCodice"
        Me.lblCodice.Size = New System.Drawing.Size(273, 16)
        Me.lblCodice.TabIndex = 2
        Me.lblCodice.Text = "Activation code:"
        '
        'txtCodice
        '
        Me.txtCodice.Location = New System.Drawing.Point(7, 74)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(273, 21)
        Me.txtCodice.TabIndex = 3
        '
        'cmdRegistra
        '
        Me.cmdRegistra.Location = New System.Drawing.Point(176, 102)
        Me.cmdRegistra.Name = "cmdRegistra"
        Me.cmdRegistra.Size = New System.Drawing.Size(104, 23)
        Me.cmdRegistra.TabIndex = 4
        Me.cmdRegistra.Text = "Register"
        '
        'frmRegistratore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(289, 180)
        Me.Controls.Add(Me.npRegistra)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmRegistratore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmRegistratore"
        Me.TopMost = True
        Me.npRegistra.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
