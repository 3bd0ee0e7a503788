Module Module1

    ''' <summary>
    ''' Each call appends one line, starting with the time of day in angle brackets.
    ''' </summary>
    Public Sub MostraStatus(ByRef nPorta As Short, ByVal sMess As String)
        Dim sTeste As String
        ' A port number of zero or below leaves the port tag out of the line.
        If nPorta > 0 Then
            sTeste = "<" & TimeOfDay & "> - (Porta " & nPorta & ") - " & sMess
        Else
            sTeste = "<" & TimeOfDay & "> - " & sMess
        End If
        With Form1.memStatus
            .Text = .Text & sTeste & vbCrLf
            ' The caret is put after the newly appended line.
            .SelectionStart = Len(.Text)
        End With
    End Sub
    Public Sub MostraRetorno(ByRef nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim sTeste As String
        Dim sErro As String = Space(256)
        Dim AddrSrv As IntPtr = Runtime.InteropServices.Marshal.StringToHGlobalAnsi(sErro)
        Call Form1.vlib.ReturnCodeToString(nRet, AddrSrv)
        sErro = " " & Runtime.InteropServices.Marshal.PtrToStringAnsi(AddrSrv)
        Runtime.InteropServices.Marshal.FreeHGlobal(AddrSrv)
        If nPorta > 0 Then
            sTeste = "<" & TimeOfDay & "> - (Porta " & nPorta & ") - " & sTitulo & sErro
        Else
            sTeste = "<" & TimeOfDay & "> - " & sTitulo & sErro
        End If
        With Form1.memStatus
            .Text = .Text & sTeste & vbCrLf
            .SelectionStart = Len(.Text)
        End With
    End Sub
End Module
