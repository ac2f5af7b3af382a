' Needs the SQL Server stand-in (stubs/start) and its sample site database.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SearchTests

    Public Shared Sub UseStandIn(Optional ByVal password As String = "sccm-pass")
        With SCCM_search.My.MySettings.Default
            .SCCMServerName = "localhost"
            .SCCM_DataBase = "SMS_LAB"
            .SSCM_IsWinLogin = False
            .SCCM_User = "sccm_reader"
            .SCCM_Pwd = password
            .IsAutoConnect = False
            .IsPC_SearchFirst = True
        End With
    End Sub

    Public Shared Function Search(ByVal byPC As Boolean, ByVal text As String) As frmSearch
        Dim form As New frmSearch()
        form.Show()
        If Not byPC Then form.rbUser_search.Checked = True
        form.txtSearchValue.Text = text
        form.cmdSearch.PerformClick()
        Return form
    End Function

    Public Shared Function Column(ByVal form As frmSearch, ByVal index As Integer) As String()
        Return form.dgvClients.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(index).Value)).ToArray()
    End Function

    <SetUp>
    Public Sub SetUp()
        UseStandIn()
    End Sub

    <Test>
    Public Sub PcNameSearchShowsComputersWithUserLogonAndOU()
        Dim form = Search(True, "pc-acc")
        Dim row = form.dgvClients.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()
        Assert.That(row, [Is].EqualTo({"PC-ACC-01", "ivanov", "Иванов Иван Иванович", "2026-12-01 09:15:00", "Бухгалтерия"}))
        Assert.That(Column(form, 0), [Is].EqualTo({"PC-ACC-01", "PC-ACC-02"}))
        Assert.That(Column(form, 4), [Is].EqualTo({"Бухгалтерия", "Accounting"}))
        form.Close()

        ' The search gave its connection back to the pool, so clearing the pool leaves none open.
        SqlClient.SqlConnection.ClearAllPools()
        Assert.That(Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpConnections().Count(
                    Function(c) c.RemoteEndPoint.Port = 1433 AndAlso c.State = Net.NetworkInformation.TcpState.Established), [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub UserSearchFindsByLoginAndByCyrillicFullName()
        Dim byLogin = Search(False, "jsmith")
        Assert.That(Column(byLogin, 0), [Is].EqualTo({"PC-IT-01"}))
        byLogin.Close()

        Dim byName = Search(False, "Петрова")
        Assert.That(Column(byName, 0), [Is].EqualTo({"PC-ACC-02"}))
        byName.Close()
    End Sub

    <Test>
    Public Sub EmptyTextFindsEveryComputerAndADnWithoutOUGivesNoOU()
        Dim form = Search(True, "")
        Assert.That(Column(form, 0), [Is].EquivalentTo({"PC-ACC-01", "PC-ACC-02", "PC-IT-01", "LAB-SRV-01", "PC-HR-07"}))
        Assert.That(form.dgvClients.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "LAB-SRV-01").Cells(4).Value, [Is].EqualTo(""))
        form.Close()
    End Sub

    <Test>
    Public Sub WrongPasswordShowsTheError()
        UseStandIn("wrong")
        Dim message As String = Nothing
        OnDialog("MessageBoxForm", Sub(box)
                                       message = MessageText(box)
                                       box.Close()
                                   End Sub)
        Search(True, "pc").Close()
        Assert.That(message, Does.StartWith("Ошибка на этапе при попытке поиска Login failed"))
    End Sub

    <Test>
    Public Sub FormMadeWithSearchTextSearchesAtOnce()
        Dim form As New frmSearch("PC-IT")
        form.Show()
        Assert.That(Column(form, 0), [Is].EqualTo({"PC-IT-01"}))
        form.Close()
    End Sub

End Class
