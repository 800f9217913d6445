' Sends one text command, chosen by radio buttons, to a listener at the typed IP address on TCP
' port 63000, and shows a message if the reply line is "###OK###". The OK button checks the input
' and runs the send on a separate thread. The load handler shows the local address.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim trSendMessage As Thread
    ''' <summary>
    ''' Resolved once per form instance; only the first address is kept.
    ''' </summary>
    Dim ipAddress As IPAddress = Dns.Resolve(Dns.GetHostName()).AddressList(0)

    Public Sub SendMessage()
        Dim clientIPAddress As String = txtClientIP.Text
        Dim portno As Integer = 63000

        Dim tc As TcpClient = Nothing
        Try
            tc = New TcpClient(clientIPAddress, portno) 'Connect Client
            Dim ns As NetworkStream = tc.GetStream() 'Get Data stream

            Dim outstream As New StreamWriter(ns) 'Write data

            If rbShutdown.Checked = True Then
                outstream.WriteLine("###SHUTDOWN###")
            End If

            If rbReboot.Checked = True Then
                outstream.WriteLine("###REBOOT###")
            End If

            If rbLogOff.Checked = True Then
                outstream.WriteLine("###LOGOFF###")
            End If

            If rbNothing.Checked = True Then
                outstream.WriteLine("to")
            End If
            ' Without the flush, the command could stay buffered while ReadLine waits for a reply,
            ' and both sides would block.
            outstream.Flush()

            Dim instream As New StreamReader(ns)
            ' Blocks until a line arrives; if the listener closes first, ReadLine returns Nothing
            ' and no message is shown.
            Dim strReturn As String = instream.ReadLine()

            If strReturn = "###OK###" Then
                MsgBox("Operation Performed!!!", MsgBoxStyle.Information, "Accepted by client")
            End If

            instream.Close()
            outstream.Close()
            ns.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If tc IsNot Nothing Then tc.Close()
        End Try

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Input made only of spaces counts as empty.
        If Trim(txtClientIP.Text) = "" Then
            MsgBox("Please enter Client IP Address!!!", MsgBoxStyle.Information, "IP Address???")
            txtClientIP.Focus()
            Exit Sub
        End If

        If rbNothing.Checked = True Then
            Exit Sub
        End If

        ' Each click starts a new thread and does not wait for earlier sends.
        trSendMessage = New Thread(AddressOf SendMessage)
        trSendMessage.Start()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMYIP.Text = ipAddress.ToString() 'Display my IP Address
    End Sub
End Class
