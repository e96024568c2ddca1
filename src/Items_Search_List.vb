' A form that lists item search results from the "Item" table of AWS_DS in a grid with a check box
' on each row, and acts on the checked or double-clicked rows. On load it installs a table style
' for six columns and hooks a double-click on the Title cell's editor to open a detail form.
' Showing detail calls Set_Item_Detail with an ASIN and then binds a new Item_Detail form to the
' "Detail" table of DETAIL_DS. The wish-list and purchasing-request buttons follow one pattern:
' reload the user's rows from Oracle, key them by ASIN to skip duplicates, append checked items,
' then insert through an OracleCommandBuilder inside a transaction on con.
Option Explicit On 
Imports Oracle.DataAccess.Client

Public Class Items_Search_List

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub Items_Search_List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		Call Initialize_Grid_Style()

    ' データグリッドコントロールにAmazon AWSから受け取ったデータを表示する
		Item_List.DataSource = AWS_DS.Tables("Item")
		StatusBar1.Text = "リストを表示しました"
		Refresh()
    End Sub

	Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
		Me.Close()
	End Sub

	Private Sub Initialize_Grid_Style()

    ' データグリッドコントロール初期化処理
    ' データグリッド表示定義クラス初期化
		Dim Column_Style As New DataGridTableStyle
		' The grid applies this style only to a bound table whose TableName equals MappingName, so
		' this must stay "Item". Otherwise the grid falls back to default columns.
		Column_Style.MappingName = "Item"
    ' 1列め）チェックボックスコントロール
		Dim Check_Column As New DataGridBoolColumn
		Check_Column.MappingName = "Check"
		Check_Column.Width = 20
		' With AllowNull False the box has only two states, checked and unchecked, which the
		' button handlers test by comparing "Check" to True.
		Check_Column.AllowNull = False
		Column_Style.GridColumnStyles.Add(Check_Column)
    ' 2列め）データテーブルからインポートしたAuthor（著者名／アーティスト名）
		Dim Author_Column As New DataGridTextBoxColumn
		Author_Column.MappingName = "Author"
		Author_Column.HeaderText = "著者／アーティスト"
		Author_Column.Width = 110
		Column_Style.GridColumnStyles.Add(Author_Column)
    ' 3列め）データテーブルからインポートしたTitle（商品名）
		Dim Title_Column As New DataGridTextBoxColumn
		Title_Column.MappingName = "Title"
		Title_Column.HeaderText = "タイトル"
		Title_Column.Width = 200
		Column_Style.GridColumnStyles.Add(Title_Column)
    ' イベントハンドラを追加
		Dim Title_TextBox As DataGridTextBoxColumn = CType(Column_Style.GridColumnStyles("Title"), DataGridTextBoxColumn)
		' The handler is attached to the TextBox that hosts Title cell editing, so it fires on a
		' double-click inside an edited Title cell and not on the header. The sender is ignored,
		' and the row is read from the binding manager instead.
		AddHandler Title_TextBox.TextBox.DoubleClick, AddressOf Show_Item_Detail
    ' 4列め）データテーブルからインポートしたPrice（価格）
    Dim Price_Column as New DataGridTextBoxColumn
    Price_Column.MappingName = "Price"
    Price_Column.HeaderText = "価格"
    Price_Column.Width = 65
    Column_Style.GridColumnStyles.Add(Price_Column)
    ' 5列め）データテーブルからインポートしたManufacturer（出版社名／発売元）
    Dim Manufacturer_Column as New DataGridTextBoxColumn
    Manufacturer_Column.MappingName = "Manufacturer"
    Manufacturer_Column.HeaderText = "出版社／発売元"
    Manufacturer_Column.Width = 110
    Column_Style.GridColumnStyles.Add(Manufacturer_Column)
    ' 6列め）データテーブルからインポートしたRelease（発売日）
    Dim Release_Column as New DataGridTextBoxColumn
    Release_Column.MappingName = "Release"
    Release_Column.HeaderText = "発売日"
    Release_Column.Width = 70
    Column_Style.GridColumnStyles.Add(Release_Column)

    ' データグリッド表示定義設定
    ' データグリッドコントロールに表示定義をあてがう
		Item_List.TableStyles.Clear()
		Item_List.TableStyles.Add(Column_Style)

	End Sub

  Private Sub Show_Item_Detail(ByVal sender As System.Object, ByVal e As System.EventArgs)
  '商品名ダブルクリック時の処理（１レコードの該当商品の詳細レコードを取得し、一覧を表示する）
    
		Dim DM As BindingManagerBase = frm_Items_Search_List.Item_List.BindingContext(frm_Items_Search_List.Item_List.DataSource, _
                                                     frm_Items_Search_List.Item_List.DataMember)
		' Current is the row at the binding manager's position, which is the row whose Title cell
		' was double-clicked.
		Dim D_Row As DataRowView = CType(DM.Current, DataRowView)
		' The underlying DataRow exposes every column of the table, including ASIN, which has no
		' grid column.
		Dim DR As DataRow = D_Row.Row

		Try
		' 詳細レコード取得
			Set_Item_Detail(CStr(DR("ASIN")))
		Catch ex As Exception
			' A failed fetch is reported, and no detail form opens.
			MsgBox(ex.ToString)
			' A failed fetch is reported, and no detail form opens.
			Exit Sub
		End Try

		Dim Detail_List As New Item_Detail

		Detail_List.Show()
		' Each successful double-click opens a separate form bound to whatever Set_Item_Detail
		' left in DETAIL_DS's "Detail" table.
		Detail_List.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
		Detail_List.Refresh()
    
  End Sub

  Private Sub Btn_Show_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Show_Detail.Click
  '詳細表示ボタンがクリックされた時の処理（チェックがされた行をつかみ取得、一覧を表示する）
		Dim i As Integer	
    
    ' チェックボックスにチェックが付けられている行をさがし、該当する商品のASINをつかみ取得
		For i = 0 To (AWS_DS.Tables("Item").Rows.Count - 1)
			' Every row is visited in table order, and each checked row gets its own fetch and its
			' own window, so three checked rows open three forms. A failed fetch skips only that
			' row.
			If (AWS_DS.Tables("Item").Rows(i)("Check") = True) Then

				Try
				' 詳細レコード取得
					Set_Item_Detail(CStr(AWS_DS.Tables("Item").Rows(i)("ASIN")))
				Catch ex As Exception
					MsgBox(ex.ToString)
					Continue For
				End Try

				Dim Detail_List As New Item_Detail
        
        Detail_List.Show()
        Detail_List.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
        Detail_List.Refresh()
		  
      End If
			
    Next

  End Sub

  Private Sub Btn_Add_WishList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add_WishList.Click
  '欲しいものリスト追加ボタンがクリックされた時の処理（チェックされた行をつかみ取得し、wish_listテーブルへ登録する）
  		StatusBar1.Text = "欲しいものリストへ登録中です"
		Refresh()
		Dim i As Integer
    Dim wish_Adapter As OracleDataAdapter
    ' DataSetのテーブルが既に存在するなら消す
		If WISH_DS.Tables.Count > 0 Then
			' Dropping the previous "wish_list" table makes Fill build a fresh one holding only
			' the rows the database has now, instead of merging into rows left from an earlier
			' click.
			WISH_DS.Tables.Remove(WISH_DS.Tables("wish_list"))
		End If
    ' SQL文を文字列変数に代入→SELECT文の条件にログインユーザーのUSERNAMEをパラメータで追加
		Dim sql As String
		sql = "select USERNAME, ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date from wish_list"
    sql = sql + " where USERNAME = :username"
    ' オブジェクトを生成
    wish_Adapter = New OracleDataAdapter(sql, con)
    ' The login name from the main menu is bound by name to :username, so only this user's
    ' wish-list rows are loaded.
    wish_Adapter.SelectCommand.Parameters.Add("username", frm_Main_Menu.Txt_UserName.Text)
    ' wish_listテーブルの内容を検索＆代入（指定ユーザーの行）
		wish_Adapter.Fill(WISH_DS, "wish_list")
    ' データテーブル生成
		Dim wish_table As DataTable
		wish_table = WISH_DS.Tables("wish_list")
    ' 変数宣言
		Dim rowx As DataRow
    Dim wish_builder as OracleCommandBuilder
    ' 主キー設定
		Dim Keys(0) As DataColumn
		Keys(0) = WISH_DS.Tables("wish_list").Columns("ASIN")
		' Rows.Find needs this key. Because the table holds only this user's rows, a duplicate
		' means the same ASIN already exists for this user: that item triggers a message and is
		' not added again.
		wish_table.PrimaryKey = Keys
    
    ' メインテーブルの行を１行ずつ検索していく
    For i = 0 To (AWS_DS.Tables("Item").Rows.Count - 1)
      ' チェックボックスにチェックがつけられているか確認
			If (AWS_DS.Tables("Item").Rows(i)("Check") = True) Then
			' 重複していないか確認
				rowx = WISH_DS.Tables("wish_list").Rows.Find(AWS_DS.Tables("Item").Rows(i)("ASIN"))
				If (Not rowx Is Nothing) Then
					MsgBox(AWS_DS.Tables("Item").Rows(i)("Title") & "は既に欲しいものリストに登録されています", MsgBoxStyle.Information)
				Else
				' wish_listにInsert
					WISH_DR = WISH_DS.Tables("wish_list").NewRow()
					' USERNAME is set to the same login name used in the filter, so new rows
					' belong to the loaded set.
					WISH_DR("USERNAME") = frm_Main_Menu.Txt_UserName.Text
        '以降、メインテーブルの該当行のデータをwish_listに転写
					WISH_DR("ASIN") = AWS_DS.Tables("Item").Rows(i)("ASIN")
					WISH_DR("Title") = AWS_DS.Tables("Item").Rows(i)("Title")
					WISH_DR("Author") = AWS_DS.Tables("Item").Rows(i)("Author")
					WISH_DR("Price") = AWS_DS.Tables("Item").Rows(i)("Price")
					WISH_DR("Manufacturer") = AWS_DS.Tables("Item").Rows(i)("Manufacturer")
					WISH_DR("Release") = AWS_DS.Tables("Item").Rows(i)("Release")
					' Category does not come from the item data. It is the caption of the tab
					' selected on the search form.
					WISH_DR("Category") = frm_Item_Search.TabControl1.SelectedTab.Text
					WISH_DR("Add_Date") = Now
					' Rows added here have state Added, so Update issues one INSERT for each of
					' them. Rows loaded by Fill are unchanged and are not sent.
					WISH_DS.Tables("wish_list").Rows.Add(WISH_DR)
				End If
			End If
		Next
    Dim wish_ora As OracleTransaction
    wish_ora = con.BeginTransaction()
	  Try
		  ' The builder derives the INSERT command from the adapter's SELECT, so it must exist
		  ' before Update runs. The SELECT includes ASIN, which is needed for that derivation.
		  wish_builder = New OracleCommandBuilder(wish_Adapter)
		  wish_Adapter.Update(WISH_DS, "wish_list")
		  wish_ora.Commit()
		  WISH_DS.Dispose()
		  StatusBar1.Text = "欲しいものリストへの登録を完了しました"
	  Catch DBEx As DBConcurrencyException
		  ' DBConcurrencyException carries the failing row, whose Title names the item in the
		  ' message. The transaction is then rolled back.
		  MsgBox(DBEx.Row("Title") & "が他のユーザーによって変更されています", MsgBoxStyle.Information)
		  MsgBox("すべての変更は反映されていません", MsgBoxStyle.Exclamation)
		  wish_ora.Rollback()
		  StatusBar1.Text = "欲しいものリストの登録中にエラーが発生しました"
	  Catch odEx As OracleException
		  Dim errColl As OracleErrorCollection = odEx.Errors
		  Dim err As Integer
		  For err = 0 To errColl.Count - 1
			  ' Each Oracle error in the collection gets its own message before the summary
			  ' message and the rollback.
			  MsgBox(errColl.Item(err).Message, MsgBoxStyle.Critical)
		  Next err

		  MsgBox("欲しいものリストの登録中にエラーが発生しました", MsgBoxStyle.Exclamation)
		  wish_ora.Rollback()
		  StatusBar1.Text = "欲しいものリストの登録中にエラーが発生しました"      
	  End Try	
  End Sub

  Private Sub Btn_Purchasing_Request_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Purchasing_Request.Click
  '購買申請ボタンがクリックされた時の処理（チェックされた行をつかみ取得し、purchasing_requestテーブルへ登録する）*処理概要は「欲しいものリスト追加」と同じです
  
		StatusBar1.Text = "購買申請リストへ登録中です"
		Refresh()
		Dim i As Integer
    Dim request_builder As OracleCommandBuilder
    If REQUEST_DS.Tables.Count > 0 Then
      ' The same reload-then-merge steps as the wish list are used, with "request_list" as the
      ' table name for purchasing_request rows.
      REQUEST_DS.Tables.Remove(REQUEST_DS.Tables("request_list"))
    End If
    Dim sql As String
    sql = "select USERNAME, ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
    sql = sql + " where USERNAME = :username"
    Dim request_Adapter As New OracleDataAdapter(sql, con)
    request_Adapter.SelectCommand.Parameters.Add("username", frm_Main_Menu.Txt_UserName.Text)
    request_Adapter.Fill(REQUEST_DS, "request_list") 'データテーブル追加

    Dim request_table As DataTable
    request_table = REQUEST_DS.Tables("request_list")
    Dim rowx As DataRow
    Dim Keys(0) As DataColumn
    Keys(0) = REQUEST_DS.Tables("request_list").Columns("ASIN")
    request_table.PrimaryKey = Keys

    For i = 0 To (AWS_DS.Tables("Item").Rows.Count - 1)

      If (AWS_DS.Tables("Item").Rows(i)("Check") = True) Then

        ' Duplicates are judged only against this user's requests, through the ASIN primary key
        ' set just above.
        rowx = REQUEST_DS.Tables("request_list").Rows.Find(AWS_DS.Tables("Item").Rows(i)("ASIN"))
        If (Not rowx Is Nothing) Then
          MsgBox(AWS_DS.Tables("Item").Rows(i)("Title") & "は既に購入申請リストに登録されています", MsgBoxStyle.Information)
        Else

          REQUEST_DR = REQUEST_DS.Tables("request_list").NewRow()
          REQUEST_DR("USERNAME") = frm_Main_Menu.Txt_UserName.Text
          REQUEST_DR("ASIN") = AWS_DS.Tables("Item").Rows(i)("ASIN")
          REQUEST_DR("Title") = AWS_DS.Tables("Item").Rows(i)("Title")
          REQUEST_DR("Author") = AWS_DS.Tables("Item").Rows(i)("Author")
          REQUEST_DR("Price") = AWS_DS.Tables("Item").Rows(i)("Price")
          REQUEST_DR("Manufacturer") = AWS_DS.Tables("Item").Rows(i)("Manufacturer")
          REQUEST_DR("Release") = AWS_DS.Tables("Item").Rows(i)("Release")
          REQUEST_DR("Category") = frm_Item_Search.TabControl1.SelectedTab.Text
          REQUEST_DR("Add_Date") = Now
          ' Status is the one column the wish list lacks. Every new request starts as "Pending".
          REQUEST_DR("Status") = "Pending"
          REQUEST_DS.Tables("request_list").Rows.Add(REQUEST_DR)

        End If

      End If

    Next

    Dim request_ora As OracleTransaction
    request_ora = con.BeginTransaction()
	  Try
		  request_builder = New OracleCommandBuilder(request_Adapter)
		  ' Only the newly added rows are inserted. If no checked item is new, Update runs no
		  ' command and the commit changes nothing.
		  request_Adapter.Update(REQUEST_DS, "request_list")
		  request_ora.Commit()
		  REQUEST_DS.Dispose()
		  StatusBar1.Text = "購買申請リストへの登録を完了しました"
	  Catch DBEx As DBConcurrencyException
		  MsgBox(DBEx.Row("Title") & "が他のユーザーによって変更されています", MsgBoxStyle.Information)
		  MsgBox("すべての変更は反映されていません", MsgBoxStyle.Exclamation)
		  request_ora.Rollback()
		  StatusBar1.Text = "購買申請リストの登録中にエラーが発生しました"
	  Catch odEx As OracleException
		  Dim errColl As OracleErrorCollection = odEx.Errors
		  Dim err As Integer
		  For err = 0 To errColl.Count - 1
			  MsgBox(errColl.Item(err).Message, MsgBoxStyle.Critical)
		  Next err

		  MsgBox("購買申請リストの登録中にエラーが発生しました", MsgBoxStyle.Exclamation)
		  request_ora.Rollback()
		  StatusBar1.Text = "購買申請リストの登録中にエラーが発生しました"
	  End Try	 

  End Sub

End Class
