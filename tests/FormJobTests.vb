Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WAppPrompt
Imports Xunit

''' <summary>
''' Each test opens the program's default instance of Form1, the one Module1 logs to, on the
''' VoicerLib stand-in, plays the caller through the stand-in's Ring, PressKeys and Busy, and reads
''' the log box.
''' </summary>
Public Class FormJobTests
    Implements IDisposable

    ''' <summary>
    ''' Eleven digits, so an entry of this length fills a prompt whose maximum is eleven; the tests
    ''' treat it as the CPF the form accepts as correct.
    ''' </summary>
    Private Const CPF As String = "12345678901"
    Private ReadOnly form As Form1

    Public Sub New()
        ' The My.Forms default instance gets a new Form1 once the previous one is disposed, so
        ' each test starts on a fresh form. Show raises Load, and the start-up lines asserted
        ' below are already in the log without any further step.
        form = WAppPrompt.My.MyProject.Forms.Form1
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The closing test has already closed the form itself, so it is only closed here if it is
        ' still open.
        If Not form.IsDisposed Then form.Close()
    End Sub

    Private ReadOnly Property Log As String
        Get
            Return form.memStatus.Text
        End Get
    End Property

    ''' <summary>Clicks a check box as a user does: it toggles, then raises Click.</summary>
    Private Shared Sub ClickBox(ByVal box As CheckBox)
        ' CheckBox has no PerformClick. OnClick flips Checked when AutoCheck is set and then
        ' raises Click, so the form's Click handler sees the new state.
        GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    Private Sub AnswerAndPrompt()
        form.btnAtender.PerformClick()
        form.btnPrompt.PerformClick()
    End Sub

    <Fact>
    Public Sub StartUpLogsTheVersionsStartsTheLibraryAndSupervisesEveryPort()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Assert.Contains("- Versao Lib DLL:1.0 stand-in DLL" & vbCrLf, Log)
        Assert.Contains("- Versao Lib OCX:1.0 stand-in OCX" & vbCrLf, Log)
        ' Start-up must log each version written by GetLibVersion and the text for code 0 from
        ' ReturnCodeToString.
        Assert.Contains("- Iniciando Placa..." & vbCrLf & "<", Log)
        Assert.Contains("- Inicializacao da Voicerlib Sucesso" & vbCrLf, Log)
        Assert.DoesNotContain("Erro", Log)
        Assert.Equal(dir & "cpf.wav", form.txtMensagemPrompt.Text)
        Assert.Equal(dir & "vocedigitou.wav", form.txtVerificacao.Text)
        Assert.Equal(dir & "confirmacao.wav", form.txtConfirmacao.Text)
        Assert.Equal("4", form.lblNumPortas.Text)
        For port As Short = 1 To 4
            form.vlib.Ring(port)
            Assert.Contains("(Porta " & port & ") - Ring...", Log)
        Next
    End Sub

    <Fact>
    Public Sub AtenderAnswersThePortAndFailsBeyondTheBoard()
        form.btnAtender.PerformClick()
        Assert.Contains("(Porta 1) - Atendeu com sucesso", Log)
        Assert.False(form.btnAtender.Enabled)
        Assert.True(form.btnDesligar.Enabled)

        ' Port 5 is past the board's four ports, so PickUp returns the bad-port code. The button
        ' is re-enabled by hand because the first answer disabled it.
        form.txtPorta.Text = "5"
        form.btnAtender.Enabled = True
        form.btnAtender.PerformClick()
        Assert.Contains("(Porta 5) - Erro ao Atender", Log)
    End Sub

    <Fact>
    Public Sub DesligarHangsUpAbortsThePromptAndFailsOnALineNotAnswered()
        form.btnDesligar.PerformClick()
        ' Code 4 is the not-answered code that HangUp returns before any PickUp.
        Assert.Contains("(Porta 1) - Erro ao Desligar. Código: 4", Log)

        AnswerAndPrompt()
        form.btnDesligar.PerformClick()
        Assert.Contains("Desligou com sucesso!", Log)
        ' Hanging up while a prompt runs must go through PromptAbort, which ends the prompt with
        ' status 0.
        Assert.Contains("Cancelado por Comando PromptAbort", Log)
        Assert.True(form.btnAtender.Enabled)
    End Sub

    <Fact>
    Public Sub PromptSetsUpAndStartsThePromptAndPlaysCpfThroughThePlayList()
        AnswerAndPrompt()
        Assert.Matches("ClearDigits\.\.\.\r\n.*PromptSettings configurado com sucesso\r\n.*Executando Prompt", Log)

        form.btnDesligar.PerformClick()
        form.btnAtender.PerformClick()
        form.txtMensagemPrompt.Text = "@"
        form.btnPrompt.PerformClick()
        Assert.EndsWith("Executando Prompt" & vbCrLf, Log)
        ' PromptStart with "@" fails on an empty play list, so reaching this point means the form
        ' filled the port's list before starting.
        form.vlib.PressKeys(1, CPF)
        Assert.Contains("CPF correto!!!!", Log)
    End Sub

    <Fact>
    Public Sub PromptFailsOnAMissingFileAndAsksForAnEmptyMessage()
        form.btnAtender.PerformClick()
        form.txtMensagemPrompt.Text = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "nao_existe.wav")
        ' PromptStart checks that the message file exists and returns the no-file code.
        form.btnPrompt.PerformClick()
        Assert.Contains("Erro ao executar o Prompt", Log)

        form.txtMensagemPrompt.Text = ""
        Dim shown As String = Nothing, before As String = Log
        ' MessageBox.Show blocks in its own message loop, which still runs this Timer every 50 ms.
        ' The tick reads the box's text from its private field and closes it, so PerformClick
        ' returns.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box IsNot form Then
                                            shown = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                            closer.Stop()
                                            box.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        form.btnPrompt.PerformClick()
        Assert.Equal("Informe a mensagem do prompt", shown)
        ' An unchanged log shows the form stops at the message box and calls nothing on the board.
        Assert.Equal(before, Log)
    End Sub

    <Fact>
    Public Sub OptionBoxesEnableTheirPhrasesAndConfirmationWaitsForTheAcceptDigit()
        Assert.False(form.txtVerificacao.Enabled)
        Assert.False(form.txtConfirmacao.Enabled)
        ClickBox(form.chkReproducao)
        Assert.True(form.txtVerificacao.Enabled)
        Assert.True(form.bComPlayBack)
        ClickBox(form.chkReproducao)
        Assert.False(form.txtVerificacao.Enabled)
        Assert.False(form.bComPlayBack)

        ClickBox(form.chkConfirmacao)
        Assert.True(form.txtConfirmacao.Enabled)
        Assert.True(form.txtVerificacao.Enabled)
        AnswerAndPrompt()
        form.vlib.PressKeys(1, CPF)
        ' With confirmation on, a complete entry waits for the accept digit, so nothing is
        ' reported until "#" arrives.
        Assert.DoesNotContain("Recebido dígitos", Log)
        form.vlib.PressKeys(1, "#")
        Assert.Contains("Recebido dígitos " & CPF, Log)
    End Sub

    <Fact>
    Public Sub RingAnswersAndStartsThePromptOnlyWithAutomaticAnswering()
        form.vlib.Ring(1)
        Assert.Contains("(Porta 1) - Ring...", Log)
        Assert.DoesNotContain("Executando Prompt", Log)
        form.btnDesligar.PerformClick()
        Assert.Contains("Erro ao Desligar", Log)

        ClickBox(form.chkAuto)
        form.vlib.Ring(1)
        Assert.Contains("Executando Prompt", Log)
        form.btnDesligar.PerformClick()
        Assert.Contains("Desligou com sucesso!", Log)
        form.vlib.Busy(1)
        Assert.Contains("Ocupado...", Log)
    End Sub

    <Fact>
    Public Sub TheCallersCpfIsCheckedAndAnsweredWithItsPhrase()
        AnswerAndPrompt()
        form.vlib.PressKeys(1, CPF)
        Assert.Matches("Recebido dígitos " & CPF & "\r\n.*CPF correto!!!!\r\n.*Mensagem falada por completo", Log)

        form.btnPrompt.PerformClick()
        ' A full eleven-digit entry that is not the expected CPF gets the other phrase. Either
        ' phrase is played with PlayFile, which raises OnPlayStop with status 0 at once.
        form.vlib.PressKeys(1, "11111111111")
        Assert.Matches("CPF incorreto!!!!\r\n.*Mensagem falada por completo", Log)
        Assert.DoesNotContain("Erro", Log)
    End Sub

    <Fact>
    Public Sub PromptEndsWhenTheTriesRunOutOrTheCallerDiscards()
        AnswerAndPrompt()
        form.vlib.PressKeys(1, "123#")
        Assert.Matches("Excedeu número de tentativas\r\n.*Mensagem falada por completo", Log)

        ClickBox(form.chkConfirmacao)
        form.btnPrompt.PerformClick()
        ' After the complete CPF the prompt awaits acceptance, and "*" ends it with status 3, the
        ' discard case. The test then expects call-progress supervision to be enabled again.
        form.vlib.PressKeys(1, CPF & "*")
        Assert.Matches("Cancelado pelo Telefone\r\n.*Mensagem falada por completo\r\n.*Supervisão de linha habilitada com sucesso", Log)
        Assert.DoesNotContain("Erro", Log)
    End Sub

    <Fact>
    Public Sub EntryBeginsAfterThePromptAndTheRetryDigitStartsItAgain()
        form.btnAtender.PerformClick()
        ' Keys pressed before a prompt go to the port's digit buffer. PromptStart feeds that
        ' buffer into the entry, so "999" is kept out only because the form runs ClearDigits
        ' first.
        form.vlib.PressKeys(1, "999")
        form.btnPrompt.PerformClick()
        form.vlib.PressKeys(1, CPF)
        Assert.Contains("CPF correto!!!!", Log)

        ClickBox(form.chkConfirmacao)
        form.btnPrompt.PerformClick()
        ' A wrong entry, then the retry digit "9", which empties the entry, then the CPF and "#"
        ' to accept. Only the second entry is reported.
        form.vlib.PressKeys(1, "11111111111" & "9" & CPF & "#")
        Assert.Contains("Recebido dígitos " & CPF & vbCrLf, Log)
        Assert.DoesNotContain("CPF incorreto", Log)
    End Sub

    <Fact>
    Public Sub BusyLineDropsSupervisionAndHangsUp()
        form.btnAtender.PerformClick()
        form.vlib.Busy(1)
        Assert.Contains("(Porta 1) - Ocupado...", Log)
        form.memStatus.Clear()
        form.vlib.Busy(1)
        Assert.Equal("", Log)
        form.btnDesligar.PerformClick()
        Assert.Contains("Erro ao Desligar", Log)
    End Sub

    <Fact>
    Public Sub PlayStopReportsAPhrasePlayedThroughAndAKeyCuttingTheMessage()
        AnswerAndPrompt()
        ' The first key during the message stops it with stopStatus 1. The ten zeros then make
        ' eleven digits, which completes the entry, and the reply phrase ends with stopStatus 0.
        form.vlib.PressKeys(1, "1")
        Assert.EndsWith("OnPlayStop - Recebeu Digito" & vbCrLf, Log)
        form.vlib.PressKeys(1, "0000000000")
        Assert.EndsWith("OnPlayStop - Mensagem falada por completo" & vbCrLf, Log)
    End Sub

    <Fact>
    Public Sub LimparLogEmptiesTheLog()
        form.btnLimparLog.PerformClick()
        Assert.Equal("", Log)
    End Sub

    <Fact>
    Public Sub LeiaMeFileStandsBesideTheProgram()
        Assert.True(File.Exists(AppDomain.CurrentDomain.BaseDirectory & "LeiaMe.txt"))
    End Sub

    <Fact>
    Public Sub ClosingAbortsPromptsHangsUpAndShutsTheBoardDown()
        AnswerAndPrompt()
        Dim vlib = form.vlib
        form.Close()
        Assert.Contains("Cancelado por Comando PromptAbort", Log)
        Assert.EndsWith("Placa finalizada com sucesso" & vbCrLf, Log)
        Assert.DoesNotContain("Erro", Log)
        ' ShutdownVoicerLib is the only call that clears DriverEnabled, so false shows the board
        ' was shut down on close.
        Assert.False(vlib.DriverEnabled)
    End Sub
End Class
