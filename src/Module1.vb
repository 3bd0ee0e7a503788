''' <summary>
''' Appends timestamped lines to Form1's memStatus text box, tagged with the port number only when
''' it is positive, and moves the caret to the end after each append. MostraRetorno first turns a
''' numeric return code into text through Form1.vlib.ReturnCodeToString.
''' </summary>
Module Module1

    Public Sub MostraStatus(ByRef nPorta As Short, ByVal sMess As String)
        Dim sLinha As String
        If nPorta > 0 Then
            sLinha = "<" & TimeOfDay & "> - (Porta " & nPorta & ") - " & sMess
        Else
            sLinha = "<" & TimeOfDay & "> - " & sMess
        End If
        With Form1.memStatus
            .Text = .Text & sLinha & vbCrLf
            .SelectionStart = Len(.Text)
        End With
    End Sub
    Public Sub MostraRetorno(ByRef nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim sLinha As String
        Dim sErro As String = Space(256)
        ' Copies the 256 spaces into unmanaged ANSI memory as the buffer that ReturnCodeToString
        ' writes into. It is read back, then freed.
        Dim AddrErro As IntPtr = Runtime.InteropServices.Marshal.StringToHGlobalAnsi(sErro)
        Call Form1.vlib.ReturnCodeToString(nRet, AddrErro)
        ' The leading space separates the title from the error text.
        sErro = " " & Runtime.InteropServices.Marshal.PtrToStringAnsi(AddrErro)
        Runtime.InteropServices.Marshal.FreeHGlobal(AddrErro)
        If nPorta > 0 Then
            sLinha = "<" & TimeOfDay & "> - (Porta " & nPorta & ") - " & sTitulo & sErro
        Else
            sLinha = "<" & TimeOfDay & "> - " & sTitulo & sErro
        End If
        With Form1.memStatus
            .Text = .Text & sLinha & vbCrLf
            .SelectionStart = Len(.Text)
        End With
    End Sub
End Module
