' Stand-in for the USB protection key, a device that can't be had here. It reads seven-character
' frames from standard input, the pseudo-terminal that key-standin.sh links at the port's path,
' answers each with one line on standard output and logs both on standard error.
Module KeyStandIn
    Private Const PasswordIniziale As String = "B631D5"
    Private Const SeiEsadecimali As String = "[0-9A-Fa-f][0-9A-Fa-f][0-9A-Fa-f][0-9A-Fa-f][0-9A-Fa-f][0-9A-Fa-f]"

    Sub Main(ByVal args() As String)
        Dim riavvii As Integer = CInt(args(0))
        Dim password As String = PasswordIniziale
        Dim autenticato As Boolean = False
        Dim frame As String = ""
        Dim carattere As Integer = Console.In.Read()
        Do While carattere >= 0
            frame &= ChrW(carattere)
            If frame.Length = 7 Then
                Dim argomento As String = frame.Substring(1)
                Dim risposta As String = "ERR"
                Select Case frame.Substring(0, 1)
                    Case "?"
                        If argomento Like "######" Then risposta = CStr((CLng(argomento) Xor Convert.ToInt64(password, 16)) Mod 1000000)
                    Case "P"
                        autenticato = argomento.ToUpper() = password
                        If autenticato Then risposta = "OK"
                    Case "N"
                        risposta = CStr(riavvii)
                    Case "L"
                        If autenticato Then riavvii = 0 : risposta = "OK"
                    Case "h"
                        If autenticato AndAlso argomento Like SeiEsadecimali Then password = argomento.ToUpper() : risposta = "OK"
                    Case "Z"
                        password = PasswordIniziale : risposta = "OK"
                End Select
                Console.Error.WriteLine("ricevuto " & frame & ", risposta " & risposta)
                Console.Out.Write(risposta & vbCrLf)
                frame = ""
            End If
            carattere = Console.In.Read()
        Loop
    End Sub
End Module
