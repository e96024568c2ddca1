' Lists the purchasing requests of the user named in the main menu's user name box, shows them in
' a DataGrid with a checkbox column, and lets the user open detail forms or delete the checked
' requests. Loading fills the shared REQUEST_DS table "request_list" through the shared connection
' con, adds the CHECK column and applies the grid style. Details open either by double-clicking a
' Title cell or by the button for checked rows; both call Set_Item_Detail with the ASIN and bind a
' new Item_Detail form to DETAIL_DS table "Detail". Deleting pushes row deletions inside a
' transaction, then refills and rebinds the grid.
Imports Oracle.DataAccess.Client

Public Class Purchasing_Request_List

    Public Sub New()
        MyBase.New()

        'このフォームは Windows フォーム デザイナで必要です。

        InitializeComponent()

    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click


        Me.Close()

    End Sub

    Private Sub Purchasing_Request_List_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' REQUEST_DSが複数回呼ばれた時のためにすべての行を消す
        If REQUEST_DS.Tables.Count > 0 Then
            ' Removing the whole table makes the next Fill build a fresh "request_list" with
            ' exactly the nine selected columns, so the CHECK column check below sees a count of 9
            ' again.
            REQUEST_DS.Tables.Remove(REQUEST_DS.Tables("request_list"))
        End If

        Dim SQL_Select As String = "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
        'obj_adapterにselectしたデータを納める
        SQL_Select &= " where USERNAME = :USERNAME"
        Dim obj_adapter As New OracleDataAdapter(SQL_Select, con)
        ' The user name is passed as a bind parameter, so its text never becomes part of the SQL
        ' string.
        obj_adapter.SelectCommand.Parameters.Add("USERNAME", frm_Main_Menu.Txt_UserName.Text)

        obj_adapter.Fill(REQUEST_DS, "request_list")

        With REQUEST_DS.Tables("request_list")
            ' ASINを主キーとする
            Dim column(0) As DataColumn
            column(0) = REQUEST_DS.Tables("request_list").Columns("ASIN")
            ' ASIN becomes the primary key, so a later Fill into this table matches incoming rows
            ' by ASIN instead of appending duplicates.
            .PrimaryKey = column

        End With

        ' 最初にDataGridを表示するタイミングでチェックボックスをラップする列を追加
        If REQUEST_DS.Tables("request_list").Columns.Count = 9 Then
            ' The query returns nine columns, so a count of 9 means CHECK is not there yet; if the
            ' table already had CHECK the count would be 10 and the column is not added twice.
            REQUEST_DS.Tables("request_list").Columns.Add(New DataColumn("CHECK", GetType(Boolean)))
        End If

        Dim searcher As Integer

        For searcher = 0 To REQUEST_DS.Tables("request_list").Rows.Count - 1

            REQUEST_DS.Tables("request_list").Rows(searcher).BeginEdit()
            ' A newly added column holds DBNull, and the grid's bool column disallows null, so
            ' every row is set to False explicitly.
            REQUEST_DS.Tables("request_list").Rows(searcher)("CHECK") = False
            REQUEST_DS.Tables("request_list").Rows(searcher).EndEdit()

        Next ' チェックボックスの行を追加終了


        ' グリッドのスタイルを初期化
        Call Initialize_Grid_Style()

        ' DataSourceを, DataGridにセット
        Item_List.DataSource = REQUEST_DS.Tables("request_list")

        StatusBar1.Text = "リストを表示しました"
        Me.Refresh()

    End Sub

    Private Sub Initialize_Grid_Style()
        ' グリッドのスタイル(各列タイトルと幅)を設定

        Dim grid_style As New DataGridTableStyle

        ' The style only applies when MappingName equals the bound table's name, "request_list".
        grid_style.MappingName = "request_list"

        ' Bool列を追加
        Dim check_bool As New DataGridBoolColumn
        check_bool.MappingName = "CHECK"
        check_bool.Width = 20
        check_bool.AllowNull = False
        grid_style.GridColumnStyles.Add(check_bool)

        ' DataGridTextBoxColumn列を追加
        ' ------ Add_Date ------------------------------
        Dim grid_col1 As New DataGridTextBoxColumn
        grid_col1.MappingName = "Add_Date"
        grid_col1.HeaderText = "登録日"
        grid_col1.Width = 70
        grid_style.GridColumnStyles.Add(grid_col1)
        ' ------ Status ------------------------------
        Dim grid_col2 As New DataGridTextBoxColumn()
        grid_col2.MappingName = "Status"
        grid_col2.HeaderText = "状況"
        grid_col2.Width = 55
        grid_style.GridColumnStyles.Add(grid_col2)
        Dim grid_col3 As New DataGridTextBoxColumn()
        grid_col3.MappingName = "Title"
        grid_col3.Width = 100
        grid_col3.HeaderText = "タイトル"
        grid_style.GridColumnStyles.Add(grid_col3)
        Dim column_2 As DataGridTextBoxColumn
        ' The Title column style is looked up by its mapping name, and the double-click handler
        ' goes on its editing TextBox, so double-clicking a title cell opens that row's detail.
        column_2 = CType(grid_style.GridColumnStyles("Title"), DataGridTextBoxColumn)
        Dim column_textbox As TextBox

        column_textbox = column_2.TextBox


        AddHandler column_textbox.DoubleClick, AddressOf Show_Item_Detail

        Dim grid_col4 As New DataGridTextBoxColumn()
        grid_col4.MappingName = "Author"
        grid_col4.Width = 100
        grid_col4.HeaderText = "著者／アーティスト"
        grid_style.GridColumnStyles.Add(grid_col4)
        Dim grid_col5 As New DataGridTextBoxColumn()
        grid_col5.MappingName = "Price"
        grid_col5.Width = 60
        grid_col5.HeaderText = "価格"
        grid_style.GridColumnStyles.Add(grid_col5)
        Dim grid_col6 As New DataGridTextBoxColumn()
        grid_col6.MappingName = "Manufacturer"
        grid_col6.Width = 100
        grid_col6.HeaderText = "出版社／発売元"
        grid_style.GridColumnStyles.Add(grid_col6)
        Dim grid_col7 As New DataGridTextBoxColumn()
        grid_col7.MappingName = "Release"
        grid_col7.Width = 70
        grid_col7.HeaderText = "発売日"
        grid_style.GridColumnStyles.Add(grid_col7)
        Dim grid_col8 As New DataGridTextBoxColumn()
        grid_col8.MappingName = "Category"
        grid_col8.Width = 50
        grid_col8.HeaderText = "カテゴリ"
        grid_style.GridColumnStyles.Add(grid_col8)

        ' スタイルリストをクリア
        Item_List.TableStyles.Clear()

        ' スタイルリストにスタイルを追加
        Item_List.TableStyles.Add(grid_style)

    End Sub

    Private Sub Show_Item_Detail(ByVal sender As Object, ByVal e As EventArgs)

        Dim my_BindMngrBase As BindingManagerBase
        Dim my_DataRowView As DataRowView
        Dim current_row As DataRow

        ' The binding manager for the grid's source and member reports the current position, which
        ' is the row whose Title cell was double-clicked.
        my_BindMngrBase = Item_List.BindingContext(Item_List.DataSource, Item_List.DataMember)
        my_DataRowView = CType(my_BindMngrBase.Current, DataRowView)
        current_row = my_DataRowView.Row

        Try
            ' If Set_Item_Detail throws, the message is shown and no detail form is opened for
            ' this row.
            Set_Item_Detail(CStr(current_row("ASIN")))
        Catch my_exception As Exception
            MsgBox(my_exception.ToString)
            Exit Sub
        End Try

        ' Each call creates a new Item_Detail form, so repeated double-clicks open separate
        ' windows.
        Dim Item_Detail_Obj As New Item_Detail
        Item_Detail_Obj.Show()
        Item_Detail_Obj.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
        Item_Detail_Obj.Refresh()


    End Sub


    Private Sub Btn_Show_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Show_Detail.Click

        'チェックボックスがオンになっている商品を表示
        Dim searcher As Integer

        ' One detail form opens per checked row; a row whose Set_Item_Detail call fails is
        ' reported and skipped, and the loop goes on to the next row.
        For searcher = 0 To REQUEST_DS.Tables("request_list").Rows.Count - 1

            If REQUEST_DS.Tables("request_list").Rows(searcher)("CHECK") = True Then

                Try
                    Set_Item_Detail(CStr(REQUEST_DS.Tables("request_list").Rows(searcher)("ASIN")))
                Catch my_exception As Exception
                    MsgBox(my_exception.ToString)
                    Continue For
                End Try

                Dim Item_Detail_Obj As New Item_Detail
                Item_Detail_Obj.Show()
                Item_Detail_Obj.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
                Item_Detail_Obj.Refresh()

            End If

        Next

    End Sub

    Private Sub Btn_Item_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Item_Delete.Click

        Dim searcher As Integer
        For searcher = 0 To REQUEST_DS.Tables("request_list").Rows.Count - 1
            If REQUEST_DS.Tables("request_list").Rows(searcher)("CHECK") = True Then
                ' Delete only marks the row as deleted without removing it, so Rows.Count and the
                ' indices stay the same during the loop; the marked rows become DELETE statements
                ' at Update.
                REQUEST_DS.Tables("request_list").Rows(searcher).Delete()
            End If
        Next

        Dim SQL_Select As String = "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
        ' DataAdapterインスタンス生成
        SQL_Select &= " where USERNAME = :USERNAME"
        ' The adapter is given the same select as on load so that the command builder can derive
        ' the delete command from it.
        Dim obj_adapter As New OracleDataAdapter(SQL_Select, con)
        obj_adapter.SelectCommand.Parameters.Add("USERNAME", frm_Main_Menu.Txt_UserName.Text)

        ' トランザクションを開始
        Dim obj_transaction As OracleTransaction = con.BeginTransaction

        Try
            ' The command builder generates the DELETE command from the select when Update runs;
            ' rows left unmarked send nothing.
            Dim obj_cmdbuilder As New OracleCommandBuilder(obj_adapter)

            ' リクエストの削除
            obj_adapter.Update(REQUEST_DS, "request_list")

            '===============================
            ' トランザクションのコミット
            '===============================
            obj_transaction.Commit()

            ' 現在のDataSetの中身を破棄
            REQUEST_DS.Dispose()

            StatusBar1.Text = "購入申請リストの削除を完了しました"

        Catch my_DBConcurrencyException As DBConcurrencyException

            ' 更新に失敗した場合

            ' とりあえずエラーメッセージを表示
            MsgBox("データが他のユーザーによって変更されています", MsgBoxStyle.Information)
            MsgBox("すべての変更は反映されていません", MsgBoxStyle.Exclamation)

            ' データベースの変更を取り消し
            obj_transaction.Rollback()

            StatusBar1.Text = "購入申請リストの削除中にエラーが発生しました"

        Catch my_OracleException As OracleException

            ' その他のOracle Exception
            '---------------------------------------
            ' エラー情報をすべて表示
            '---------------------------------------
            Dim errs As OracleErrorCollection = my_OracleException.Errors

            Dim Iter As Integer
            ' Oracle can report several errors at once; each one is shown in its own message box
            ' before the rollback.
            For Iter = 0 To errs.Count - 1
                MsgBox(errs.Item(Iter).Message, MsgBoxStyle.Critical)
            Next

            MsgBox("購入申請リストの削除中にエラーが発生しました", MsgBoxStyle.Exclamation)

            'データベースの変更を取り消し

            obj_transaction.Rollback()

            StatusBar1.Text = "購入申請リストの削除中にエラーが発生しました"

        End Try

        ' Update実行後の値をDataSetに取得してバインド
        REQUEST_DS.Clear()
        obj_adapter.Fill(REQUEST_DS, "request_list")

        ' After Clear, the table can still hold the CHECK column from earlier, giving 10 columns,
        ' so it is added only when the count is 9.
        If REQUEST_DS.Tables("request_list").Columns.Count = 9 Then
            REQUEST_DS.Tables("request_list").Columns.Add(New DataColumn("CHECK", GetType(Boolean)))
        End If

        ' 追加したチェックボックス用の列に値を代入(False)
        Dim row_index As Integer

        For row_index = 0 To REQUEST_DS.Tables("request_list").Rows.Count - 1
            REQUEST_DS.Tables("request_list").Rows(row_index).BeginEdit()
            ' Refilled rows start with a null CHECK value, so they are reset to False as on load.
            REQUEST_DS.Tables("request_list").Rows(row_index)("CHECK") = False
            REQUEST_DS.Tables("request_list").Rows(row_index).EndEdit()
        Next
        ' Rebinding makes the grid show the refilled table with every checkbox cleared.
        Item_List.DataSource = REQUEST_DS.Tables("request_list")

    End Sub

End Class
