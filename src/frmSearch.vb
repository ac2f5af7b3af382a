''' <summary>
''' Searches a SQL Server database for computers or users whose names contain the text in
''' txtSearchValue, shows the hits in a read-only grid, and starts the remote-control program set in
''' My.Settings for a chosen computer. The constructor builds an in-memory "clients" table and a
''' DataView bound to dgvClients, and SearchClients refills that table, so the grid updates through
''' the view. SearchType decides which columns the query matches. RunRC is reached from a search
''' with a single hit, from the Connect button and from a grid double-click, each passing the
''' computer name from the first column. Window position and size are read from My.Settings in New
''' and written back in FormClosing.
''' </summary>
Public Class frmSearch
    Public Property SearchType() As String
        Get
            Return _SearchType
        End Get
        Set(ByVal value As String)
            _SearchType = value
        End Set
    End Property

    ''' <summary>
    ''' The settings dialog gets this form's help file path so its help opens the same file, and it
    ''' is disposed once its modal session ends.
    ''' </summary>
    Private Sub tsmiSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsmiSettings.Click

        Dim frmSettings As New frmSettings

        frmSettings.SCCM_HelpProvider.HelpNamespace = SCCM_HelpProvider.HelpNamespace

        frmSettings.ShowDialog(Me)
        frmSettings.Dispose()

    End Sub

    Private Sub rbPC_user_search_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPC_user_search.CheckedChanged


        ' Runs both when the button is checked and when it is cleared, so SearchType holds the
        ' button's Tag while checked and an empty string otherwise; sender is used late-bound, and
        ' IIf evaluates both branches.
        SearchType = IIf(sender.checked, sender.tag, "")

    End Sub

    ''' <summary>
    ''' Builds a connection from My.Settings, runs a two-level query with the search text as
    ''' parameters, reloads the "clients" table and, if exactly one row results and auto-connect is
    ''' on, connects to it at once.
    ''' </summary>
    Private Sub SearchClients()
        Dim cmd As SqlClient.SqlCommand
        Dim conn As New SqlClient.SqlConnection
        Dim connStrBuilder As New SqlClient.SqlConnectionStringBuilder
        Dim SDR As SqlClient.SqlDataReader
        Dim strQuery As String
        Dim strState As String

        With connStrBuilder
            .ConnectionString = "Data Source=" + My.Settings.SCCMServerName + ";Initial Catalog=" + My.Settings.SCCM_DataBase + ";"

        End With

        ' A Windows login adds Trusted_connection; otherwise the stored SQL user name and password
        ' go into the string.
        If My.Settings.SSCM_IsWinLogin Then
            connStrBuilder("Trusted_connection") = True
        Else
            connStrBuilder.Password = My.Settings.SCCM_Pwd
            connStrBuilder("user") = My.Settings.SCCM_User
            connStrBuilder.PersistSecurityInfo = True
        End If

        Try
            strState = "Создание соединения"

            conn.ConnectionString = connStrBuilder.ConnectionString
            conn.Open()
            ' The inner query joins each computer to its last user by domain and account name; the
            ' LEFT JOIN keeps computers with no matching user, whose user columns are NULL.
            ' PATINDEX gives the 1-based position of the first ",OU=" in the distinguished name,
            ' or 0 if there is none. For SearchType "PC" the WHERE becomes "A.name0 like
            ' @SearchValue OR A.name0 like @NSearchValue". Any other value matches both parameters
            ' against the account name and the full name.
            strQuery = "SELECT " &
                        "       A.Name0, " &
                        "       A.Active0, " &
                        "       A.User_Name0, " &
                        "       B.Full_User_Name0, " &
                        "       A.last_logon_timestamp0 AS Last_Logon, " &
                        "       PATINDEX('%,OU=%', B.Distinguished_Name0) AS OU_INDEX, " &
                        "       B.Distinguished_Name0 AS AD_descr " &
                        "FROM " &
                        "     dbo.v_R_System  A LEFT JOIN dbo.v_R_User B " &
                        "       ON B.Windows_NT_Domain0 = A.User_Domain0 AND " &
                        "          B.User_Name0         = A.User_Name0 " &
                        "WHERE " & Replace(Replace(IIf(SearchType = "PC", " A.name0 #LIKE# OR A.name0 #NLIKE#",
                                                                            " A.user_name0 #LIKE# OR A.user_name0 #NLIKE# OR " +
                                                                            "B.Full_User_Name0 #LIKE# OR B.Full_User_Name0 #NLIKE#"),
                                                                            "#LIKE#", " like @SearchValue"),
                                                                            "#NLIKE#", " like @NSearchValue")

            ' Cuts the first OU name out of the distinguished name. For "CN=X,OU=Sales,DC=corp",
            ' OU_INDEX is 5, the name starts at 9, and the next comma is at 14, so the length is
            ' 14-5-4=5 and the result is "Sales". When OU_INDEX is 0 or NULL, OU_Name is ''.
            strQuery = "SELECT " +
                            "A2.Name0, " +
                            "       A2.Active0, " +
                            "       A2.User_Name0, " +
                            "       A2.Full_User_Name0, " +
                            "       A2.Last_Logon, " +
                            "       A2.AD_descr, " +
                            "       A2.AD_descr, " +
                            "       CASE " +
                            "            WHEN OU_INDEX > 1 THEN " +
                            "                  SUBSTRING(AD_descr, OU_Index + 4, " +
                            "                 CHARINDEX(',',AD_descr,  OU_Index+4) - OU_Index - 4) " +
                            "            ELSE '' END AS OU_Name " +
                            "FROM (" + strQuery + ") A2"

            cmd = New SqlClient.SqlCommand(strQuery, conn)
            ' The same pattern goes in as varchar and nvarchar, and wildcards on both sides make
            ' it a substring match; empty text gives "%%", which matches every non-NULL value.
            cmd.Parameters.Add("@SearchValue", SqlDbType.VarChar).Value = "%" & txtSearchValue.Text & "%"
            cmd.Parameters.Add("@NSearchValue", SqlDbType.NVarChar).Value = "%" & txtSearchValue.Text & "%"
            SDR = cmd.ExecuteReader()

            ' Clear then Load replaces the old results; the grid shows only the five columns bound
            ' in New.
            oDataset.Tables("clients").Clear()
            oDataset.Tables("clients").Load(SDR)

            ' The view tracks the table, so Count is the number of rows just loaded, and
            ' Item(0).Item(0) is the first column, Name0.
            If oDataView.Count = 1 And My.Settings.IsAutoConnect Then
                RunRC(oDataView.Item(0).Item(0).ToString())
            End If

        Catch
            ' Any failure while connecting, querying or loading lands here and only shows
            ' Err.Description; the grid keeps whatever the table holds.
            MessageBox.Show("Ошибка на этапе при попытке поиска " + Err.Description, "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' Runs on success and on failure, so the connection is closed in both cases.
            conn.Close()
        End Try

    End Sub
    Private _SearchType As String
    ''' <summary>
    ''' Holds the single "clients" table created in New and refilled by SearchClients.
    ''' </summary>
    Private oDataset As New DataSet

    ''' <summary>
    ''' The view the grid is bound to; SearchClients reads its Count to detect a single hit.
    ''' </summary>
    Private oDataView As DataView

    ''' <summary>
    ''' Chains to New() so the table, view and grid columns exist before the first search runs with
    ''' the given text.
    ''' </summary>
    Public Sub New(ByVal SearchText As String)
        Me.New()

        txtSearchValue.Text = SearchText

        SearchClients()

    End Sub
    Public Sub New()

        ' A saved position is used only when both coordinates are above zero; a left edge of 0,
        ' for example, falls back to centering. StartPosition must be set before the form is
        ' shown.
        If My.Settings.MainFormPositionTop > 0 And My.Settings.MainFormPositionLeft > 0 Then


            Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Me.Location = New System.Drawing.Point(My.Settings.MainFormPositionLeft, _
                                                    My.Settings.MainFormPositionTop)
        Else
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen

        End If

        ' Данный вызов является обязательным для конструктора форм.
        InitializeComponent()
        ' Applied after InitializeComponent so the saved size overrides the designer size; zero
        ' keeps the designer size.
        If My.Settings.MainFormWidth > 0 Then Me.Width = My.Settings.MainFormWidth
        If My.Settings.MainFormHeight > 0 Then Me.Height = My.Settings.MainFormHeight

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().

        Dim dt As New DataTable("clients")

        ' The names match the query's output columns so Load fills them and the grid columns below
        ' can bind to them.
        dt.Columns.Add("Name0")
        dt.Columns.Add("User_Name0")
        dt.Columns.Add("Full_User_Name0")
        dt.Columns.Add("Last_logon")
        dt.Columns.Add("OU_Name")
        oDataset.Tables.Add(dt)

        oDataView = New DataView(oDataset.Tables.Item("clients"))

        ' Without this, the grid would also show a column for every data column, next to the ones
        ' built here.
        dgvClients.AutoGenerateColumns = False
        dgvClients.DataSource = oDataView

        dgvClients.AllowUserToAddRows = False
        dgvClients.AllowUserToDeleteRows = False

        dgvClients.AllowUserToOrderColumns = False

        dgvClients.ReadOnly = True

        dgvClients.RowHeadersVisible = False

        Dim col As System.Windows.Forms.DataGridViewTextBoxColumn

        col = New System.Windows.Forms.DataGridViewTextBoxColumn()

        col.DataPropertyName = "Name0"

        col.Name = "Компьютер"

        col.Width = 98

        ' FillWeight equals the width, so in fill mode the columns keep the same proportions as
        ' their widths.
        col.FillWeight = col.Width

        dgvClients.Columns.Add(col)

        If dgvClients.Columns.Count = 2 Then
            dgvClients.Columns.Remove(dgvClients.Columns(1))
        End If


        col = New System.Windows.Forms.DataGridViewTextBoxColumn()
        col.DataPropertyName = "User_Name0"

        col.Name = "Пользователь"

        col.Width = 85
        col.FillWeight = col.Width

        dgvClients.Columns.Add(col)

        col = New System.Windows.Forms.DataGridViewTextBoxColumn()
        col.DataPropertyName = "Full_User_Name0"


        col.Name = "Ф.И.О."

        col.Width = 140

        col.FillWeight = col.Width

        dgvClients.Columns.Add(col)


        col = New System.Windows.Forms.DataGridViewTextBoxColumn()
        col.DataPropertyName = "Last_logon"

        col.Name = "Дата аутентификации"

        col.Width = 110

        col.FillWeight = col.Width

        dgvClients.Columns.Add(col)

        col = New System.Windows.Forms.DataGridViewTextBoxColumn()
        col.DataPropertyName = "OU_Name"

        col.Name = "Раздел (Organizational Unit)"

        col.Width = 85

        col.FillWeight = col.Width

        dgvClients.Columns.Add(col)

        ' Checking a button raises CheckedChanged, so SearchType is set before any search,
        ' including the one started by New(SearchText).
        If My.Settings.IsPC_SearchFirst Then
            rbPC_user_search.Checked = True
        Else
            rbUser_search.Checked = True
        End If

        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()

        ' The help file is expected next to the executable; the Help menu and the settings dialog
        ' use this path.
        SCCM_HelpProvider.HelpNamespace = My.Application.Info.DirectoryPath + "\sccm-search.chm"


    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        SearchClients()

    End Sub

    Private Sub txtSearchValue_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSearchValue.KeyPress

        ' Enter in the search box starts a search, like the Search button.
        If e.KeyChar = ControlChars.Cr Then
            SearchClients()
        End If
    End Sub

    ''' <summary>
    ''' Starts the configured program with the computer name and "\\server\" as arguments. It checks
    ''' first that the file exists, and Shell errors are caught.
    ''' </summary>
    Private Sub RunRC(ByVal strPC As String)
        Dim fiRC As New System.IO.FileInfo(My.Settings.strRC_Path)
        If fiRC.Exists Then
            Try
                Shell(My.Settings.strRC_Path + " " + strPC + " \\" + My.Settings.SCCMServerName + "\", AppWinStyle.NormalFocus)
            Catch
                MessageBox.Show("Ошибка при попытке подключения для удаленного управления. " + Err.Description + vbCrLf +
                                "Возможно указанный в настройках файл " + My.Settings.strRC_Path + " не является утилитой удаленого управления. ",
                                "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try

        Else
            ' Путь к утилите удаленного управления не верен
            MessageBox.Show("Ошибка при попытке подключения для удаленного управления, не верно указан путь к утилите удаленного управления. " & vbCrLf & _
                      "По пути '" & My.Settings.strRC_Path & "' не найден исполняемый файл утилиты удаленного управления.", _
                      "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    Private Sub cmdConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConnect.Click
        ' CurrentCell is Nothing when the grid has no rows; Cells(0) is the computer column added
        ' first in New.
        If Not dgvClients.CurrentCell Is Nothing Then

            If dgvClients.CurrentCell.RowIndex >= 0 Then
                RunRC(dgvClients.Rows(dgvClients.CurrentCell.RowIndex).Cells(0).Value)
            End If
        End If

    End Sub

    Private Sub dgvClients_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvClients.CellDoubleClick
        ' Double-clicks on the header row give RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then
            RunRC(dgvClients.Rows(e.RowIndex).Cells(0).Value)

        End If

    End Sub


    Private Sub ПомошьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ПомошьToolStripMenuItem.Click
        Help.ShowHelp(Me.txtSearchValue, "file:///" + SCCM_HelpProvider.HelpNamespace)
    End Sub

    Private Sub ОПрограммеToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ОПрограммеToolStripMenuItem.Click
        Dim frmAbout As New frmAbout()

        frmAbout.ShowDialog(Me)
        frmAbout.Dispose()

    End Sub

    Private Sub bgwWindowBlowup_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.TopMost = True

        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' These values are read back in New to restore the window's position and size. A minimized
    ''' window keeps the values saved before.
    ''' </summary>
    Private Sub frmSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        My.Settings.MainFormPositionLeft = Me.Location.X
        My.Settings.MainFormPositionTop = Me.Location.Y
        My.Settings.MainFormWidth = Me.Width
        My.Settings.MainFormHeight = Me.Height

    End Sub

End Class
