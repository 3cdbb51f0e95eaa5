<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FClientTester
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FClientTester))
        Me.tabctrlMain = New System.Windows.Forms.TabControl
        Me.tabControls = New System.Windows.Forms.TabPage
        Me.lblConfServer = New System.Windows.Forms.Label
        Me.txtConfServer = New System.Windows.Forms.TextBox
        Me.lblEchoServerPort = New System.Windows.Forms.Label
        Me.txtEchoSeverPort = New System.Windows.Forms.TextBox
        Me.btnLaunchEchoServer = New System.Windows.Forms.Button
        Me.txtClientOut = New System.Windows.Forms.TextBox
        Me.btnLaunchExeServer = New System.Windows.Forms.Button
        Me.lblHostServer = New System.Windows.Forms.Label
        Me.txtHostServer = New System.Windows.Forms.TextBox
        Me.lblPort = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.lblExeServer = New System.Windows.Forms.Label
        Me.txtServerExe = New System.Windows.Forms.TextBox
        Me.btnSendData = New System.Windows.Forms.Button
        Me.tabInput = New System.Windows.Forms.TabPage
        Me.txtData = New System.Windows.Forms.TextBox
        Me.tabOutEchoServer = New System.Windows.Forms.TabPage
        Me.txtOutEchoServer = New System.Windows.Forms.TextBox
        Me.tabctrlMain.SuspendLayout()
        Me.tabControls.SuspendLayout()
        Me.tabInput.SuspendLayout()
        Me.tabOutEchoServer.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabctrlMain
        '
        Me.tabctrlMain.Controls.Add(Me.tabControls)
        Me.tabctrlMain.Controls.Add(Me.tabInput)
        Me.tabctrlMain.Controls.Add(Me.tabOutEchoServer)
        Me.tabctrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabctrlMain.Location = New System.Drawing.Point(0, 0)
        Me.tabctrlMain.Multiline = True
        Me.tabctrlMain.Name = "tabctrlMain"
        Me.tabctrlMain.SelectedIndex = 0
        Me.tabctrlMain.Size = New System.Drawing.Size(391, 625)
        Me.tabctrlMain.TabIndex = 2
        '
        'tabControls
        '
        Me.tabControls.AllowDrop = True
        Me.tabControls.AutoScroll = True
        Me.tabControls.Controls.Add(Me.lblConfServer)
        Me.tabControls.Controls.Add(Me.txtConfServer)
        Me.tabControls.Controls.Add(Me.lblEchoServerPort)
        Me.tabControls.Controls.Add(Me.txtEchoSeverPort)
        Me.tabControls.Controls.Add(Me.btnLaunchEchoServer)
        Me.tabControls.Controls.Add(Me.txtClientOut)
        Me.tabControls.Controls.Add(Me.btnLaunchExeServer)
        Me.tabControls.Controls.Add(Me.lblHostServer)
        Me.tabControls.Controls.Add(Me.txtHostServer)
        Me.tabControls.Controls.Add(Me.lblPort)
        Me.tabControls.Controls.Add(Me.txtPort)
        Me.tabControls.Controls.Add(Me.lblExeServer)
        Me.tabControls.Controls.Add(Me.txtServerExe)
        Me.tabControls.Controls.Add(Me.btnSendData)
        Me.tabControls.Location = New System.Drawing.Point(4, 22)
        Me.tabControls.Name = "tabControls"
        Me.tabControls.Padding = New System.Windows.Forms.Padding(3)
        Me.tabControls.Size = New System.Drawing.Size(383, 599)
        Me.tabControls.TabIndex = 0
        Me.tabControls.Text = "Controlli"
        Me.tabControls.ToolTipText = "Controlli tester"
        Me.tabControls.UseVisualStyleBackColor = True
        '
        'lblConfServer
        '
        Me.lblConfServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfServer.AutoSize = True
        Me.lblConfServer.Location = New System.Drawing.Point(3, 66)
        Me.lblConfServer.Name = "lblConfServer"
        Me.lblConfServer.Size = New System.Drawing.Size(227, 13)
        Me.lblConfServer.TabIndex = 15
        Me.lblConfServer.Text = "File di configurazione (vuoto, usa quello locale)"
        '
        'txtConfServer
        '
        Me.txtConfServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfServer.Location = New System.Drawing.Point(6, 82)
        Me.txtConfServer.Name = "txtConfServer"
        Me.txtConfServer.Size = New System.Drawing.Size(370, 20)
        Me.txtConfServer.TabIndex = 14
        '
        'lblEchoServerPort
        '
        Me.lblEchoServerPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEchoServerPort.AutoSize = True
        Me.lblEchoServerPort.Location = New System.Drawing.Point(297, 167)
        Me.lblEchoServerPort.Name = "lblEchoServerPort"
        Me.lblEchoServerPort.Size = New System.Drawing.Size(64, 13)
        Me.lblEchoServerPort.TabIndex = 13
        Me.lblEchoServerPort.Text = "Porta server"
        '
        'txtEchoSeverPort
        '
        Me.txtEchoSeverPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEchoSeverPort.Location = New System.Drawing.Point(300, 183)
        Me.txtEchoSeverPort.Name = "txtEchoSeverPort"
        Me.txtEchoSeverPort.Size = New System.Drawing.Size(75, 20)
        Me.txtEchoSeverPort.TabIndex = 12
        Me.txtEchoSeverPort.Text = "555"
        '
        'btnLaunchEchoServer
        '
        Me.btnLaunchEchoServer.Location = New System.Drawing.Point(6, 185)
        Me.btnLaunchEchoServer.Name = "btnLaunchEchoServer"
        Me.btnLaunchEchoServer.Size = New System.Drawing.Size(282, 23)
        Me.btnLaunchEchoServer.TabIndex = 11
        Me.btnLaunchEchoServer.Text = "L&aunch/Stop Echo Server"
        Me.btnLaunchEchoServer.UseVisualStyleBackColor = True
        '
        'txtClientOut
        '
        Me.txtClientOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClientOut.Location = New System.Drawing.Point(6, 298)
        Me.txtClientOut.Multiline = True
        Me.txtClientOut.Name = "txtClientOut"
        Me.txtClientOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtClientOut.Size = New System.Drawing.Size(369, 295)
        Me.txtClientOut.TabIndex = 10
        '
        'btnLaunchExeServer
        '
        Me.btnLaunchExeServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLaunchExeServer.Location = New System.Drawing.Point(6, 127)
        Me.btnLaunchExeServer.Name = "btnLaunchExeServer"
        Me.btnLaunchExeServer.Size = New System.Drawing.Size(370, 27)
        Me.btnLaunchExeServer.TabIndex = 9
        Me.btnLaunchExeServer.Text = "&Launch server"
        Me.btnLaunchExeServer.UseVisualStyleBackColor = True
        '
        'lblHostServer
        '
        Me.lblHostServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHostServer.AutoSize = True
        Me.lblHostServer.Location = New System.Drawing.Point(6, 222)
        Me.lblHostServer.Name = "lblHostServer"
        Me.lblHostServer.Size = New System.Drawing.Size(61, 13)
        Me.lblHostServer.TabIndex = 8
        Me.lblHostServer.Text = "Host server"
        '
        'txtHostServer
        '
        Me.txtHostServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHostServer.Enabled = False
        Me.txtHostServer.Location = New System.Drawing.Point(6, 238)
        Me.txtHostServer.Name = "txtHostServer"
        Me.txtHostServer.Size = New System.Drawing.Size(280, 20)
        Me.txtHostServer.TabIndex = 7
        Me.txtHostServer.Text = Global.PrintServerConsoleTester.FClientTester.DEFAULT_HOST
        '
        'lblPort
        '
        Me.lblPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(297, 222)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(64, 13)
        Me.lblPort.TabIndex = 6
        Me.lblPort.Text = "Porta server"
        '
        'txtPort
        '
        Me.txtPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPort.Location = New System.Drawing.Point(300, 238)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(75, 20)
        Me.txtPort.TabIndex = 5
        Me.txtPort.Text = "666"
        '
        'lblExeServer
        '
        Me.lblExeServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExeServer.AutoSize = True
        Me.lblExeServer.Location = New System.Drawing.Point(3, 18)
        Me.lblExeServer.Name = "lblExeServer"
        Me.lblExeServer.Size = New System.Drawing.Size(87, 13)
        Me.lblExeServer.TabIndex = 4
        Me.lblExeServer.Text = "Eseguibile server"
        '
        'txtServerExe
        '
        Me.txtServerExe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServerExe.Location = New System.Drawing.Point(6, 34)
        Me.txtServerExe.Name = "txtServerExe"
        Me.txtServerExe.Size = New System.Drawing.Size(369, 20)
        Me.txtServerExe.TabIndex = 3
        '
        'btnSendData
        '
        Me.btnSendData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendData.Location = New System.Drawing.Point(6, 265)
        Me.btnSendData.Name = "btnSendData"
        Me.btnSendData.Size = New System.Drawing.Size(369, 27)
        Me.btnSendData.TabIndex = 2
        Me.btnSendData.Text = "&Send data"
        Me.btnSendData.UseVisualStyleBackColor = True
        '
        'tabInput
        '
        Me.tabInput.Controls.Add(Me.txtData)
        Me.tabInput.Location = New System.Drawing.Point(4, 22)
        Me.tabInput.Name = "tabInput"
        Me.tabInput.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInput.Size = New System.Drawing.Size(383, 599)
        Me.tabInput.TabIndex = 1
        Me.tabInput.Text = "Input (DAT server)"
        Me.tabInput.UseVisualStyleBackColor = True
        '
        'txtData
        '
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtData.Location = New System.Drawing.Point(3, 3)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtData.Size = New System.Drawing.Size(377, 593)
        Me.txtData.TabIndex = 0
        '
        'tabOutEchoServer
        '
        Me.tabOutEchoServer.Controls.Add(Me.txtOutEchoServer)
        Me.tabOutEchoServer.Location = New System.Drawing.Point(4, 22)
        Me.tabOutEchoServer.Name = "tabOutEchoServer"
        Me.tabOutEchoServer.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOutEchoServer.Size = New System.Drawing.Size(383, 599)
        Me.tabOutEchoServer.TabIndex = 2
        Me.tabOutEchoServer.Text = "Output (Echo Server)"
        Me.tabOutEchoServer.ToolTipText = "Output EchoServer"
        Me.tabOutEchoServer.UseVisualStyleBackColor = True
        '
        'txtOutEchoServer
        '
        Me.txtOutEchoServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutEchoServer.Location = New System.Drawing.Point(3, 3)
        Me.txtOutEchoServer.Multiline = True
        Me.txtOutEchoServer.Name = "txtOutEchoServer"
        Me.txtOutEchoServer.Size = New System.Drawing.Size(377, 593)
        Me.txtOutEchoServer.TabIndex = 0
        '
        'FClientTester
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 625)
        Me.Controls.Add(Me.tabctrlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FClientTester"
        Me.Text = "Test CRR2008 Server"
        Me.tabctrlMain.ResumeLayout(False)
        Me.tabControls.ResumeLayout(False)
        Me.tabControls.PerformLayout()
        Me.tabInput.ResumeLayout(False)
        Me.tabInput.PerformLayout()
        Me.tabOutEchoServer.ResumeLayout(False)
        Me.tabOutEchoServer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabctrlMain As System.Windows.Forms.TabControl
    Friend WithEvents tabControls As System.Windows.Forms.TabPage
    Friend WithEvents tabInput As System.Windows.Forms.TabPage
    Friend WithEvents txtServerExe As System.Windows.Forms.TextBox
    Friend WithEvents btnSendData As System.Windows.Forms.Button
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lblExeServer As System.Windows.Forms.Label
    Friend WithEvents lblHostServer As System.Windows.Forms.Label
    Friend WithEvents txtHostServer As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents btnLaunchExeServer As System.Windows.Forms.Button
    Friend WithEvents txtClientOut As System.Windows.Forms.TextBox
    Friend WithEvents lblEchoServerPort As System.Windows.Forms.Label
    Friend WithEvents txtEchoSeverPort As System.Windows.Forms.TextBox
    Friend WithEvents btnLaunchEchoServer As System.Windows.Forms.Button
    Friend WithEvents tabOutEchoServer As System.Windows.Forms.TabPage
    Friend WithEvents txtOutEchoServer As System.Windows.Forms.TextBox
    Friend WithEvents lblConfServer As System.Windows.Forms.Label
    Friend WithEvents txtConfServer As System.Windows.Forms.TextBox

End Class
