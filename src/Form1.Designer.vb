<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLeiaMe = New System.Windows.Forms.Button()
        Me.lblNumPortas = New System.Windows.Forms.Label()
        Me.txtPorta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnDesligar = New System.Windows.Forms.Button()
        Me.btnPrompt = New System.Windows.Forms.Button()
        Me.btnAtender = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtVerificacao = New System.Windows.Forms.TextBox()
        Me.txtNumerodetentativas = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkReproducao = New System.Windows.Forms.CheckBox()
        Me.txtDigitosterminadores = New System.Windows.Forms.TextBox()
        Me.txtTimeoutinterdigito = New System.Windows.Forms.TextBox()
        Me.txtTimeoutglobal = New System.Windows.Forms.TextBox()
        Me.txtMaxdigitos = New System.Windows.Forms.TextBox()
        Me.txtMindigitos = New System.Windows.Forms.TextBox()
        Me.txtMensagemPrompt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnLimparLog = New System.Windows.Forms.Button()
        Me.txtDescartar = New System.Windows.Forms.TextBox()
        Me.txtAceitar = New System.Windows.Forms.TextBox()
        Me.txtTentar = New System.Windows.Forms.TextBox()
        Me.txtConfirmacao = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkConfirmacao = New System.Windows.Forms.CheckBox()
        Me.memStatus = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.vlib = New AxvoicerlibLib.Axvoicerlib()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnLeiaMe)
        Me.Panel1.Controls.Add(Me.lblNumPortas)
        Me.Panel1.Controls.Add(Me.txtPorta)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(273, 90)
        Me.Panel1.TabIndex = 0
        '
        'btnLeiaMe
        '
        Me.btnLeiaMe.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeiaMe.Location = New System.Drawing.Point(185, 31)
        Me.btnLeiaMe.Name = "btnLeiaMe"
        Me.btnLeiaMe.Size = New System.Drawing.Size(75, 23)
        Me.btnLeiaMe.TabIndex = 4
        Me.btnLeiaMe.Text = "Leia Me"
        Me.btnLeiaMe.UseVisualStyleBackColor = True
        '
        'lblNumPortas
        '
        Me.lblNumPortas.AutoSize = True
        Me.lblNumPortas.Location = New System.Drawing.Point(127, 8)
        Me.lblNumPortas.Name = "lblNumPortas"
        Me.lblNumPortas.Size = New System.Drawing.Size(75, 13)
        Me.lblNumPortas.TabIndex = 3
        Me.lblNumPortas.Text = "                 "
        '
        'txtPorta
        '
        Me.txtPorta.Location = New System.Drawing.Point(50, 30)
        Me.txtPorta.Name = "txtPorta"
        Me.txtPorta.Size = New System.Drawing.Size(45, 21)
        Me.txtPorta.TabIndex = 2
        Me.txtPorta.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Porta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nº Máx de Portas:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(274, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(169, 90)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDesligar)
        Me.Panel2.Controls.Add(Me.btnPrompt)
        Me.Panel2.Controls.Add(Me.btnAtender)
        Me.Panel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(1, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(442, 35)
        Me.Panel2.TabIndex = 2
        '
        'btnDesligar
        '
        Me.btnDesligar.Location = New System.Drawing.Point(278, 6)
        Me.btnDesligar.Name = "btnDesligar"
        Me.btnDesligar.Size = New System.Drawing.Size(85, 23)
        Me.btnDesligar.TabIndex = 2
        Me.btnDesligar.Text = "Desligar"
        Me.btnDesligar.UseVisualStyleBackColor = True
        '
        'btnPrompt
        '
        Me.btnPrompt.Location = New System.Drawing.Point(170, 6)
        Me.btnPrompt.Name = "btnPrompt"
        Me.btnPrompt.Size = New System.Drawing.Size(89, 23)
        Me.btnPrompt.TabIndex = 1
        Me.btnPrompt.Text = "Prompt"
        Me.btnPrompt.UseVisualStyleBackColor = True
        '
        'btnAtender
        '
        Me.btnAtender.Location = New System.Drawing.Point(70, 6)
        Me.btnAtender.Name = "btnAtender"
        Me.btnAtender.Size = New System.Drawing.Size(83, 23)
        Me.btnAtender.TabIndex = 0
        Me.btnAtender.Text = "Atender"
        Me.btnAtender.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtVerificacao)
        Me.GroupBox1.Controls.Add(Me.txtNumerodetentativas)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.chkReproducao)
        Me.GroupBox1.Controls.Add(Me.txtDigitosterminadores)
        Me.GroupBox1.Controls.Add(Me.txtTimeoutinterdigito)
        Me.GroupBox1.Controls.Add(Me.txtTimeoutglobal)
        Me.GroupBox1.Controls.Add(Me.txtMaxdigitos)
        Me.GroupBox1.Controls.Add(Me.txtMindigitos)
        Me.GroupBox1.Controls.Add(Me.txtMensagemPrompt)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkAuto)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 131)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(438, 154)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "[ Opções de Prompt ]"
        '
        'txtVerificacao
        '
        Me.txtVerificacao.Location = New System.Drawing.Point(147, 129)
        Me.txtVerificacao.Name = "txtVerificacao"
        Me.txtVerificacao.Size = New System.Drawing.Size(286, 21)
        Me.txtVerificacao.TabIndex = 17
        '
        'txtNumerodetentativas
        '
        Me.txtNumerodetentativas.Location = New System.Drawing.Point(402, 105)
        Me.txtNumerodetentativas.Name = "txtNumerodetentativas"
        Me.txtNumerodetentativas.Size = New System.Drawing.Size(31, 21)
        Me.txtNumerodetentativas.TabIndex = 16
        Me.txtNumerodetentativas.Text = "1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(266, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Número de Tentativas:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Frase para Verificação:"
        '
        'chkReproducao
        '
        Me.chkReproducao.AutoSize = True
        Me.chkReproducao.Location = New System.Drawing.Point(10, 109)
        Me.chkReproducao.Name = "chkReproducao"
        Me.chkReproducao.Size = New System.Drawing.Size(237, 17)
        Me.chkReproducao.TabIndex = 13
        Me.chkReproducao.Text = "Com Reprodução do que foi Digitado"
        Me.chkReproducao.UseVisualStyleBackColor = True
        '
        'txtDigitosterminadores
        '
        Me.txtDigitosterminadores.Location = New System.Drawing.Point(403, 61)
        Me.txtDigitosterminadores.Name = "txtDigitosterminadores"
        Me.txtDigitosterminadores.Size = New System.Drawing.Size(30, 21)
        Me.txtDigitosterminadores.TabIndex = 12
        Me.txtDigitosterminadores.Text = "#"
        '
        'txtTimeoutinterdigito
        '
        Me.txtTimeoutinterdigito.Location = New System.Drawing.Point(266, 84)
        Me.txtTimeoutinterdigito.Name = "txtTimeoutinterdigito"
        Me.txtTimeoutinterdigito.Size = New System.Drawing.Size(60, 21)
        Me.txtTimeoutinterdigito.TabIndex = 11
        Me.txtTimeoutinterdigito.Text = "2000"
        '
        'txtTimeoutglobal
        '
        Me.txtTimeoutglobal.Location = New System.Drawing.Point(240, 59)
        Me.txtTimeoutglobal.Name = "txtTimeoutglobal"
        Me.txtTimeoutglobal.Size = New System.Drawing.Size(29, 21)
        Me.txtTimeoutglobal.TabIndex = 10
        Me.txtTimeoutglobal.Text = "5000"
        '
        'txtMaxdigitos
        '
        Me.txtMaxdigitos.Location = New System.Drawing.Point(121, 85)
        Me.txtMaxdigitos.Name = "txtMaxdigitos"
        Me.txtMaxdigitos.Size = New System.Drawing.Size(23, 21)
        Me.txtMaxdigitos.TabIndex = 9
        Me.txtMaxdigitos.Text = "11"
        '
        'txtMindigitos
        '
        Me.txtMindigitos.Location = New System.Drawing.Point(121, 59)
        Me.txtMindigitos.Name = "txtMindigitos"
        Me.txtMindigitos.Size = New System.Drawing.Size(23, 21)
        Me.txtMindigitos.TabIndex = 8
        Me.txtMindigitos.Text = "11"
        '
        'txtMensagemPrompt
        '
        Me.txtMensagemPrompt.Location = New System.Drawing.Point(142, 36)
        Me.txtMensagemPrompt.Name = "txtMensagemPrompt"
        Me.txtMensagemPrompt.Size = New System.Drawing.Size(291, 21)
        Me.txtMensagemPrompt.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(271, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Dígitos Terminadores:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(145, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Timeout InterDigito:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(145, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Timeout Global:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Máximo de Dígitos:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Mínimo de Dígitos:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Mensagem de Prompt:"
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(11, 18)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(166, 17)
        Me.chkAuto.TabIndex = 0
        Me.chkAuto.Text = "Atendimento Automático"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.vlib)
        Me.GroupBox2.Controls.Add(Me.btnLimparLog)
        Me.GroupBox2.Controls.Add(Me.txtDescartar)
        Me.GroupBox2.Controls.Add(Me.txtAceitar)
        Me.GroupBox2.Controls.Add(Me.txtTentar)
        Me.GroupBox2.Controls.Add(Me.txtConfirmacao)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.chkConfirmacao)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 287)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(436, 128)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "[ Opções de Confirmação de Prompt ]"
        '
        'btnLimparLog
        '
        Me.btnLimparLog.Location = New System.Drawing.Point(358, 102)
        Me.btnLimparLog.Name = "btnLimparLog"
        Me.btnLimparLog.Size = New System.Drawing.Size(75, 23)
        Me.btnLimparLog.TabIndex = 9
        Me.btnLimparLog.Text = "Limpar Log"
        Me.btnLimparLog.UseVisualStyleBackColor = True
        '
        'txtDescartar
        '
        Me.txtDescartar.Location = New System.Drawing.Point(180, 104)
        Me.txtDescartar.Name = "txtDescartar"
        Me.txtDescartar.Size = New System.Drawing.Size(37, 21)
        Me.txtDescartar.TabIndex = 8
        Me.txtDescartar.Text = "*"
        '
        'txtAceitar
        '
        Me.txtAceitar.Location = New System.Drawing.Point(180, 81)
        Me.txtAceitar.Name = "txtAceitar"
        Me.txtAceitar.Size = New System.Drawing.Size(37, 21)
        Me.txtAceitar.TabIndex = 7
        Me.txtAceitar.Text = "#"
        '
        'txtTentar
        '
        Me.txtTentar.Location = New System.Drawing.Point(180, 59)
        Me.txtTentar.Name = "txtTentar"
        Me.txtTentar.Size = New System.Drawing.Size(37, 21)
        Me.txtTentar.TabIndex = 6
        Me.txtTentar.Text = "9"
        '
        'txtConfirmacao
        '
        Me.txtConfirmacao.Location = New System.Drawing.Point(141, 36)
        Me.txtConfirmacao.Name = "txtConfirmacao"
        Me.txtConfirmacao.Size = New System.Drawing.Size(291, 21)
        Me.txtConfirmacao.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(175, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Dígito para Descartar Dados:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(159, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Dígito para Aceitar Dados:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Dígito para Tentar de Novo:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Frase de Confirmação:"
        '
        'chkConfirmacao
        '
        Me.chkConfirmacao.AutoSize = True
        Me.chkConfirmacao.Location = New System.Drawing.Point(10, 18)
        Me.chkConfirmacao.Name = "chkConfirmacao"
        Me.chkConfirmacao.Size = New System.Drawing.Size(193, 17)
        Me.chkConfirmacao.TabIndex = 0
        Me.chkConfirmacao.Text = "Com Confirmação de Prompt"
        Me.chkConfirmacao.UseVisualStyleBackColor = True
        '
        'memStatus
        '
        Me.memStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memStatus.Location = New System.Drawing.Point(7, 436)
        Me.memStatus.Multiline = True
        Me.memStatus.Name = "memStatus"
        Me.memStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.memStatus.Size = New System.Drawing.Size(434, 86)
        Me.memStatus.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 421)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Log de Eventos"
        '
        'vlib
        '
        Me.vlib.Enabled = True
        Me.vlib.Location = New System.Drawing.Point(286, 96)
        Me.vlib.Name = "vlib"
        Me.vlib.OcxState = CType(resources.GetObject("vlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.vlib.Size = New System.Drawing.Size(27, 27)
        Me.vlib.TabIndex = 10
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 526)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.memStatus)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.Text = "->Exemplo de Prompt para placas Digivoice VB0408"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents memStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtPorta As System.Windows.Forms.TextBox
    Friend WithEvents btnLeiaMe As System.Windows.Forms.Button
    Friend WithEvents lblNumPortas As System.Windows.Forms.Label
    Friend WithEvents btnPrompt As System.Windows.Forms.Button
    Friend WithEvents btnAtender As System.Windows.Forms.Button
    Friend WithEvents btnDesligar As System.Windows.Forms.Button
    Friend WithEvents txtDigitosterminadores As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeoutinterdigito As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeoutglobal As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxdigitos As System.Windows.Forms.TextBox
    Friend WithEvents txtMindigitos As System.Windows.Forms.TextBox
    Friend WithEvents txtMensagemPrompt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents txtVerificacao As System.Windows.Forms.TextBox
    Friend WithEvents txtNumerodetentativas As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkReproducao As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkConfirmacao As System.Windows.Forms.CheckBox
    Friend WithEvents txtDescartar As System.Windows.Forms.TextBox
    Friend WithEvents txtAceitar As System.Windows.Forms.TextBox
    Friend WithEvents txtTentar As System.Windows.Forms.TextBox
    Friend WithEvents txtConfirmacao As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnLimparLog As System.Windows.Forms.Button
    Friend WithEvents vlib As AxvoicerlibLib.Axvoicerlib

End Class
