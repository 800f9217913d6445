Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

' Drives Form1 as a user would, on its own UI thread, with the client agent played by a listener
' on 127.0.0.1:63000; message boxes are found by their title and closed with their OK button.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Assigned on the UI thread and set before Shown can fire, so it is already filled in once the
    ''' constructor's wait returns.
    ''' </summary>
    Private form As Form1
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts and stops its own listener on
    ''' the port the form connects to.
    ''' </summary>
    Private ReadOnly agent As New TcpListener(IPAddress.Loopback, 63000)

    ''' <summary>
    ''' The listener starts before the form opens, so a connection made during the test is queued
    ''' rather than refused.
    ''' </summary>
    Public Sub New()
        agent.Start()
        Dim shown As New ManualResetEvent(False)
        ' WinForms needs an STA thread, and Application.Run blocks this thread until the form
        ' closes.
        Dim ui As New Thread(Sub()
                                 form = New Form1()
                                 ' The handler is attached before Application.Run, so the Shown
                                 ' event cannot be missed.
                                 AddHandler form.Shown, Sub() shown.Set()
                                 Application.Run(form)
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Assert.True(shown.WaitOne(30000), "Form1 did not open")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        agent.Stop()
        ' Invoke runs Close on the UI thread, which ends Application.Run and lets that thread
        ' finish.
        form.Invoke(Sub() form.Close())
    End Sub

    ' Types the client IP, selects the option and clicks OK.
    Private Sub ClickOK(clientIP As String, radioButton As String)
        form.Invoke(Sub()
                        form.Controls("txtClientIP").Text = clientIP
                        CType(form.Controls(radioButton), RadioButton).Checked = True
                    End Sub)
        ' BeginInvoke, not Invoke: the click may open a modal box or wait on the network, and a
        ' synchronous call would block the test thread that must close the box or answer.
        form.BeginInvoke(Sub() CType(form.Controls("btnOK"), Button).PerformClick())
    End Sub

    ' Clicks OK on the message box with this title; False when none opens within waitMs.
    Private Function CloseBox(title As String, Optional waitMs As Integer = 10000) As Boolean
        ' Scans every 100 ms until the deadline, so the default 10000 ms gives about 100 scans.
        Dim stopAt As DateTime = DateTime.Now.AddMilliseconds(waitMs)
        Do While DateTime.Now < stopAt
            Try
                For Each box As Form In Application.OpenForms
                    If box.Text = title Then
                        ' The click is marshalled to the box's own thread.
                        box.Invoke(Sub() box.AcceptButton.PerformClick())
                        Return True
                    End If
                Next
            Catch ex As InvalidOperationException ' the list changed while read
            End Try
            Thread.Sleep(100)
        Loop
        Return False
    End Function

    ' Accepts one connection, returns the line that arrives and answers reply (Nothing: closes without one).
    Private Function Answer(reply As String) As String
        ' AcceptTcpClient has no timeout, so an async accept with Wait caps the wait at 10 s.
        Dim accepting As Tasks.Task(Of TcpClient) = agent.AcceptTcpClientAsync()
        Assert.True(accepting.Wait(10000), "no connection reached the agent")
        Using tc As TcpClient = accepting.Result
            Dim ns As NetworkStream = tc.GetStream()
            ' A client that connects but sends nothing fails the test after 10 s instead of
            ' hanging it.
            ns.ReadTimeout = 10000
            Dim line As String = New StreamReader(ns).ReadLine()
            If reply IsNot Nothing Then
                Dim outstream As New StreamWriter(ns)
                outstream.WriteLine(reply)
                outstream.Flush()
            End If
            Return line
        End Using
    End Function

    <Fact>
    Public Sub OpensWithThisMachinesAddress()
        Dim expected As String = Dns.Resolve(Dns.GetHostName()).AddressList(0).ToString()
        Assert.Equal(expected, form.Controls("lblMYIP").Text)
    End Sub

    <Fact>
    Public Sub BlankClientIPAsksForItAndConnectsNowhere()
        ClickOK("   ", "rbShutdown")
        Assert.True(CloseBox("IP Address???"))
        ' Pending is True only while a connection waits to be accepted.
        Assert.False(agent.Pending())
    End Sub

    <Fact>
    Public Sub NothingSelectedConnectsNowhere()
        ClickOK("127.0.0.1", "rbNothing")
        ' Nothing signals that no connection is coming, so a fixed pause gives the form time to
        ' make one.
        Thread.Sleep(1500)
        Assert.False(agent.Pending())
    End Sub

    <Theory>
    <InlineData("rbShutdown", "###SHUTDOWN###")>
    <InlineData("rbReboot", "###REBOOT###")>
    <InlineData("rbLogOff", "###LOGOFF###")>
    Public Sub SendsTheCommandAndConfirmsOK(radioButton As String, command As String)
        ClickOK("127.0.0.1", radioButton)
        Assert.Equal(command, Answer("###OK###"))
        Assert.True(CloseBox("Accepted by client"))
    End Sub

    <Theory>
    <InlineData("###FAILED###")>
    <InlineData(Nothing)>
    Public Sub NoConfirmationWithoutOK(reply As String)
        ClickOK("127.0.0.1", "rbReboot")
        Answer(reply)
        ' A short wait, because here the box is expected not to appear.
        Assert.False(CloseBox("Accepted by client", 2000))
    End Sub

    <Fact>
    Public Sub NoAgentShowsTheConnectionError()
        ' With nothing listening, the form's connection is refused.
        agent.Stop()
        ClickOK("127.0.0.1", "rbLogOff")
        Assert.True(CloseBox("ServerX"))
    End Sub

End Class
