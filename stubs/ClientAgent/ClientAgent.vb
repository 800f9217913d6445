' Stand-in for the client agent that ServerX commands (the real one runs on the client machine
' and shuts it down, reboots it or logs the user off). This one performs none of them: it listens
' on 127.0.0.1 port 63000, prints each command it is asked for and answers ###OK###; on any other
' line it closes the connection without a reply.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module ClientAgent

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 63000)
        listener.Start()
        Console.WriteLine("Client agent stand-in listening on 127.0.0.1:63000")
        Do
            Using tc As TcpClient = listener.AcceptTcpClient()
                Dim ns As NetworkStream = tc.GetStream()
                Dim line As String = New StreamReader(ns).ReadLine()
                Select Case line
                    Case "###SHUTDOWN###", "###REBOOT###", "###LOGOFF###"
                        Console.WriteLine("Asked for " & line & " (not performed)")
                        Dim outstream As New StreamWriter(ns)
                        outstream.WriteLine("###OK###")
                        outstream.Flush()
                    Case Else
                        Console.WriteLine("Unknown line, no reply: " & line)
                End Select
            End Using
        Loop
    End Sub

End Module
