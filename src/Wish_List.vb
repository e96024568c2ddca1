' Shows the signed-in user's wish list from the Oracle wish_list table in a grid, lets the user
' tick rows, and then opens detail windows for the ticked rows, deletes them, or moves them into
' purchasing_request. Load fills WISH_DS, adds an in-memory Boolean CHECK column and applies the
' grid style. Each action handler reads CHECK, changes rows in WISH_DS or REQUEST_DS, and sends
' the changes through adapters whose commands come from OracleCommandBuilder. It then refills the
' table and clears every tick. All queries filter on the user name typed on frm_Main_Menu and run
' over the shared connection con.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types


''' <summary>
''' WISH_DS, REQUEST_DS, DETAIL_DS, REQUEST_DR and con are not declared in this class, so their
''' contents can outlive one form instance; Load therefore removes any wish_list table already
''' present before filling.
''' </summary>
Public Class Wish_List : Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナーで生成されたコード "

    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加してください。

    End Sub

#End Region

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Wish_List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim OraDA As OracleDataAdapter
        Dim SQL As String
        Dim i As Integer

        '欲しいものリストテーブルの作成

        If WISH_DS.Tables.Count > 0 Then
            ' Removing the table drops its schema too, so Fill rebuilds exactly eight columns and
            ' the count test below adds CHECK again.
            WISH_DS.Tables.Remove(WISH_DS.Tables("wish_list"))
        End If

        SQL = "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date from wish_list"
        SQL = SQL & " where USERNAME = :USERNAME"

        OraDA = New OracleDataAdapter(SQL, con)
        ' Binds :USERNAME by name to whatever text the main menu's user name box holds at this
        ' moment.
        OraDA.SelectCommand.Parameters.Add("USERNAME", frm_Main_Menu.Txt_UserName.Text)
        OraDA.Fill(WISH_DS, "wish_list")

        ' ASIN is made the key, so each wish row is identified by its ASIN.
        WISH_DS.Tables("wish_list").PrimaryKey = New DataColumn() {WISH_DS.Tables("wish_list").Columns("ASIN")}

        ' The select yields eight columns, so a count of 8 means CHECK is absent; after a later
        ' Clear and Fill the count stays at nine and the column is not added twice.
        If WISH_DS.Tables("wish_list").Columns.Count = 8 Then
            WISH_DS.Tables("wish_list").Columns.Add(New DataColumn("CHECK", GetType(Boolean)))
        End If


        ' A newly added column holds DBNull, and the handlers compare CHECK with True, so every
        ' row is given a definite False.
        For i = 0 To WISH_DS.Tables("wish_list").Rows.Count - 1
            WISH_DS.Tables("wish_list").Rows(i).BeginEdit()
            WISH_DS.Tables("wish_list").Rows(i)("CHECK") = False
            WISH_DS.Tables("wish_list").Rows(i).EndEdit()
        Next

        Call Initialize_Grid_Style()
        Item_List.DataSource = WISH_DS.Tables("wish_list")

        StatusBar1.Text = "リストを表示しました"

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Builds the one table style for the grid: the tick box first, then seven text columns with
    ''' fixed pixel widths. ASIN is fetched but gets no column, so it stays hidden while remaining
    ''' usable as the key.
    ''' </summary>
    Private Sub Initialize_Grid_Style()

        Dim GridTableStyle As DataGridTableStyle
        Dim CheckColumn As DataGridBoolColumn
        Dim ListColumn As DataGridTextBoxColumn

        GridTableStyle = New DataGridTableStyle

        ' Styles attach by table name, so this must match the name used in Fill.
        GridTableStyle.MappingName = "wish_list"

        CheckColumn = New DataGridBoolColumn
        CheckColumn.MappingName = "CHECK"
        CheckColumn.Width = 20
        ' With AllowNull off, the box has only checked and unchecked states, which matches the
        ' False set on load.
        CheckColumn.AllowNull = False

        GridTableStyle.GridColumnStyles.Add(CheckColumn)

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Author"
        ListColumn.HeaderText = "著者／アーティスト"
        ListColumn.Width = 100
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Title"
        ListColumn.HeaderText = "タイトル"
        ListColumn.Width = 115
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        'タイトルにはマウスの検出を設定
        Dim ColStyles As DataGridTextBoxColumn = CType(GridTableStyle.GridColumnStyles("Title"), DataGridTextBoxColumn)
        Dim MyTextBox As TextBox = ColStyles.TextBox

        ' Double-clicking the edit box of a Title cell opens that row's detail window through
        ' Show_Item_Detail.
        AddHandler MyTextBox.DoubleClick, AddressOf Show_Item_Detail

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Price"
        ListColumn.HeaderText = "価格"
        ListColumn.Width = 60
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Manufacturer"
        ListColumn.HeaderText = "出版社／発売元"
        ListColumn.Width = 100
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Release"
        ListColumn.HeaderText = "発売日"
        ListColumn.Width = 70
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Category"
        ListColumn.HeaderText = "カテゴリ"
        ListColumn.Width = 50
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        ListColumn = New DataGridTextBoxColumn
        ListColumn.MappingName = "Add_Date"
        ListColumn.HeaderText = "登録日"
        ListColumn.Width = 70
        GridTableStyle.GridColumnStyles.Add(ListColumn)

        ' Clearing first leaves this style as the only one on the grid.
        Item_List.TableStyles.Clear()
        Item_List.TableStyles.Add(GridTableStyle)

    End Sub

    ''' <summary>
    ''' Opens one detail window for the row at the grid's current position, reached by
    ''' double-clicking a Title cell.
    ''' </summary>
    Private Sub Show_Item_Detail(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CurrencyMng As BindingManagerBase   'データベース検索のための役割
        Dim CurRowView As DataRowView
        Dim CurDataRow As DataRow
        Dim frm_Item_Detail As Item_Detail

        ' The binding manager for the bound table gives the current row as a DataRowView, whose
        ' Row carries the ASIN.
        CurrencyMng = Item_List.BindingContext(Item_List.DataSource, Item_List.DataMember)
        CurRowView = CurrencyMng.Current
        CurDataRow = CurRowView.Row

        ' If the lookup fails, the error is shown and no detail window opens.
        Try
            'アイテムの詳細ウィンドウが呼び出される
            Call Set_Item_Detail(CStr(CurDataRow("ASIN")))

        Catch ex As Exception
            MsgBox(ex.ToString())
            Exit Sub
        End Try


        ' The window is shown first and then bound to DETAIL_DS's Detail table as it stands after
        ' Set_Item_Detail returns.
        frm_Item_Detail = New Item_Detail
        frm_Item_Detail.Show()
        frm_Item_Detail.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
        frm_Item_Detail.Refresh()

    End Sub

    ''' <summary>
    ''' Opens a separate detail window for each ticked row, in table order. A failed lookup shows
    ''' its error and moves on, so three ticks with one failure give two windows.
    ''' </summary>
    Private Sub Btn_Show_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Show_Detail.Click

        Dim i As Integer
        Dim frm_Item_Detail As Item_Detail

        For i = 0 To WISH_DS.Tables("wish_list").Rows.Count - 1

            If WISH_DS.Tables("wish_list").Rows(i)("CHECK") = True Then

                Try
                    Call Set_Item_Detail(CStr(WISH_DS.Tables("wish_list").Rows(i)("ASIN")))

                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Continue For
                End Try

                frm_Item_Detail = New Item_Detail
                frm_Item_Detail.Show()
                frm_Item_Detail.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
                frm_Item_Detail.Refresh()
            End If
        Next

    End Sub

    Private Sub Btn_Item_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Item_Delete.Click


        Dim i As Integer
        Dim SQL As String
        Dim OraDA As OracleDataAdapter
        Dim OraTX As OracleTransaction
        Dim CMD As OracleCommandBuilder

        'まずは欲しい物リストから削除したいアイテムをチェックし、削除

        For i = 0 To WISH_DS.Tables("wish_list").Rows.Count - 1
            ' Delete on a row loaded by Fill only marks it as deleted, so Rows.Count and the
            ' indexes stay fixed during this loop; marked rows leave the grid but stay in the
            ' table until Update.
            If WISH_DS.Tables("wish_list").Rows(i)("CHECK") = True Then
                WISH_DS.Tables("wish_list").Rows(i).Delete()
            End If
        Next

        'データベース側でも削除
        SQL = "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date from wish_list"
        SQL = SQL & " where USERNAME = :USERNAME"

        ' Reuses the load query so that OracleCommandBuilder can derive a DELETE statement for
        ' each marked row.
        OraDA = New OracleDataAdapter(SQL, con)
        OraDA.SelectCommand.Parameters.Add("USERNAME", frm_Main_Menu.Txt_UserName.Text)
        OraTX = con.BeginTransaction

        Try

            ' The builder attaches itself to OraDA and supplies the delete command when Update
            ' runs; CMD is not read after this.
            CMD = New OracleCommandBuilder(OraDA)
            ' Update sends one DELETE per marked row; a DELETE that matches no row raises
            ' DBConcurrencyException.
            OraDA.Update(WISH_DS, "wish_list")
            OraTX.Commit()
            WISH_DS.Dispose()
            StatusBar1.Text = "欲しいものリストの削除を完了しました"

        Catch ex As System.Data.DBConcurrencyException

            MsgBox("データが他のユーザーによって変更されています", MsgBoxStyle.Information)
            MsgBox("すべての変更は反映されていません", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            OraTX.Rollback()
            StatusBar1.Text = "欲しいものリストの削除中にエラーが発生しました"

        Catch ex As Oracle.DataAccess.Client.OracleException

            Dim myErrs As OracleErrorCollection = ex.Errors
            Dim j As Integer

            For j = 0 To myErrs.Count - 1
                MsgBox(myErrs.Item(j).Message, MsgBoxStyle.Critical)
            Next

            MsgBox("欲しいものリストの削除中にエラーが発生しました", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            OraTX.Rollback()
            StatusBar1.Text = "欲しいものリストの削除中にエラーが発生しました"

        End Try

        ' This runs whether or not Update succeeded. The table is emptied and re-read, so the grid
        ' shows the database state, any unsent deletions are dropped and every tick is cleared.
        WISH_DS.Clear()
        OraDA.Fill(WISH_DS, "wish_list")

        'コラム数を調べて必要なら追加
        If WISH_DS.Tables("wish_list").Columns.Count = 8 Then
            WISH_DS.Tables("wish_list").Columns.Add(New DataColumn("CHECK", GetType(Boolean)))
        End If

        For i = 0 To WISH_DS.Tables("wish_list").Rows.Count - 1
            WISH_DS.Tables("wish_list").Rows(i).BeginEdit()
            WISH_DS.Tables("wish_list").Rows(i)("CHECK") = False
            WISH_DS.Tables("wish_list").Rows(i).EndEdit()
        Next
        ' Rebinds the grid to the refilled table.
        Item_List.DataSource = WISH_DS.Tables("wish_list")

    End Sub

    ''' <summary>
    ''' Copies each ticked wish row that is not already requested into purchasing_request with
    ''' status Pending. It removes the copied rows from the wish list and saves both tables under
    ''' one transaction.
    ''' </summary>
    Private Sub Btn_Purchasing_Request_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Purchasing_Request.Click

        Dim SQL_1 As String
        Dim SQL_2 As String
        Dim i As Integer
        Dim RequestDA As OracleDataAdapter
        Dim WishDA As OracleDataAdapter
        Dim OraTX As OracleTransaction
        Dim ReqDR As DataRow
        Dim CMD_1 As OracleCommandBuilder
        Dim CMD_2 As OracleCommandBuilder

        StatusBar1.Text = "購買申請リストへ登録中です"
        ' Refresh paints the status text before the database work blocks the form.
        Me.Refresh()

        If REQUEST_DS.Tables.Count > 0 Then
            REQUEST_DS.Tables.Remove(REQUEST_DS.Tables("request_list"))
        End If

        SQL_1 = "select USERNAME, ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
        SQL_1 = SQL_1 & " where USERNAME = :USERNAME"

        RequestDA = New OracleDataAdapter(SQL_1, con)
        RequestDA.SelectCommand.Parameters.Add("USERNAME", frm_Main_Menu.Txt_UserName.Text)
        RequestDA.Fill(REQUEST_DS, "request_list")

        ' Rows.Find below needs this primary key and cannot search the table without it.
        REQUEST_DS.Tables("request_list").PrimaryKey = New DataColumn() {REQUEST_DS.Tables("request_list").Columns("ASIN")}

        For i = 0 To WISH_DS.Tables("wish_list").Rows.Count - 1
            ' Example: ticks on A, B and C, where B is already requested, give one message for B,
            ' two new request rows and two wish rows marked as deleted; B stays in the wish list.
            If WISH_DS.Tables("wish_list").Rows(i)("Check") = True Then

                ReqDR = REQUEST_DS.Tables("request_list").Rows.Find(WISH_DS.Tables("wish_list").Rows(i)("ASIN"))

                If Not ReqDR Is Nothing Then
                    MsgBox(WISH_DS.Tables("wish_list").Rows(i)("Title") & "は既に購入申請リストに登録されています", MsgBoxStyle.OKOnly + MsgBoxStyle.Information)
                Else
                    REQUEST_DR = REQUEST_DS.Tables("request_list").NewRow()
                    REQUEST_DR("USERNAME") = frm_Main_Menu.Txt_UserName.Text
                    REQUEST_DR("ASIN") = WISH_DS.Tables("wish_list").Rows(i)("ASIN")
                    REQUEST_DR("Title") = WISH_DS.Tables("wish_list").Rows(i)("Title")
                    REQUEST_DR("Author") = WISH_DS.Tables("wish_list").Rows(i)("Author")
                    REQUEST_DR("Price") = WISH_DS.Tables("wish_list").Rows(i)("Price")
                    REQUEST_DR("Manufacturer") = WISH_DS.Tables("wish_list").Rows(i)("Manufacturer")
                    REQUEST_DR("Release") = WISH_DS.Tables("wish_list").Rows(i)("Release")
                    REQUEST_DR("Category") = WISH_DS.Tables("wish_list").Rows(i)("Category")
                    ' Add_Date records when the request is made, not the date the item entered the
                    ' wish list.
                    REQUEST_DR("Add_Date") = Now()
                    REQUEST_DR("Status") = "Pending"
                    REQUEST_DS.Tables("request_list").Rows.Add(REQUEST_DR)
                    ' The row is only marked as deleted, so the indexes used by this loop stay
                    ' valid.
                    WISH_DS.Tables("wish_list").Rows(i).Delete()
                End If
            End If
        Next

        SQL_2 = "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date from wish_list"
        SQL_2 = SQL_2 & " where USERNAME = :USERNAME"

        WishDA = New OracleDataAdapter(SQL_2, con)
        WishDA.SelectCommand.Parameters.Add("USERNAME", frm_Main_Menu.Txt_UserName.Text)
        OraTX = con.BeginTransaction

        Try
            ' Request rows are inserted before wish rows are deleted, and Commit is reached only
            ' if both Update calls finish.
            CMD_1 = New OracleCommandBuilder(RequestDA)
            RequestDA.Update(REQUEST_DS, "request_list")

            CMD_2 = New OracleCommandBuilder(WishDA)
            WishDA.Update(WISH_DS, "wish_list")

            OraTX.Commit()
            REQUEST_DS.Dispose()
            WISH_DS.Dispose()
            StatusBar1.Text = "購買申請リストへの登録を完了しました"

        Catch ex As System.Data.DBConcurrencyException

            ' The failing row may be a deleted wish row, whose only readable version is Original,
            ' so Title is read from that version.
            MsgBox(ex.Row("Title", DataRowVersion.Original) & "が他のユーザーによって変更されています", MsgBoxStyle.Information)
            MsgBox("すべての変更は反映されていません", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            OraTX.Rollback()
            StatusBar1.Text = "購買申請リストの登録中にエラーが発生しました"

        Catch ex As Oracle.DataAccess.Client.OracleException

            Dim myErrs As OracleErrorCollection = ex.Errors
            Dim j As Integer

            For j = 0 To myErrs.Count - 1
                MsgBox(myErrs.Item(j).Message, MsgBoxStyle.Critical)
            Next

            MsgBox("購買申請リストの登録中にエラーが発生しました", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            OraTX.Rollback()
            StatusBar1.Text = "購買申請リストの登録中にエラーが発生しました"

        End Try

        ' The grid stays bound to this same table object, so the refilled rows and the cleared
        ' ticks appear without rebinding.
        WISH_DS.Clear()
        WishDA.Fill(WISH_DS, "wish_list")

        'コラム数を調べて必要なら追加
        If WISH_DS.Tables("wish_list").Columns.Count = 8 Then
            WISH_DS.Tables("wish_list").Columns.Add(New DataColumn("CHECK", GetType(Boolean)))
        End If

        For i = 0 To WISH_DS.Tables("wish_list").Rows.Count - 1
            WISH_DS.Tables("wish_list").Rows(i).BeginEdit()
            WISH_DS.Tables("wish_list").Rows(i)("CHECK") = False
            WISH_DS.Tables("wish_list").Rows(i).EndEdit()
        Next

    End Sub

End Class
