Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

Public Class JobsTests

    ' Starts the program as its users do, through its entry point, and waits for its window.
    Private Shared Function StartProgram(ByRef Window As frmMain) As Thread
        ' The entry point is invoked with an empty argument array, so this thread stays busy in
        ' the program's message loop until its window closes.
        Dim Program As New Thread(Sub() GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        ' Windows Forms needs a single-threaded apartment.
        Program.SetApartmentState(ApartmentState.STA)
        Program.Start()
        Dim Deadline As Date = Now.AddSeconds(30)
        Do While Now < Deadline
            Window = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
            If Window IsNot Nothing AndAlso Window.Visible Then Return Program
            Thread.Sleep(100)
        Loop
        Throw New TimeoutException("frmMain was not shown")
    End Function

    Private Shared Sub Click(ByVal Window As Form, ByVal Name As String)
        DirectCast(Window.Controls(Name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Start_ShowsTheMainWindow()
        Dim Window As frmMain = Nothing
        Dim Program As Thread = StartProgram(Window)
        Assert.Equal("RD200 Example Application ", Window.Text)
        ' The window belongs to the program thread, so it is closed through Invoke on that thread.
        Window.Invoke(Sub() Window.Close())
        ' Join with a timeout returns False if the program is still running after ten seconds.
        Assert.True(Program.Join(10000))
    End Sub

    <Fact>
    Public Sub Close_ClosesTheWindowAndEndsTheProgram()
        Dim Window As frmMain = Nothing
        Dim Program As Thread = StartProgram(Window)
        Window.Invoke(Sub() Click(Window, "btnClose"))
        Assert.True(Program.Join(10000))
        Assert.True(Window.IsDisposed)
    End Sub

    <Fact>
    Public Sub GetUID_WithACard_ShowsTheReplyAndTheUid()
        Environment.SetEnvironmentVariable("RD200_UID", "0A0B0C0D")
        Using Window As New frmMain()
            Window.Show()
            Click(Window, "btnGetUID")
            Assert.Equal("020201010A0B0C0D" & New String("0"c, 26), Window.Controls("txbGetUIDh").Text)
            ' The decimal value reads the four UID bytes with the last one most significant:
            ' 0x0D0C0B0A is 218893066.
            Assert.Equal("218893066", Window.Controls("txbGetUIDd").Text)
        End Using
    End Sub

    ' A UID of two bytes makes the reader's reply too short to hold a UID.
    <Theory>
    <InlineData(Nothing, "Not connected yet")>
    <InlineData("0A0B", "No response")>
    Public Sub GetUID_WithNoReaderOrNoFullReply_ShowsTheError(ByVal Uid As String, ByVal Message As String)
        ' Nothing clears the variable, so ConnectPOD reports no reader.
        Environment.SetEnvironmentVariable("RD200_UID", Uid)
        Using Window As New frmMain(), Dismiss As New System.Windows.Forms.Timer With {.Interval = 100}
            Dim Box As Form = Nothing
            AddHandler Dismiss.Tick, Sub()
                                         ' The message box's modal loop keeps pumping this timer.
                                         ' Its form is whichever open form is not Window.
                                         Box = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f IsNot Window)
                                         If Box IsNot Nothing Then Dismiss.Stop() : Box.Close()
                                     End Sub
            Window.Show()
            Dismiss.Start()
            Click(Window, "btnGetUID")
            Assert.NotNull(Box)
            ' The box's text is looked up in its private instance fields.
            Assert.Contains(Box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance), Function(f) Message.Equals(f.GetValue(Box)))
            Assert.Equal("", Window.Controls("txbGetUIDh").Text)
            Assert.Equal("", Window.Controls("txbGetUIDd").Text)
        End Using
    End Sub
End Class
