Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The folder that holds the tests' copies of the sample log.
''' </summary>
Public Class LogFolder
    Implements IDisposable

    ''' <summary>
    ''' Each test's CopySample makes its own subfolder inside this random temporary folder. The
    ''' fixture is shared by all tests of the class, so the folder lives until the last test has
    ''' run.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The delete is recursive, so every test's copy of the log and its recordings is removed
        ' with it.
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' Each test loads its own Form1 against its own server stand-in: the IPS threads of earlier forms
''' run until the process ends, and their messages would reach its session.
''' </summary>
Public Class FritzFonCtlTests
    Implements IClassFixture(Of LogFolder)

    ''' <summary>
    ''' The opening of the HTML call list that id_list must begin with, compared character for
    ''' character, as is each Row.
    ''' </summary>
    Private Const Header As String = "<table width='95%' align='center'><tr><td></td><td><b>Datum</b></td><td><b>Rufnummer</b></td><td><b>Kontakt</b></td><td><b>Nebenstelle</b></td><td><b>Nachricht</b></td></tr>"

    Private ReadOnly logs As LogFolder
    ''' <summary>
    ''' Set by LoadForm, or by a test that starts its own server. Tests read the published variables
    ''' back through Value.
    ''' </summary>
    Private server As IPSServer
    ''' <summary>
    ''' Set by CopySample, so a test can find its own log and recordings after loading the form.
    ''' </summary>
    Private folder As String

    Public Sub New(ByVal logs As LogFolder)
        Me.logs = logs
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system pick an unused loopback port. The port is read and the
    ''' listener stopped, so that an IPSServer can take it next.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' Assigning to the function name sets the result, and Stop still runs after it.
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Private Function CopySample() As String
        ' A fresh random subfolder on each call, so no two tests edit the same log.
        folder = Path.Combine(logs.Folder, Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' Copies every file from the "sample" folder next to the test assembly, the log together
        ' with its recordings.
        For Each sample As String In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(GetType(FritzFonCtlTests).Assembly.Location), "sample"))
            File.Copy(sample, Path.Combine(folder, Path.GetFileName(sample)))
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Shows Form1 as My.Application shows its main form, with its log in logFolder and its server
    ''' on port.
    ''' </summary>
    Private Shared Function ShowForm(ByVal logFolder As String, ByVal port As Integer) As Form1
        ' The shared default settings are changed after the form is made but before it is shown.
        ' Each call overwrites the values of the last.
        Dim settings As Global.FritzFonCtl.My.MySettings = Global.FritzFonCtl.My.MySettings.Default
        Dim form As New Form1()
        settings.vb_path = logFolder
        ' Both URLs lie under the /soap/ prefix that IPSServer listens on for that port.
        settings.FritzFonCtl_IIPSVariableManagerservice_IIPSVariableManagerservice = "http://localhost:" & port & "/soap/IIPSVariableManager"
        settings.FritzFonCtl_IIPSSOAPServerservice_IIPSSOAPServerservice = "http://localhost:" & port & "/soap/IIPSSOAPServer"
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Shows Form1 against a server stand-in, and waits until its IPS thread has a session with
    ''' nothing queued: a message then reaches it alone.
    ''' </summary>
    Private Function LoadForm(ByVal logFolder As String) As Form1
        ' A new port per test, so each form reaches only the server made for it.
        Dim port As Integer = FreePort()
        Dim form As Form1
        server = New IPSServer(port)
        server.Start()
        form = ShowForm(logFolder, port)
        ' The form's own loading writes are queued in its session. Queued reaching 0 means its
        ' GetSessionMessages polls have taken them, so later messages come only from the test.
        WaitFor(Function() server.SessionCount = 1 AndAlso server.Queued = 0)
        Return form
    End Function

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' Polls every 50 ms for up to 20 seconds. The final Assert checks the condition once more
        ' and fails the test if it still does not hold.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition() AndAlso DateTime.Now < deadline
            Thread.Sleep(50)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>
    ''' The icon is the name of a png under /user/fritz/. The cells are concatenated exactly as the
    ''' form is expected to write them.
    ''' </summary>
    Private Shared Function Row(ByVal icon As String, ByVal time As String, ByVal number As String, ByVal name As String, ByVal extension As String, ByVal duration As String) As String
        Return "<tr><td><img src=/user/fritz/" + icon + ".png></td><td>" + time + "</td><td>" + number + "</td><td>" + name + "<td>" + extension + "</td><td>" + duration + "</td></tr>"
    End Function

    ''' <summary>
    ''' The call list holds the nine newest of twelve rows with the icon of each call type,
    ''' "Unbekannt" for a blank name, the three duration forms and HTML-encoded cells.
    ''' </summary>
    <Fact>
    Public Sub LoadPublishesTheVoiceboxAndTheNineNewestCalls()
        ' The sample log holds three recordings, newest first. The voicebox variables, joined with
        ' "|", list them in that order, and id_count matches their number.
        Dim form As Form1 = LoadForm(CopySample())
        Assert.Equal(1, server.Value(form.id_count_new))
        Assert.Equal(1, server.Value(form.id_index))
        Assert.Equal("1/3", server.Value(form.id_ab_msg))
        Assert.Equal("10.12.2026 19:30:00", server.Value(form.id_ab_date))
        Assert.Equal("0761234567", server.Value(form.id_ab_number))
        Assert.Equal("10.12.2026 19:30:00|07.12.2026 18:00:00|02.12.2026 09:30:00", server.Value(form.id_date))
        Assert.Equal("0761234567|0351234567|0891234567", server.Value(form.id_number))
        Assert.Equal("20261210_193000.wav|20261207_180000.wav|20261202_093000.wav", server.Value(form.id_path))
        Assert.Equal(3, server.Value(form.id_count))
        Assert.Equal(Header +
                     Row("Callout", "11.12.2026 07:50:00", "0201234567", "Fischer", "21", "<b>01:15</b>") +
                     Row("Callinfailed", "10.12.2026 19:30:00", "0761234567", "Becker", "21", "<b>00:25</b>") +
                     Row("Callin", "09.12.2026 12:45:00", "0421234567", "Unbekannt", "22", "<b>00:30</b>") +
                     Row("Callinfailed", "08.12.2026 09:00:00", "0511234567", "Wagner", "21", "00:00") +
                     Row("Callinfailed", "07.12.2026 18:00:00", "0351234567", "Unbekannt", "21", "<b>00:20</b>") +
                     Row("Callinfailed", "06.12.2026 16:05:00", "0611234567", "Schulz", "21", "<b>00:10</b>") +
                     Row("Callout", "05.12.2026 14:00:00", "0301234567", "Meier", "21", "<b>02:30</b>") +
                     Row("Callin", "04.12.2026 11:11:11", "0711234567", "Schmidt &amp; Co", "22", "<b>00:45</b>") +
                     Row("Callinfailed", "03.12.2026 10:15:00", "0221234567", "Unbekannt", "21", "00:00") +
                     "</table>", server.Value(form.id_list))
    End Sub

    <Fact>
    Public Sub LogWithoutRecordingsPublishesNoMessages()
        Dim log As String = Path.Combine(CopySample(), "FritzFon.dbf")
        ' Latin-1 maps each byte to one character and back. Replacing a name with as many spaces
        ' therefore keeps the file's length and every field offset.
        Dim latin1 As Encoding = Encoding.GetEncoding(28591)
        Dim text As String = latin1.GetString(File.ReadAllBytes(log))
        Dim form As Form1
        ' Blanks each recording's file name wherever it appears in the log, so no row refers to a
        ' recording any more.
        For Each recording As String In Directory.GetFiles(folder, "*.wav")
            text = text.Replace(Path.GetFileName(recording), New String(" "c, Path.GetFileName(recording).Length))
        Next
        File.WriteAllBytes(log, latin1.GetBytes(text))
        form = LoadForm(folder)
        Assert.Equal(0, server.Value(form.id_count_new))
        Assert.Equal("0/0", server.Value(form.id_ab_msg))
        Assert.Equal("-", server.Value(form.id_ab_date))
        Assert.Equal("-", server.Value(form.id_ab_number))
        Assert.Equal("", server.Value(form.id_date))
        Assert.Equal(0, server.Value(form.id_count))
    End Sub

    ''' <summary>
    ''' A read that fails publishes the rows read before it, and the next change of the log is read
    ''' anew: here an empty log, then a blank number in the oldest recording's row.
    ''' </summary>
    <Fact>
    Public Sub AReadErrorPublishesTheRowsBeforeItAndTheNextChangeIsReadAgain()
        Dim log As String = Path.Combine(CopySample(), "FritzFon.dbf")
        Dim latin1 As Encoding = Encoding.GetEncoding(28591)
        ' Blanks the number in the oldest recording's row. The bytes are kept aside while the log
        ' itself is first emptied.
        Dim bytes As Byte() = latin1.GetBytes(latin1.GetString(File.ReadAllBytes(log)).Replace("0891234567", New String(" "c, 10)))
        Dim form As Form1
        ' An empty file makes the form's first read fail, which it answers with no messages
        ' ("0/0").
        File.WriteAllBytes(log, {})
        form = LoadForm(folder)
        Assert.Equal("0/0", server.Value(form.id_ab_msg))
        ' Writing over the existing empty file is a change of the log that the form's watcher
        ' picks up.
        Using stream As New FileStream(log, FileMode.Open)
            stream.Write(bytes, 0, bytes.Length)
        End Using
        ' Equals on two Objects compares the boxed integers by value. Nothing, for a variable not
        ' yet written, gives False.
        WaitFor(Function() Equals(server.Value(form.id_count), 2))
        Assert.Equal("1/2", server.Value(form.id_ab_msg))
        Assert.Equal("0761234567|0351234567", server.Value(form.id_number))
    End Sub

    ''' <summary>
    ''' The watcher republishes the changed log.
    ''' </summary>
    <Fact>
    Public Sub ReadIndexMarksTheMessageRead()
        Dim form As Form1 = LoadForm(CopySample())
        ' The write is queued as a variable-changed message in the form's session, the only
        ' message there since LoadForm waited for the queue to empty.
        server.Write(form.id_idx_read, 0)
        WaitFor(Function() Equals(server.Value(form.id_count_new), 0))
        ' The form's own table, refilled from the changed log, shows the row's new CALLMODE.
        Assert.Equal("5", form.vb_dt.Rows(10)("CALLMODE"))
        Assert.Equal(3, server.Value(form.id_count))
    End Sub

    <Fact>
    Public Sub DeleteIndexDeletesTheMessageAndItsRecording()
        Dim form As Form1 = LoadForm(CopySample())
        ' Index 1 picks the second entry of the voicebox list. Its recording is deleted while the
        ' third one stays, and the remaining numbers are the first and the third.
        server.Write(form.id_idx_del, 1)
        WaitFor(Function() Equals(server.Value(form.id_count), 2))
        Assert.Equal(DBNull.Value, form.vb_dt.Rows(7)("DATEI"))
        Assert.False(File.Exists(Path.Combine(folder, "20261207_180000.wav")))
        Assert.True(File.Exists(Path.Combine(folder, "20261202_093000.wav")))
        Assert.Equal("0761234567|0891234567", server.Value(form.id_number))
    End Sub

    <Fact>
    Public Sub RightClickOnTheTrayIconShowsTheMenu()
        Dim form As Form1 = LoadForm(CopySample())
        ' OnMouseClick is not public, so it is called through reflection to raise the tray icon's
        ' MouseClick without a real click.
        Dim onMouseClick As MethodInfo = GetType(NotifyIcon).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A left click must leave the menu hidden.
        onMouseClick.Invoke(form.tray, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.False(form.traymenu.Visible)
        onMouseClick.Invoke(form.tray, {New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
        Assert.True(form.traymenu.Visible)
    End Sub

    ''' <summary>
    ''' The IPS thread's error box, once it shows.
    ''' </summary>
    Private Shared Function ErrorBox() As Form
        Dim box As Form = Nothing
        ' The lambda assigns the captured box on each poll, so the form found last is the one
        ' returned.
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Fehler")
                    Return box IsNot Nothing
                End Function)
        Return box
    End Function

    Private Shared Sub CloseBox(ByVal box As Form)
        ' The box runs on the IPS thread, so the change is made there through Invoke. Setting
        ' DialogResult closes a modal dialog.
        box.Invoke(New MethodInvoker(Sub() box.DialogResult = DialogResult.OK))
        ' Waiting until the box has left OpenForms keeps it from being found again by the next
        ' ErrorBox.
        WaitFor(Function() Not Application.OpenForms.Cast(Of Form)().Contains(box))
    End Sub

    ''' <summary>
    ''' Without a server the IPS thread shows its error box at each pass and goes on; once the
    ''' server is back, closing the box starts a session.
    ''' </summary>
    <Fact>
    Public Sub AServerThatIsBackGetsASession()
        Dim port As Integer = FreePort()
        Dim box As Form
        ' Nothing listens on this port yet, so the form's first SOAP call fails.
        ShowForm(CopySample(), port)
        ' Closing the first box lets the thread make another pass, which fails again and shows a
        ' second box.
        CloseBox(ErrorBox())
        box = ErrorBox()
        ' The server is started while the second box is still open. Closing that box then lets the
        ' next pass reach it.
        server = New IPSServer(port)
        server.Start()
        CloseBox(box)
        WaitFor(Function() server.SessionCount = 1)
    End Sub

    <Fact>
    Public Sub SetValueWritesByRunTimeType()
        Dim form As Form1 = LoadForm(CopySample())
        ' SetValue chooses the write operation by runtime type, and the server stores a Double and
        ' a Boolean as such. A Long comes back True, yet nothing is stored for 9003.
        Assert.True(form.ips_I_soap.SetValue(9001, 2.5))
        Assert.True(form.ips_I_soap.SetValue(9002, True))
        Assert.True(form.ips_I_soap.SetValue(9003, 5L))
        Assert.Equal(2.5, server.Value(9001))
        Assert.Equal(True, server.Value(9002))
        Assert.Null(server.Value(9003))
        ' Points the shared settings at a port where nothing listens. An IIPSsoap made after this
        ' change reports the failed write as False instead of throwing.
        Global.FritzFonCtl.My.MySettings.Default.FritzFonCtl_IIPSVariableManagerservice_IIPSVariableManagerservice = "http://localhost:" & FreePort() & "/soap/IIPSVariableManager"
        Assert.False(New IPS.IIPSsoap(form).SetValue(9004, 1))
    End Sub
End Class
