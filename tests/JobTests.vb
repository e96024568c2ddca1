''' <summary>One test a job of ../shared/jobs.md, each through the forms as the program joins them.</summary>
Public Class JobTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so FreshData and Restart run before
    ''' each one; the exact row counts asserted below, such as two wish_list rows after adding two,
    ''' rely on the state they set up.
    ''' </summary>
    Public Sub New()
        FreshData()
        Restart()
    End Sub

    ''' <summary>
    ''' Flags come back in the fixed order Logout, Item_Search, Wish_List, Request, Assets_Search,
    ''' and tests compare them with five-element literals in that order; Request_Approve is left out
    ''' and checked on its own because it differs by user.
    ''' </summary>
    Private Shared Function MenusEnabled() As Boolean()
        Return Ui(Function() New Boolean() {frm_Main_Menu.Logout.Enabled, frm_Main_Menu.Item_Search.Enabled, frm_Main_Menu.Wish_List.Enabled,
                                            frm_Main_Menu.Request.Enabled, frm_Main_Menu.Assets_Search.Enabled})
    End Function

    ''' <summary>
    ''' Waits until the main menu reports the database connection, so the next step finds the menus
    ''' enabled; tests that expect the login to fail call LogIn directly, because this condition
    ''' would not be met.
    ''' </summary>
    Private Shared Sub LogInAs(ByVal user As String, ByVal password As String)
        LogIn(user, password)
        WaitFor(Function() Ui(Function() frm_Main_Menu.StatusBar.Text = "データベースに接続しました"))
    End Sub

    ''' <summary>Opens Item_Search on a tab, ticks one condition with its text, and clicks a button.</summary>
    Private Shared Sub Search(ByVal tab As TabPage, ByVal check As CheckBox, ByVal box As TextBox, ByVal text As String, ByVal button As Button)
        ' The menu item is clicked only when the search form is hidden, so several searches in one
        ' test reuse the same open form.
        If Not Ui(Function() frm_Item_Search.Visible) Then
            Click(frm_Main_Menu.Item_Search)
            OpenForm(Of Item_Search)()
        End If
        ' Every check box on every tab is cleared first, so a condition ticked by an earlier
        ' search can't join this one; the status bar is emptied so a wait for the same text can't
        ' match the previous result, e.g. the DVD and CD searches below both report 2 matches.
        Ui(Sub()
               For Each page As TabPage In frm_Item_Search.TabControl1.TabPages
                   For Each tick As CheckBox In page.Controls.OfType(Of CheckBox)()
                       tick.Checked = False
                   Next
               Next
               frm_Item_Search.TabControl1.SelectedTab = tab
               ' A Nothing check box or text box leaves the tab with no condition ticked, which is
               ' how the empty-condition message is provoked.
               If check IsNot Nothing Then check.Checked = True
               If box IsNot Nothing Then box.Text = text
               frm_Item_Search.StatusBar1.Text = ""
           End Sub)
        ' The click is made after the setup block has returned, so the handler sees the selected
        ' tab and the filled-in condition.
        Click(button)
    End Sub

    ''' <summary>
    ''' Searches the Books tab by title with the result-show button, which opens the item list
    ''' instead of only counting, and returns that list form.
    ''' </summary>
    Private Shared Function ListBooks(ByVal title As String) As Items_Search_List
        Search(frm_Item_Search.Books_Search, frm_Item_Search.Chk_Book_Title, frm_Item_Search.Txt_Book_Title, title, frm_Item_Search.Btn_Book_Result_Show)
        Return OpenForm(Of Items_Search_List)()
    End Function

    ''' <summary>
    ''' Sets the Check column in the table itself rather than through the grid; row numbers are
    ''' positions in the table's row order, not the grid's sort order.
    ''' </summary>
    Private Shared Sub Tick(ByVal table As DataTable, ParamArray rows() As Integer)
        Ui(Sub()
               For Each row As Integer In rows
                   table.Rows(row)("Check") = True
               Next
           End Sub)
    End Sub

    ''' <summary>
    ''' Ticks a row as a user's click does: the grid's current cell moves to its check box. It comes from
    ''' the row's next cell, as Mono's grid empties a check box that is made current again.
    ''' </summary>
    Private Shared Function ClickCheck(ByVal grid As DataGrid, ByVal table As DataTable, ByVal row As Integer) As String
        Return Ui(Function()
                      ' Moving first to column 1 makes the later move to column 0 arrive from
                      ' another cell; "CHECK" reaches the same column as "Check" because DataTable
                      ' column lookup ignores case.
                      grid.CurrentCell = New DataGridCell(row, 1)
                      table.Rows(row)("CHECK") = True
                      grid.CurrentCell = New DataGridCell(row, 0)
                      ' The ASIN is returned so the caller can query the database for exactly the
                      ' row that was ticked.
                      Return CStr(table.Rows(row)("ASIN"))
                  End Function)
    End Function

    Private Shared Function Status(ByVal bar As StatusBar, ByVal text As String) As Boolean
        ' Compares the whole text exactly and is meant to be polled by WaitFor, since the status
        ' changes only after the click has been handled.
        Return Ui(Function() bar.Text = text)
    End Function

    <Fact>
    Public Sub Start_ShowsLoginFieldsWithOnlyFileMenuEnabled()
        Assert.True(Ui(Function() frm_Main_Menu.Txt_UserName.Enabled AndAlso frm_Main_Menu.Txt_PassWord.Enabled AndAlso frm_Main_Menu.File_Menu.Enabled))
        Assert.Equal(New Boolean() {False, False, False, False, False}, MenusEnabled())
        Assert.Equal("ログインしてください", Ui(Function() frm_Main_Menu.StatusBar.Text))
        ' The password box masks input with an asterisk.
        Assert.Equal("*"c, Ui(Function() frm_Main_Menu.Txt_PassWord.PasswordChar))
    End Sub

    <Fact>
    Public Sub LogIn_EnablesMenusAndLocksFields_ApprovalOnlyForAuth1()
        LogInAs("approver", "approve")
        Assert.Equal(New Boolean() {True, True, True, True, True}, MenusEnabled())
        Assert.False(Ui(Function() frm_Main_Menu.Txt_UserName.Enabled OrElse frm_Main_Menu.Txt_PassWord.Enabled))
        Assert.True(Ui(Function() frm_Main_Menu.Request_Approve.Enabled))
        ' After a login the user name and password boxes are locked, as asserted just above, so
        ' the program is restarted before the second user can log in.
        Restart()
        LogInAs("requester", "request")
        Assert.False(Ui(Function() frm_Main_Menu.Request_Approve.Enabled))
    End Sub

    <Fact>
    Public Sub LogIn_WrongPassword_OrDatabaseDown_ShowsWhy()
        LogIn("approver", "wrong")
        Assert.Equal("ユーザー名かパスワードが間違っています", NextMessage())
        Assert.True(Ui(Function() frm_Main_Menu.Txt_UserName.Enabled))

        ' Port 1 on the loopback address is used as a target the connection can't reach; the
        ' Finally block puts the setting back even when an assert fails.
        DB_Con_Str = "127.0.0.1:1"
        Try
            LogIn("approver", "approve")
            ' Only a non-empty message is required, as its text comes from the failed connection
            ' rather than from a fixed string.
            Assert.NotEmpty(NextMessage())
            WaitFor(Function() Status(frm_Main_Menu.StatusBar, "データベースへの接続に失敗しました"))
        Finally
            DB_Con_Str = ""
        End Try
        Assert.False(Ui(Function() frm_Main_Menu.Logout.Enabled))
    End Sub

    <Fact>
    Public Sub Clear_EmptiesBothFields()
        Ui(Sub()
               frm_Main_Menu.Txt_UserName.Text = "someone"
               frm_Main_Menu.Txt_PassWord.Text = "secret"
           End Sub)
        Click(frm_Main_Menu.Btn_Clear)
        ' Polled rather than asserted once, so the check waits until the click has been handled.
        WaitFor(Function() Ui(Function() frm_Main_Menu.Txt_UserName.Text = "" AndAlso frm_Main_Menu.Txt_PassWord.Text = ""))
    End Sub

    <Fact>
    Public Sub LogOut_ClosesConnectionAndLocksMenus()
        LogInAs("approver", "approve")
        Click(frm_Main_Menu.Logout)
        WaitFor(Function() Status(frm_Main_Menu.StatusBar, "ログインしてください"))
        ' The connection object's state is read directly, showing that logging out closes it as
        ' well as locking the menus.
        Assert.Equal(ConnectionState.Closed, con.State)
        Assert.Equal(New Boolean() {False, False, False, False, False}, MenusEnabled())
        Assert.True(Ui(Function() frm_Main_Menu.Txt_UserName.Enabled AndAlso frm_Main_Menu.Btn_Login.Enabled))
    End Sub

    ''' <summary>終了 ends the whole process, so this one runs the program as a process of its own and clicks with xdotool.</summary>
    <Fact>
    Public Sub Exit_EndsTheProgram()
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", "AWSExample.exe") With {.UseShellExecute = False})
        Try
            ' xdotool's --sync makes the search wait until a visible window with the exact name
            ' "Main Menu" exists for that process, and the first output line is the window id.
            Dim search As New ProcessStartInfo("xdotool", "search --sync --onlyvisible --pid " & program.Id & " --name ""^Main Menu$""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim window As String = Process.Start(search).StandardOutput.ReadLine()
            ' With mousemove --window, each pair is a position relative to that window, so the two
            ' clicks don't depend on where the window is placed; a one-second pause comes before
            ' each click.
            For Each place As String In {"25 9", "23 54"}
                Threading.Thread.Sleep(1000)
                Process.Start("xdotool", "mousemove --window " & window & " " & place & " click 1").WaitForExit()
            Next
            ' WaitForExit returns False if the program is still running after 30 seconds, and a
            ' clean end must also give exit code 0.
            Assert.True(program.WaitForExit(30000))
            Assert.Equal(0, program.ExitCode)
        Finally
            ' The program is killed if it has not ended, so a failed click sequence doesn't leave
            ' it running after the test.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Search_CountsMatchesOnEachTab()
        LogInAs("requester", "request")
        ' Each tab has its own condition boxes and its own search button; the expected counts of
        ' 12, 2 and 2 come from the data prepared before the test.
        Search(frm_Item_Search.Books_Search, frm_Item_Search.Chk_Book_Keyword, frm_Item_Search.Txt_Book_Keyword, "プログラミング", frm_Item_Search.Btn_Book_Search)
        WaitFor(Function() Status(frm_Item_Search.StatusBar1, "12件の商品が該当しました"))
        Search(frm_Item_Search.DVD_Search, frm_Item_Search.Chk_DVD_Actor, frm_Item_Search.Txt_DVD_Actor, "主演一郎", frm_Item_Search.Btn_DVD_Search)
        WaitFor(Function() Status(frm_Item_Search.StatusBar1, "2件の商品が該当しました"))
        Search(frm_Item_Search.CD_Search, frm_Item_Search.Chk_CD_Artist, frm_Item_Search.Txt_CD_Artist, "雪野", frm_Item_Search.Btn_CD_Search)
        WaitFor(Function() Status(frm_Item_Search.StatusBar1, "2件の商品が該当しました"))
    End Sub

    <Fact>
    Public Sub Search_NothingTickedOrNoMatch_SaysSo()
        LogInAs("requester", "request")
        ' No box is ticked, so the form refuses to search and asks for at least one condition.
        Search(frm_Item_Search.Books_Search, Nothing, Nothing, Nothing, frm_Item_Search.Btn_Book_Search)
        Assert.Equal("条件は最低でも１つチェックしてください", NextMessage())
        Search(frm_Item_Search.CD_Search, frm_Item_Search.Chk_CD_Title, frm_Item_Search.Txt_CD_Title, "存在しない題名", frm_Item_Search.Btn_CD_Search)
        ' An unknown CD title makes the form pass on the web service's no-match message, and the
        ' status bar then returns to its prompt for search conditions.
        Assert.Contains("We did not find any matches for your request.", NextMessage())
        WaitFor(Function() Status(frm_Item_Search.StatusBar1, "検索条件を入力してください"))
    End Sub

    <Fact>
    Public Sub ResultShow_ListsEveryItemOfEveryPage_ByTab()
        LogInAs("requester", "request")
        Dim list As Items_Search_List = ListBooks("プログラミング")
        Dim items As DataTable = Ui(Function() CType(list.Item_List.DataSource, DataTable))
        Assert.Equal(12, items.Rows.Count)
        ' Twelve rows with twelve distinct ASINs show that no item is listed twice.
        Assert.Equal(12, items.AsEnumerable().Select(Function(r) r("ASIN")).Distinct().Count())
        ' Select returns an array of the matching rows; the fields are then compared in the order
        ' Author, Title, Price, Manufacturer, Release.
        Dim first As DataRow = items.Select("ASIN = '4900000011'")(0)
        Assert.Equal({"山田太郎", "はじめてのプログラミング入門", "￥ 1,800", "技術出版", "2004-04-01"},
                     {first("Author"), first("Title"), first("Price"), first("Manufacturer"), first("Release")})
        ' The later searches expect this same list instance to become visible again, with AWS_DS's
        ' Item table refilled to two rows, rather than a new form.
        Close(list)

        Search(frm_Item_Search.DVD_Search, frm_Item_Search.Chk_DVD_Title, frm_Item_Search.Txt_DVD_Title, "夜明け", frm_Item_Search.Btn_DVD_Result_Show)
        WaitFor(Function() Ui(Function() list.Visible AndAlso AWS_DS.Tables("Item").Rows.Count = 2))
        Dim dvd As DataRow = Ui(Function() CType(list.Item_List.DataSource, DataTable).Rows(0))
        Assert.Equal({"監督二", "夜明けの列車", "星空映像", "2003-11-21"}, {dvd("Author"), dvd("Title"), dvd("Manufacturer"), dvd("Release")})
        Dim unpriced As DataRow = Ui(Function() CType(list.Item_List.DataSource, DataTable).Rows(1))
        ' The second DVD has no price, and its Price cell holds an empty string.
        Assert.Equal({"夜明けの列車 特典映像集", ""}, {unpriced("Title"), unpriced("Price")})
        Close(list)

        Search(frm_Item_Search.CD_Search, frm_Item_Search.Chk_CD_Keyword, frm_Item_Search.Txt_CD_Keyword, "青空", frm_Item_Search.Btn_CD_Result_Show)
        WaitFor(Function() Ui(Function() list.Visible AndAlso AWS_DS.Tables("Item").Rows.Count = 2))
        Dim cd As DataRow = Ui(Function() CType(list.Item_List.DataSource, DataTable).Rows(0))
        Assert.Equal({"青空バンド", "みなみレコード"}, {cd("Author"), cd("Manufacturer")})
    End Sub

    <Fact>
    Public Sub Detail_OpensForTickedRowsAndDoubleClickedTitle()
        LogInAs("requester", "request")
        Dim list As Items_Search_List = ListBooks("関数")
        ' Row 0 of AWS_DS's Item table is ticked; the one result for this title is the row whose
        ' detail is checked below.
        Tick(AWS_DS.Tables("Item"), 0)
        Click(list.Btn_Show_Detail)
        Dim detail As Item_Detail = OpenForm(Of Item_Detail)()
        Dim rows As DataTable = Ui(Function() CType(detail.Item_Detail_View.DataSource, DataTable))
        ' The detail grid holds one Header/Value row per field, in the fixed order ASIN, price,
        ' title, author, publisher, release date.
        Assert.Equal({"ASIN", "定価", "書名", "著者", "出版社", "発売日"}, rows.AsEnumerable().Select(Function(r) CStr(r("Header"))).ToArray())
        Assert.Equal({"4900000127", "￥ 3,100", "関数プログラミングの楽しみ", "吉田学", "学術書房", "2004-09-09"}, rows.AsEnumerable().Select(Function(r) CStr(r("Value"))).ToArray())

        Ui(Sub()
               Dim title As DataGridTextBoxColumn = CType(list.Item_List.TableStyles(0).GridColumnStyles("Title"), DataGridTextBoxColumn)
               ' OnDoubleClick is protected, so it is called through reflection on the Title
               ' column's edit box to raise the double click a user would make.
               title.TextBox.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(title.TextBox, {EventArgs.Empty})
           End Sub)
        ' The first detail form stays open, so a second Item_Detail makes the count two.
        WaitFor(Function() OpenForms(Of Item_Detail)().Count = 2)
    End Sub

    <Fact>
    Public Sub AddWishList_StoresTickedRowsOnce()
        LogInAs("requester", "request")
        Dim list As Items_Search_List = ListBooks("プログラミング")
        ' Rows 0 and 11 are the first and last of the twelve results.
        Tick(AWS_DS.Tables("Item"), 0, 11)
        Click(list.Btn_Add_WishList)
        WaitFor(Function() Status(list.StatusBar1, "欲しいものリストへの登録を完了しました"))
        Dim stored As DataTable = Sql("select asin, category, title from wish_list where username = 'requester' order by asin")
        Assert.Equal(2, stored.Rows.Count)
        Assert.Equal("Books", stored.Rows(0)("category"))

        ' Adding the same two rows again gives one already-registered message per ticked row, so
        ' two messages are read, and the table still holds two rows.
        Click(list.Btn_Add_WishList)
        Assert.EndsWith("は既に欲しいものリストに登録されています", NextMessage())
        Assert.EndsWith("は既に欲しいものリストに登録されています", NextMessage())
        Assert.Equal(2, Sql("select * from wish_list where username = 'requester'").Rows.Count)
    End Sub

    <Fact>
    Public Sub RequestPurchase_StoresTickedRowsAsPendingOnce()
        LogInAs("requester", "request")
        Dim list As Items_Search_List = ListBooks("プログラミング")
        Tick(AWS_DS.Tables("Item"), 1)
        Click(list.Btn_Purchasing_Request)
        WaitFor(Function() Status(list.StatusBar1, "購買申請リストへの登録を完了しました"))
        Assert.Equal("Pending", Sql("select status from purchasing_request where username = 'requester'").Rows.Cast(Of DataRow).Single()("status"))

        ' A second request for the same item is refused with a message, and only one
        ' purchasing_request row remains.
        Click(list.Btn_Purchasing_Request)
        Assert.EndsWith("は既に購入申請リストに登録されています", NextMessage())
        Assert.Single(Sql("select * from purchasing_request where username = 'requester'").Rows.Cast(Of DataRow))
    End Sub

    Private Shared Sub Wish(ByVal user As String, ParamArray asins() As String)
        For Each asin As String In asins
            ' Columns are filled by position, and the title is built in SQL as "title " followed
            ' by the ASIN, e.g. "title 4900000042", which is the text quoted in the conflict
            ' message of the wish-list test.
            Sql("insert into wish_list values (:p0, :p1, 'title ' || :p1, 'author', '￥ 1,000', 'maker', '2004-01-01', 'Books', now())", user, asin)
        Next
    End Sub

    Private Shared Sub Requested(ByVal user As String, ByVal status As String, ParamArray asins() As String)
        For Each asin As String In asins
            ' Same placeholder values as Wish, plus the request status as the last column.
            Sql("insert into purchasing_request values (:p0, :p1, 'title ' || :p1, 'author', '￥ 1,000', 'maker', '2004-01-01', 'Books', now(), :p2)", user, asin, status)
        Next
    End Sub

    <Fact>
    Public Sub WishList_ListsDeletesAndMovesToRequests()
        ' The approver's row with a shared ASIN checks that listing and deleting stay within the
        ' logged-in user's rows.
        Wish("requester", "4900000011", "4900000028", "4900000035")
        Wish("approver", "4900000011")
        LogInAs("requester", "request")
        Click(frm_Main_Menu.Wish_List)
        Dim form As Wish_List = OpenForm(Of Wish_List)()
        Dim rows As DataTable = Ui(Function() CType(form.Item_List.DataSource, DataTable))
        Assert.Equal(3, rows.Rows.Count)

        Dim deleted As String = ClickCheck(form.Item_List, rows, 2)
        Click(form.Btn_Item_Delete)
        WaitFor(Function() Status(form.StatusBar1, "欲しいものリストの削除を完了しました"))
        Assert.Equal(2, Sql("select * from wish_list where username = 'requester'").Rows.Count)
        Assert.Empty(Sql("select * from wish_list where username = 'requester' and asin = :p0", deleted).Rows.Cast(Of DataRow))
        Assert.Single(Sql("select * from wish_list where username = 'approver'").Rows.Cast(Of DataRow))

        ' Moving a wish to a purchase request stores it as Pending and removes it from wish_list,
        ' leaving one wish row for the user.
        Dim moved As String = ClickCheck(form.Item_List, rows, 0)
        Click(form.Btn_Purchasing_Request)
        WaitFor(Function() Status(form.StatusBar1, "購買申請リストへの登録を完了しました"))
        Assert.Equal("Pending", Sql("select status from purchasing_request where username = 'requester' and asin = :p0", moved).Rows(0)("status"))
        Assert.Single(Sql("select * from wish_list where username = 'requester'").Rows.Cast(Of DataRow))

        ' Rows that another session removed: the change is rolled back and the list shows what is stored.
        Wish("requester", "4900000042", "4900000059")
        ' The row is removed behind the form's back, so the form's copy no longer matches the
        ' database when it deletes.
        Sql("delete from wish_list where username = 'requester' and asin = '4900000028'")
        ClickCheck(form.Item_List, rows, 0)
        Click(form.Btn_Item_Delete)
        Assert.Equal("データが他のユーザーによって変更されています", NextMessage())
        Assert.Equal("すべての変更は反映されていません", NextMessage())
        ' After the rollback the form reloads, so its table holds the two stored rows, including
        ' the two inserted just before.
        WaitFor(Function() Status(form.StatusBar1, "欲しいものリストの削除中にエラーが発生しました") AndAlso Ui(Function() rows.Rows.Count = 2))

        Sql("delete from wish_list where username = 'requester' and asin = '4900000042'")
        ' Rows.Find looks up the ASIN through the table's primary key, and IndexOf turns the found
        ' row into the row number that ClickCheck needs.
        ClickCheck(form.Item_List, rows, Ui(Function() rows.Rows.IndexOf(rows.Rows.Find("4900000042"))))
        Click(form.Btn_Purchasing_Request)
        Assert.Equal("title 4900000042が他のユーザーによって変更されています", NextMessage())
        Assert.Equal("すべての変更は反映されていません", NextMessage())
        WaitFor(Function() Status(form.StatusBar1, "購買申請リストの登録中にエラーが発生しました"))
        ' The failed move is rolled back, so no purchase request exists for that ASIN.
        Assert.Empty(Sql("select * from purchasing_request where asin = '4900000042'").Rows.Cast(Of DataRow))
    End Sub

    <Fact>
    Public Sub RequestStatus_ListsTheUsersRequestsAndDeletesTicked()
        Requested("requester", "Pending", "4900000011")
        Requested("requester", "Reject", "4900000028")
        Requested("approver", "Pending", "4900000035")
        LogInAs("requester", "request")
        Click(frm_Main_Menu.Request_Status)
        Dim form As Purchasing_Request_List = OpenForm(Of Purchasing_Request_List)()
        Dim rows As DataTable = Ui(Function() CType(form.Item_List.DataSource, DataTable))
        ' Sorted by ASIN the user's own requests give Pending then Reject; the approver's request
        ' isn't listed.
        Assert.Equal({"Pending", "Reject"}, rows.Select("", "ASIN").Select(Function(r) CStr(r("Status"))).ToArray())

        Dim deleted As String = ClickCheck(form.Item_List, rows, 1)
        Click(form.Btn_Item_Delete)
        WaitFor(Function() Status(form.StatusBar1, "購入申請リストの削除を完了しました"))
        ' The remaining row is ticked before the database is changed behind the form.
        ClickCheck(form.Item_List, rows, 0)
        Assert.Empty(Sql("select * from purchasing_request where username = 'requester' and asin = :p0", deleted).Rows.Cast(Of DataRow))
        Assert.Single(Sql("select * from purchasing_request where username = 'requester'").Rows.Cast(Of DataRow))
        Assert.Single(Sql("select * from purchasing_request where username = 'approver'").Rows.Cast(Of DataRow))

        Requested("requester", "Pending", "4900000042")
        Sql("delete from purchasing_request where username = 'requester' and asin = '4900000011'")
        Click(form.Btn_Item_Delete)
        Assert.Equal("データが他のユーザーによって変更されています", NextMessage())
        Assert.Equal("すべての変更は反映されていません", NextMessage())
        ' The failed delete reloads the list, so the one row shown is the request inserted behind
        ' the form.
        WaitFor(Function() Status(form.StatusBar1, "購入申請リストの削除中にエラーが発生しました") AndAlso Ui(Function() rows.Rows.Count = 1))
        Assert.Equal("4900000042", Ui(Function() rows.Rows(0)("ASIN")))
    End Sub

    <Fact>
    Public Sub Approve_AcceptsIntoAssetsRejectsAndKeepsOwnedPending()
        ' The approver will see pending requests of every user, the approver's own included, but
        ' not the one already accepted.
        Requested("requester", "Pending", "4900000011", "4900000028", "4900000035")
        Requested("requester", "Accept", "4900000042")
        Requested("approver", "Pending", "4900000011")
        Sql("insert into assets values ('4900000035', 'owned', 'author', '￥ 1,000', 'maker', '2004-01-01', 'Books', now())")
        LogInAs("approver", "approve")
        Click(frm_Main_Menu.Request_Approve)
        Dim form As Accept_Task_List = OpenForm(Of Accept_Task_List)()
        Dim rows As DataTable = Ui(Function() CType(form.Item_List.DataSource, DataTable))
        Assert.Equal({"approver 4900000011", "requester 4900000011", "requester 4900000028", "requester 4900000035"}, Listed(rows))

        Ui(Sub()
               rows.Select("ASIN = '4900000011' and USERNAME = 'requester'")(0)("CHECK") = True
               rows.Select("ASIN = '4900000035'")(0)("CHECK") = True
           End Sub)
        Click(form.Btn_Accept)
        ' 4900000035 is already in assets, so accepting it gives an already-purchased message and
        ' its request stays Pending.
        Assert.EndsWith("は既に購入しています", NextMessage())
        WaitFor(Function() Status(form.StatusBar1, "購入申請リストの承認を完了しました"))
        Assert.Equal("Accept", Sql("select status from purchasing_request where username = 'requester' and asin = '4900000011'").Rows(0)(0))
        ' The approver's request for the same ASIN is not ticked and stays Pending, even though
        ' the requester's was accepted.
        Assert.Equal("Pending", Sql("select status from purchasing_request where username = 'approver' and asin = '4900000011'").Rows(0)(0))
        Assert.Equal("Pending", Sql("select status from purchasing_request where username = 'requester' and asin = '4900000035'").Rows(0)(0))
        ' Accepting adds the item to assets once.
        Assert.Single(Sql("select * from assets where asin = '4900000011'").Rows.Cast(Of DataRow))
        ' Of the four listed requests only the accepted one drops out, leaving three rows.
        WaitFor(Function() Ui(Function() rows.Rows.Count = 3))

        Ui(Sub() rows.Select("ASIN = '4900000028'")(0)("CHECK") = True)
        Click(form.Btn_Reject)
        WaitFor(Function() Status(form.StatusBar1, "購入申請リストの却下を完了しました"))
        Assert.Equal("Reject", Sql("select status from purchasing_request where username = 'requester' and asin = '4900000028'").Rows(0)(0))
        ' After the reject, the list keeps only requests that are still pending.
        Assert.Equal({"approver 4900000011", "requester 4900000035"}, Listed(rows))
    End Sub

    Private Shared Function Listed(ByVal rows As DataTable) As String()
        ' Sorted by ASIN and then user name, each entry is "user asin", so for a shared ASIN the
        ' approver comes before the requester.
        Return Ui(Function() rows.Select("", "ASIN, USERNAME").Select(Function(r) CStr(r("USERNAME")) & " " & CStr(r("ASIN"))).ToArray())
    End Function

    <Fact>
    Public Sub Assets_ListsEveryAssetWithDetail()
        Sql("insert into assets values ('B0000DVD03', 'dvd', 'director', '￥ 5,200', 'studio', '2005-01-14', 'DVD', now())")
        Sql("insert into assets values ('4900000141', 'book', 'author', '￥ 1,500', 'publisher', '2001-03-01', 'Books', now())")
        LogInAs("requester", "request")
        Click(frm_Main_Menu.Assets_Search)
        Dim form As Assets_List = OpenForm(Of Assets_List)()
        Dim rows As DataTable = Ui(Function() CType(form.Item_List.DataSource, DataTable))
        ' The count is compared with count(*) over the whole table, so any assets stored before
        ' the test are included as well as the two inserted here.
        Assert.Equal(CInt(Sql("select count(*) from assets").Rows(0)(0)), rows.Rows.Count)

        Ui(Sub() rows.Select("ASIN = '4900000141'")(0)("CHECK") = True)
        Click(form.Btn_Show_Detail)
        Dim detail As Item_Detail = OpenForm(Of Item_Detail)()
        Dim values As DataTable = Ui(Function() CType(detail.Item_Detail_View.DataSource, DataTable))
        ' The stored title of this asset is 'book', yet the detail must show a different title, so
        ' its values don't come only from the assets row.
        Assert.Contains("春の庭", values.AsEnumerable().Select(Function(r) CStr(r("Value"))))
    End Sub

End Class
