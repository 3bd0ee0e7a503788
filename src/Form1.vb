Imports System.Runtime.InteropServices
Imports AxvoicerlibLib

Public Class Form1
    ''' <summary>
    ''' These two flags mirror chkConfirmacao and chkReproducao and are passed to PromptStart; they
    ''' are kept in step by Form1_Load and the two click handlers.
    ''' </summary>
    Public bComConfirmacao As Boolean
    Public bComPlayBack As Boolean
    ''' <summary>
    ''' Set only when PromptStart succeeds and never reset, so after one successful prompt every
    ''' close aborts prompts on all ports.
    ''' </summary>
    Public status_ok As Boolean

    ''' <summary>
    ''' Reads every prompt setting from the form fields on each call, so edits take effect on the
    ''' next prompt without restarting.
    ''' </summary>
    Sub Prompt()
        Dim nret As Integer

        ' Valida mensagem do prompt
        If txtMensagemPrompt.Text = "" Then
            ' Leaves before any library call, so the digit buffer and settings stay untouched when
            ' the message is empty.
            MsgBox("Informe a mensagem do prompt")
            Exit Sub
        End If

        ' Limpa o buffer de digitos da porta atual
        vlib.ClearDigits(txtPorta.Text)
        ' Clearing first keeps digits keyed before the prompt from counting toward this entry.
        MostraStatus(txtPorta.Text, "ClearDigits...")

        'Determina os digitos de confirmacao e os decodificadores de acao

        nret = vlib.PromptSettings(txtPorta.Text, Trim(txtVerificacao.Text), Trim(txtConfirmacao.Text), Trim(txtTentar.Text), Trim(txtAceitar.Text), Trim(txtDescartar.Text))

        ' A PromptSettings failure is only logged; PromptStart still runs with whatever settings
        ' the library already holds.
        If (nret <> 0) Then
            MostraStatus(txtPorta.Text, "Erro no Prompt Settings")
        Else
            MostraStatus(txtPorta.Text, "PromptSettings configurado com sucesso")
        End If

        ' Ajusta o tipo de deteccao de dígitos para DTMF
        vlib.SetDetectionType(txtPorta.Text, 1, 1)

        'Se a mensagem eh uma variavel entao vamos armazena-la na memoria
        '(necessario para a funcao vlib.PlayListAdd())

        If txtMensagemPrompt.Text = "@" Then
            ' Clearing before adding keeps the list at this single file; repeated prompts would
            ' otherwise append duplicates.
            vlib.PlayListClear(txtPorta.Text)
            vlib.PlayListAdd(txtPorta.Text, 0, AppDomain.CurrentDomain.BaseDirectory & "cpf.wav", "", 10)
        End If

        ' Liga o prompt e configura parametros
        nret = vlib.PromptStart(txtPorta.Text, Trim(txtMensagemPrompt.Text), txtMindigitos.Text, txtMaxdigitos.Text, txtTimeoutglobal.Text, txtTimeoutinterdigito.Text, Trim(txtDigitosterminadores.Text),
                                                bComConfirmacao, bComPlayBack, txtNumerodetentativas.Text, False, 0)

        If (nret = 0) Then
            MostraStatus(txtPorta.Text, "Executando Prompt")
            status_ok = True
        Else
            MostraStatus(txtPorta.Text, "Erro ao executar o Prompt")
        End If


    End Sub

    ''' <summary>
    ''' Cleanup runs only when the driver was enabled, so a failed start skips it entirely.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim nret As Integer, canal As Integer

        'Finaliza a biblioteca do centro de midia e libera a memoria

        If vlib.DriverEnabled = True Then


            ' status_ok does not record which port ran the prompt, so every port from 1 to
            ' GetPortsCount is aborted.
            If status_ok = True Then
                For canal = 1 To vlib.GetPortsCount
                    nret = vlib.PromptAbort(canal)
                    If (nret <> 0) Then
                        MostraStatus(0, "Erro ao Finalizar o Prompt")
                    End If
                Next
            End If


            ' Each port is hung up before its CallProgress is destroyed, and ShutdownVoicerLib
            ' runs only after all ports are done.
            For canal = 1 To vlib.GetPortsCount

                vlib.HangUp(canal)

                ' Finaliza o CallProgress
                nret = vlib.DestroyCallProgress(canal)
                If (nret <> 0) Then
                    MostraStatus(canal, "Erro ao destruir CallProgress")
                End If
            Next

            nret = vlib.ShutdownVoicerLib()

            If nret = 0 Then
                MostraStatus(txtPorta.Text, "Placa finalizada com sucesso")
            Else
                MostraStatus(txtPorta.Text, "Erro na finalização. Recomenda-se reiniciar o micro.")
            End If
        End If


    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Carrega a biblioteca do centro de midia e faz a configuracao

        Dim port As Short, nret As Short, sVersao As String
        Dim chVersao As String = Space(256)
        ' The same unmanaged ANSI buffer receives both version strings; it is read back after each
        ' call.
        Dim mem_ptr As IntPtr = Marshal.StringToHGlobalAnsi(chVersao)

        ' Selector 0 yields the DLL version and 1 the OCX version, as the log texts show.
        nret = vlib.GetLibVersion(mem_ptr, 0)
        sVersao = Marshal.PtrToStringAnsi(mem_ptr)

        MostraStatus(0, "Versao Lib DLL:" & sVersao)

        nret = vlib.GetLibVersion(mem_ptr, 1)
        sVersao = Marshal.PtrToStringAnsi(mem_ptr)
        MostraStatus(0, "Versao Lib OCX:" & sVersao)
        Marshal.FreeHGlobal(mem_ptr)

        'Inicializa objetos de configuracao do prompt

        txtMensagemPrompt.Text = AppDomain.CurrentDomain.BaseDirectory & "cpf.wav"
        txtVerificacao.Text = AppDomain.CurrentDomain.BaseDirectory & "vocedigitou.wav"
        txtConfirmacao.Text = AppDomain.CurrentDomain.BaseDirectory & "confirmacao.wav"

        'Desabilita campos conforme opções de prompt

        If chkConfirmacao.Checked = False Then
            bComConfirmacao = False
            txtConfirmacao.Enabled = False
        Else
            bComConfirmacao = True
            txtConfirmacao.Enabled = True
            txtVerificacao.Enabled = True
        End If
        ' This must stay after the confirmation block; reordering them would change the final
        ' enabled state of txtVerificacao.
        If chkReproducao.Checked = False Then
            bComPlayBack = False
            txtVerificacao.Enabled = False
        Else
            bComPlayBack = True
            txtVerificacao.Enabled = True
        End If

        'Ajusta diretório de configuracao da biblioteca

        vlib.ConfigPath = "C:\\Arquivos de programas\\VoicerLib4"
        ' ConfigPath is assigned before StartVoicerLib so the library starts with that directory.
        MostraStatus(0, "Iniciando Placa...")

        'inicializa placa lógica de telefonia

        nret = vlib.StartVoicerLib()

        MostraRetorno(0, nret, "Inicializacao da Voicerlib")


        If (nret = 0) Then

            ' The port count is shown and per-port setup runs only when the library started with
            ' 0.
            lblNumPortas.Text = vlib.GetPortsCount()

            ' Define o formato para tocar mensagens como A LEI (setando para 0)
            vlib.SetPlayFormat(txtPorta.Text, 0)

            'Cria itens de supervisão de linha telefônica

            For port = 1 To vlib.GetPortsCount()
                ' Inicia task de CallProgress que fica verificando se a linha está desconectada
                nret = vlib.CreateCallProgress(port, "cp_default.cfg")
                ' A failure on one port is logged and the loop goes on to the remaining ports.
                If (nret <> 0) Then
                    MostraStatus(port, "Erro ao criar supervisão de linha. nRet: " & nret)
                End If
            Next
        Else
            MostraStatus(0, "Erro ao inicializar a VoicerLib.Ret.:" & nret)
        End If
    End Sub

    Private Sub chkReproducao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReproducao.Click
        'Habilita ou não [Reprodução do que foi digitado]
        bComPlayBack = False
        txtVerificacao.Enabled = False
        If chkReproducao.Checked = True Then

            bComPlayBack = True
            txtVerificacao.Enabled = True
        End If
    End Sub

    Private Sub chkConfirmacao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConfirmacao.Click
        'Habilita ou não [Com Confirmação de Prompt]
        bComConfirmacao = False
        txtConfirmacao.Enabled = False
        If chkConfirmacao.Checked = True Then
            bComConfirmacao = True
            txtConfirmacao.Enabled = True
            txtVerificacao.Enabled = True
        End If
    End Sub

    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        'Atende telefone

        Dim nret As Integer
        nret = vlib.PickUp(txtPorta.Text, 100)
        ' The buttons change only on success, so a failed pick-up leaves Atender usable for
        ' another try.
        If (nret = 0) Then
            btnAtender.Enabled = False
            btnDesligar.Enabled = True
            MostraStatus(txtPorta.Text, "Atendeu com sucesso")
        Else
            MostraStatus(txtPorta.Text, "Erro ao Atender")
        End If
    End Sub

    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        'Desliga o telefone       
        Dim nret As Integer
        ' PromptAbort below runs whether or not HangUp succeeds.
        nret = vlib.HangUp(txtPorta.Text)
        If (nret = 0) Then
            MostraStatus(txtPorta.Text, "Desligou com sucesso!")
            btnAtender.Enabled = True
        Else
            MostraStatus(txtPorta.Text, "Erro ao Desligar. Código: " & nret)
        End If
        vlib.PromptAbort(txtPorta.Text)
    End Sub

    Private Sub btnPrompt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrompt.Click
        Prompt()
    End Sub

    Private Sub vlib_OnAfterPickup(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterPickupEvent) Handles vlib.OnAfterPickup
        ' Code that handles the pickup event.  This is also a good place
        ' to start the initial message playback.  To do it, just call one
        ' of the available Play*() methods, such as PlayFile().
        btnDesligar.Enabled = True
        'Habilita supervisão de linha

        Dim nret As Integer
        ' Supervision is enabled on every pick-up, manual or automatic, before the automatic
        ' prompt starts.
        nret = vlib.EnableCallProgress(e.port, 1)
        If (nret <> 0) Then
            MostraStatus(e.port, "Erro ao habilitar a supervisão de linha")
        End If

        If chkAuto.Checked = True Then
            Prompt()
        End If
    End Sub

    Private Sub vlib_OnBusyDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) Handles vlib.OnBusyDetected
        ' Causado por VoicerLib - Pelo CallProgressTask
        ' Trata o ocupado. É uma boa idéia desabilitar a supervisão de linha.

        Dim nret As Integer


        MostraStatus(e.port, "Ocupado...")
        nret = vlib.DisableCallProgress(e.port)
        If (nret <> 0) Then
            MostraStatus(e.port, "Erro ao desabilitar supervisão de linha")
        End If

        ' Desliga o telefone
        vlib.HangUp(e.port)
    End Sub

    Private Sub vlib_OnPlayStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        ' Retorna o motivo/status da parada do play
        Select Case e.stopStatus

            ' Any stopStatus not listed here falls through with nothing logged.
            Case 0 'Mensagem foi falada completamente
                MostraStatus(txtPorta.Text, "OnPlayStop - Mensagem falada por completo")

            Case 1 'Algumas teclas ou dígitos foram recebidos
                MostraStatus(txtPorta.Text, "OnPlayStop - Recebeu Digito")

            Case 3 'A mensagem foi interrompida pela função StopPlayFile
                MostraStatus(txtPorta.Text, "OnPlayStop - Mensagem foi interrompida pela chamada do método StopPlayFile")

            Case 2 'Alguma mensagem ou aviso
                MostraStatus(txtPorta.Text, "OnPlayStop - Mensagem foi interrompida por causa de algum erro indeterminado")
        End Select
    End Sub

    Private Sub vlib_OnPrompt(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPromptEvent) Handles vlib.OnPrompt
        ' Causado por VoicerLib - Pelo método PromptStart()
        ' Indica o "reason" ou motivo do desligamento.

        Dim nret As Integer

        ' Any status not listed here is ignored without a log entry.
        Select Case e.status

            Case 0 'Cancelada por chamada da função PromptAbort
                MostraStatus(e.port, "Cancelado por Comando PromptAbort")

            Case 1 'Excedeu número de tentativas
                MostraStatus(e.port, "Excedeu número de tentativas")
                ' Obs. Ao excederse o número de tentativas, todos os
                ' processos ativos de detecção de dígitos são eliminados.                
                nret = vlib.PlayFile(e.port, AppDomain.CurrentDomain.BaseDirectory & "ATE_LOGO.wav", "", 0)
                If (nret <> 0) Then
                    MostraStatus(e.port, "Erro ao executar frase")
                End If


            Case 2 'Dígitos recebidos

                MostraStatus(e.port, "Recebido dígitos " & e.value)

                ' The literal has 11 digits, the same as the default minimum and maximum digit
                ' fields; changing those fields without this value leaves no entry able to match.
                If e.value = 12345678901 Then

                    MostraStatus(e.port, "CPF correto!!!!")
                    nret = vlib.PlayFile(e.port, AppDomain.CurrentDomain.BaseDirectory & "OBRIGADA.wav", "", 0)
                    If (nret <> 0) Then
                        MostraStatus(e.port, "Erro ao executar frase")
                    End If


                Else

                    MostraStatus(e.port, "CPF incorreto!!!!")
                    nret = vlib.PlayFile(e.port, AppDomain.CurrentDomain.BaseDirectory & "NUM_INCORRETO.wav", "", 0)
                    If (nret <> 0) Then
                        MostraStatus(e.port, "Erro ao executar frase")
                    End If

                End If

            Case 3 'Obs:. Subsequentes CPs (call progress) dão HANG UP pelo cliente
                MostraStatus(e.port, "Cancelado pelo Telefone")
                nret = vlib.PlayFile(e.port, AppDomain.CurrentDomain.BaseDirectory & "ATE_LOGO.wav", "", 0)
                If (nret <> 0) Then
                    MostraStatus(e.port, "Erro ao executar frase")
                End If

                ' Supervision is enabled again after the caller cancels, so later line events on
                ' this port are still reported.
                nret = vlib.EnableCallProgress(e.port, 1)
                If (nret <> 0) Then
                    MostraStatus(e.port, "Erro ao habilitar a supervisão de linha")
                Else
                    MostraStatus(e.port, "Supervisão de linha habilitada com sucesso")
                End If
        End Select
    End Sub

    Private Sub vlib_OnRingDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected

        ' Called by VoicerLib - by the CallProgress Task
        ' Use your phone line detection logic to decide when discriminate from
        ' a FLASH to an actual RING. This is necessary in both analog and Integra phone lines. 


        MostraStatus(e.port, "Ring...")
        'Se estiver configurado operação "Auto", atende automáticamente
        If chkAuto.Checked = True Then
            ' The return value is not checked; a failed automatic pick-up leaves only the Ring
            ' entry in the log.
            vlib.PickUp(e.port, 100)
        End If
    End Sub

    Private Sub btnLimparLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimparLog.Click
        memStatus.Clear()
    End Sub

    Private Sub btnLeiaMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeiaMe.Click
        Process.Start(AppDomain.CurrentDomain.BaseDirectory & "LeiaMe.txt")
    End Sub

End Class
