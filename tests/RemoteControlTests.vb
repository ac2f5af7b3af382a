' Needs the SQL Server stand-in (stubs/start). The remote-control stand-in rc.exe is built beside
' the tests and writes each launch to rc.log there.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class RemoteControlTests

    Private ReadOnly log As String = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "rc.log")

    <SetUp>
    Public Sub SetUp()
        SearchTests.UseStandIn()
        SCCM_search.My.MySettings.Default.strRC_Path = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "rc.exe")
        IO.File.Delete(log)
    End Sub

    Private Function Launches() As String()
        Dim waited = Stopwatch.StartNew()
        While Not IO.File.Exists(log) AndAlso waited.Elapsed.TotalSeconds < 20
            Threading.Thread.Sleep(100)
        End While
        Threading.Thread.Sleep(200)
        Return IO.File.ReadAllLines(log)
    End Function

    <Test>
    Public Sub ConnectButtonLaunchesTheSelectedComputer()
        Dim form = SearchTests.Search(True, "pc-acc")
        form.dgvClients.CurrentCell = form.dgvClients.Rows(1).Cells(0)
        form.cmdConnect.PerformClick()
        form.Close()
        Assert.That(Launches(), [Is].EqualTo({"PC-ACC-02 \\localhost\"}))
    End Sub

    <Test>
    Public Sub DoubleClickLaunchesThatRowsComputer()
        Dim form = SearchTests.Search(True, "pc-acc")
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(form.dgvClients, {New DataGridViewCellEventArgs(2, 1)})
        form.Close()
        Assert.That(Launches(), [Is].EqualTo({"PC-ACC-02 \\localhost\"}))
    End Sub

    <Test>
    Public Sub AutoConnectLaunchesOnlyASingleResultWhenOn()
        SCCM_search.My.MySettings.Default.IsAutoConnect = True
        SearchTests.Search(True, "pc-acc").Close()
        SCCM_search.My.MySettings.Default.IsAutoConnect = False
        SearchTests.Search(True, "PC-IT").Close()
        SCCM_search.My.MySettings.Default.IsAutoConnect = True
        SearchTests.Search(True, "LAB-SRV").Close()
        Assert.That(Launches(), [Is].EqualTo({"LAB-SRV-01 \\localhost\"}))
    End Sub

    <Test>
    Public Sub WrongUtilityPathShowsTheError()
        SCCM_search.My.MySettings.Default.strRC_Path = "/nonexistent/rc.exe"
        Dim message As String = Nothing
        OnDialog("MessageBoxForm", Sub(box)
                                       message = MessageText(box)
                                       box.Close()
                                   End Sub)
        Dim form = SearchTests.Search(True, "PC-IT")
        form.cmdConnect.PerformClick()
        form.Close()
        Assert.That(message, Does.Contain("не верно указан путь к утилите удаленного управления"))
    End Sub

End Class
