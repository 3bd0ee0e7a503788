' Stand-in for the VoicerLib telephony board and its ActiveX control (Axvoicerlib): the board is a
' device this machine lacks. It keeps a plain model of the board's ports (line answered, call
' progress, digit buffer, play list, prompt) and raises the control's events on the caller's
' thread. Ring, Busy and PressKeys play the caller's side of the line. Timeouts, play format,
' detection type and playback are kept as given, not timed or played.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace AxvoicerlibLib

    Public Class _DvoicerlibEvents_OnRingDetectedEvent
        Public port As Short
    End Class

    Public Class _DvoicerlibEvents_OnAfterPickupEvent
        Public port As Short
    End Class

    Public Class _DvoicerlibEvents_OnBusyDetectedEvent
        Public port As Short
    End Class

    Public Class _DvoicerlibEvents_OnPlayStopEvent
        Public port As Short
        Public stopStatus As Integer
    End Class

    Public Class _DvoicerlibEvents_OnPromptEvent
        Public port As Short
        Public status As Integer
        Public value As String
    End Class

    ''' <summary>
    ''' Inherits Control, while a Windows Forms wrapper generated for an ActiveX control derives
    ''' from AxHost, which creates and hosts the COM control; no COM object is created or hosted
    ''' here.
    ''' </summary>
    Public Class Axvoicerlib
        Inherits Control
        Implements ISupportInitialize

        Private Const PORT_COUNT As Short = 4
        Private Const NOT_STARTED As Integer = 1, BAD_PORT As Integer = 2, LINE_ANSWERED As Integer = 3,
            LINE_NOT_ANSWERED As Integer = 4, NO_FILE As Integer = 5, EMPTY_PLAY_LIST As Integer = 6,
            NO_CALL_PROGRESS As Integer = 7, BAD_ARGUMENT As Integer = 8
        Private Shared ReadOnly CodeTexts As String() = {"Sucesso", "Biblioteca nao iniciada", "Porta inexistente",
            "Linha ja atendida", "Linha nao atendida", "Arquivo nao encontrado", "Lista de reproducao vazia",
            "Supervisao de linha nao criada", "Argumento invalido"}

        Private Class PortState
            Public Answered, CallProgress, Supervised As Boolean
            Public CallProgressConfig As String
            Public PlayFormat, DetectionType, DetectionMode As Integer
            Public Digits As String = ""
            Public PlayList As New List(Of String)
            Public Verification, Confirmation, RetryDigit, AcceptDigit, DiscardDigit As String
            Public Prompting, MessagePlaying, AwaitingAccept, Confirm, PlayBack As Boolean
            Public Entry, Terminators As String
            Public MinDigits, MaxDigits, GlobalTimeout, InterDigitTimeout, TriesLeft As Integer
        End Class

        Private ports(PORT_COUNT) As PortState

        Public Event OnRingDetected(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRingDetectedEvent)
        Public Event OnAfterPickup(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnAfterPickupEvent)
        Public Event OnBusyDetected(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnBusyDetectedEvent)
        Public Event OnPlayStop(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnPlayStopEvent)
        Public Event OnPrompt(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnPromptEvent)

        ''' <summary>
        ''' A plain property that nothing reads here, unlike AxHost, where OcxState holds the
        ''' persisted state loaded into the ActiveX control when it is created.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property ConfigPath As String
        Public ReadOnly Property DriverEnabled As Boolean

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, whereas AxHost uses them to put off
        ''' creating the ActiveX control until initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function StartVoicerLib() As Integer
            For port As Integer = 1 To PORT_COUNT
                ports(port) = New PortState
            Next
            _DriverEnabled = True
            Return 0
        End Function

        Public Function ShutdownVoicerLib() As Integer
            If Not DriverEnabled Then Return NOT_STARTED
            _DriverEnabled = False
            Return 0
        End Function

        Public Function GetPortsCount() As Short
            Return PORT_COUNT
        End Function

        ''' <summary>Writes the version, 0 the DLL's and 1 the OCX's, as zero-ended ANSI text.</summary>
        Public Function GetLibVersion(ByVal buffer As IntPtr, ByVal which As Integer) As Integer
            If which < 0 OrElse which > 1 Then Return BAD_ARGUMENT
            Return WriteAnsi(buffer, {"1.0 stand-in DLL", "1.0 stand-in OCX"}(which))
        End Function

        Public Function ReturnCodeToString(ByVal code As Integer, ByVal buffer As IntPtr) As Integer
            If code < 0 OrElse code >= CodeTexts.Length Then Return BAD_ARGUMENT
            Return WriteAnsi(buffer, CodeTexts(code))
        End Function

        Private Function WriteAnsi(ByVal buffer As IntPtr, ByVal text As String) As Integer
            Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(text & ChrW(0))
            Marshal.Copy(bytes, 0, buffer, bytes.Length)
            Return 0
        End Function

        ''' <summary>Returns 0 and the port's state, or the code of why the port can't be used.</summary>
        Private Function Find(ByVal port As Short, ByRef p As PortState) As Integer
            If Not DriverEnabled Then Return NOT_STARTED
            If port < 1 OrElse port > PORT_COUNT Then Return BAD_PORT
            p = ports(port)
            Return 0
        End Function

        Public Function SetPlayFormat(ByVal port As Short, ByVal format As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.PlayFormat = format
            Return nRet
        End Function

        Public Function SetDetectionType(ByVal port As Short, ByVal type As Integer, ByVal mode As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.DetectionType = type : p.DetectionMode = mode
            Return nRet
        End Function

        Public Function CreateCallProgress(ByVal port As Short, ByVal config As String) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.CallProgress = True : p.CallProgressConfig = config
            Return nRet
        End Function

        Public Function DestroyCallProgress(ByVal port As Short) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.CallProgress = False : p.Supervised = False
            Return nRet
        End Function

        Public Function EnableCallProgress(ByVal port As Short, ByVal mode As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            If Not p.CallProgress Then Return NO_CALL_PROGRESS
            p.Supervised = True
            Return 0
        End Function

        Public Function DisableCallProgress(ByVal port As Short) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.Supervised = False
            Return nRet
        End Function

        Public Function PickUp(ByVal port As Short, ByVal rings As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            If p.Answered Then Return LINE_ANSWERED
            p.Answered = True
            RaiseEvent OnAfterPickup(Me, New _DvoicerlibEvents_OnAfterPickupEvent With {.port = port})
            Return 0
        End Function

        Public Function HangUp(ByVal port As Short) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            If Not p.Answered Then Return LINE_NOT_ANSWERED
            p.Answered = False
            Return 0
        End Function

        Public Function ClearDigits(ByVal port As Short) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.Digits = ""
            Return nRet
        End Function

        Public Function PromptSettings(ByVal port As Short, ByVal verification As String, ByVal confirmation As String,
                                       ByVal retryDigit As String, ByVal acceptDigit As String, ByVal discardDigit As String) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            p.Verification = verification : p.Confirmation = confirmation
            p.RetryDigit = retryDigit : p.AcceptDigit = acceptDigit : p.DiscardDigit = discardDigit
            Return 0
        End Function

        Public Function PlayListClear(ByVal port As Short) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 Then p.PlayList.Clear()
            Return nRet
        End Function

        Public Function PlayListAdd(ByVal port As Short, ByVal kind As Integer, ByVal file As String, ByVal text As String, ByVal size As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            If Not IO.File.Exists(file) Then Return NO_FILE
            p.PlayList.Add(file)
            Return 0
        End Function

        ''' <summary>Plays the file through at once and raises OnPlayStop with stopStatus 0.</summary>
        Public Function PlayFile(ByVal port As Short, ByVal file As String, ByVal stopDigits As String, ByVal position As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            If Not IO.File.Exists(file) Then Return NO_FILE
            RaiseEvent OnPlayStop(Me, New _DvoicerlibEvents_OnPlayStopEvent With {.port = port, .stopStatus = 0})
            Return 0
        End Function

        ''' <summary>
        ''' Starts a prompt that plays the message ("@": the port's play list) until the first key and
        ''' collects the caller's entry; keys already in the digit buffer begin the entry.
        ''' </summary>
        Public Function PromptStart(ByVal port As Short, ByVal message As String, ByVal minDigits As Integer, ByVal maxDigits As Integer,
                                    ByVal globalTimeout As Integer, ByVal interDigitTimeout As Integer, ByVal terminators As String,
                                    ByVal confirm As Boolean, ByVal playBack As Boolean, ByVal tries As Integer,
                                    ByVal flag As Boolean, ByVal options As Integer) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet <> 0 Then Return nRet
            If message = "@" Then
                If p.PlayList.Count = 0 Then Return EMPTY_PLAY_LIST
            ElseIf Not IO.File.Exists(message) Then
                Return NO_FILE
            End If
            p.MinDigits = minDigits : p.MaxDigits = maxDigits : p.Terminators = terminators
            p.GlobalTimeout = globalTimeout : p.InterDigitTimeout = interDigitTimeout
            p.Confirm = confirm : p.PlayBack = playBack : p.TriesLeft = tries
            p.Prompting = True : p.MessagePlaying = True : p.AwaitingAccept = False : p.Entry = ""
            Dim typed As String = p.Digits
            p.Digits = ""
            Keyed(port, p, typed)
            Return 0
        End Function

        Public Function PromptAbort(ByVal port As Short) As Integer
            Dim p As PortState = Nothing, nRet As Integer = Find(port, p)
            If nRet = 0 AndAlso p.Prompting Then EndPrompt(port, p, 0, "")
            Return nRet
        End Function

        ''' <summary>The line rings: raised where the port's call progress was created.</summary>
        Public Sub Ring(ByVal port As Short)
            Dim p As PortState = Nothing
            If Find(port, p) = 0 AndAlso p.CallProgress Then
                RaiseEvent OnRingDetected(Me, New _DvoicerlibEvents_OnRingDetectedEvent With {.port = port})
            End If
        End Sub

        ''' <summary>The line is busy: raised where the port's call progress is enabled.</summary>
        Public Sub Busy(ByVal port As Short)
            Dim p As PortState = Nothing
            If Find(port, p) = 0 AndAlso p.Supervised Then
                RaiseEvent OnBusyDetected(Me, New _DvoicerlibEvents_OnBusyDetectedEvent With {.port = port})
            End If
        End Sub

        ''' <summary>The caller keys DTMF digits on the port.</summary>
        Public Sub PressKeys(ByVal port As Short, ByVal keys As String)
            Dim p As PortState = Nothing
            If Find(port, p) = 0 Then Keyed(port, p, keys)
        End Sub

        Private Sub Keyed(ByVal port As Short, ByVal p As PortState, ByVal keys As String)
            For Each key As String In keys
                If Not p.Prompting Then
                    p.Digits &= key
                    Continue For
                End If
                If p.MessagePlaying Then
                    p.MessagePlaying = False
                    RaiseEvent OnPlayStop(Me, New _DvoicerlibEvents_OnPlayStopEvent With {.port = port, .stopStatus = 1})
                End If
                If p.AwaitingAccept Then
                    If key = p.AcceptDigit Then
                        EndPrompt(port, p, 2, p.Entry)
                    ElseIf key = p.RetryDigit Then
                        p.AwaitingAccept = False : p.Entry = ""
                    ElseIf key = p.DiscardDigit Then
                        EndPrompt(port, p, 3, "")
                    End If
                ElseIf InStr(p.Terminators, key) > 0 Then
                    EntryEnded(port, p)
                Else
                    p.Entry &= key
                    If Len(p.Entry) >= p.MaxDigits Then EntryEnded(port, p)
                End If
            Next
        End Sub

        ''' <summary>A short entry is a failed try; a complete one ends the prompt or waits for the accept digit.</summary>
        Private Sub EntryEnded(ByVal port As Short, ByVal p As PortState)
            If Len(p.Entry) < p.MinDigits Then
                p.Entry = ""
                p.TriesLeft -= 1
                If p.TriesLeft <= 0 Then EndPrompt(port, p, 1, "")
            ElseIf p.Confirm Then
                p.AwaitingAccept = True
            Else
                EndPrompt(port, p, 2, p.Entry)
            End If
        End Sub

        Private Sub EndPrompt(ByVal port As Short, ByVal p As PortState, ByVal status As Integer, ByVal value As String)
            p.Prompting = False
            RaiseEvent OnPrompt(Me, New _DvoicerlibEvents_OnPromptEvent With {.port = port, .status = status, .value = value})
        End Sub

    End Class

End Namespace
