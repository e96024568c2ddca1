' Lists pending purchase requests and lets the user tick rows to view details, accept them or
' reject them. The shared DataSet AWS_Module.ACCEPT_DS holds the "accept_list" table, with an
' extra CHECK column that the grid shows as a tick box. Accepting copies ticked rows into
' AWS_Module.ASSET_DS "asset_list" and sets their Status. Rejecting sets Status only. Both then
' push changes through command builders between BeginTransaction and Commit, and refill the list
' from the database. Detail views call AWS_Module.Set_Item_Detail and then bind an Item_Detail
' window to DETAIL_DS "Detail".
Partial Public Class Accept_Task_List

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the pending requests into ACCEPT_DS, adds and clears the tick column, then styles and
    ''' binds the grid.
    ''' </summary>
    Private Sub Accept_Task_List_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String
        Dim oda As Oracle.DataAccess.Client.OracleDataAdapter
        Dim intX As Integer
        Dim aPkey(1) As DataColumn

        ' Dropping the old table lets Fill rebuild its schema and key from scratch, so rows that
        ' are no longer pending do not stay in the list.
        If AWS_Module.ACCEPT_DS.Tables.Count > 0 Then
            AWS_Module.ACCEPT_DS.Tables.Remove(AWS_Module.ACCEPT_DS.Tables("accept_list"))
        End If

        strSQL = "select USERNAME, ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
        strSQL &= " where STATUS = 'Pending'"
        oda = New Oracle.DataAccess.Client.OracleDataAdapter(strSQL, Database_Module.con)
        oda.Fill(AWS_Module.ACCEPT_DS, "accept_list")
        With AWS_Module.ACCEPT_DS.Tables("accept_list")
            ' The key is the applicant and the ASIN, as in the database, so two users may each
            ' have a pending request for the same item.
            aPkey(0) = AWS_Module.ACCEPT_DS.Tables("accept_list").Columns("ASIN")
            aPkey(1) = AWS_Module.ACCEPT_DS.Tables("accept_list").Columns("USERNAME")
            .PrimaryKey = aPkey
        End With

        ' The select returns 10 columns, so CHECK becomes the 11th; the count test adds it only
        ' when it is not already there.
        If AWS_Module.ACCEPT_DS.Tables("accept_list").Columns.Count = 10 Then
            AWS_Module.ACCEPT_DS.Tables("accept_list").Columns.Add(New DataColumn("CHECK", GetType(System.Boolean)))
        End If
        ' Gives every row a definite False so each tick box starts unticked and the later "= True"
        ' tests compare a Boolean value.
        For intX = 0 To AWS_Module.ACCEPT_DS.Tables("accept_list").Rows.Count - 1
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).BeginEdit()
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("CHECK") = False
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).EndEdit()
        Next

        ' The style is registered before the DataSource is set, so the grid picks it up when it
        ' binds the table.
        Call Initialize_Grid_Style()
        Item_List.DataSource = AWS_Module.ACCEPT_DS.Tables("accept_list")
        StatusBar1.Text = "リストを表示しました"
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the one table style the grid uses. Only the columns added here are displayed, so ASIN
    ''' and Status are loaded but never shown.
    ''' </summary>
    Private Sub Initialize_Grid_Style()
        Dim myGridTableStyle As New DataGridTableStyle
        Dim aPriceColumn As DataGridTextBoxColumn
        Dim aCategoryColumn As DataGridTextBoxColumn
        Dim aTitleColumn As DataGridTextBoxColumn

        ' Set the MappingName of the table style
        ' to the name of the DataTable.
        myGridTableStyle.MappingName = "accept_list"

        ' AllowNull = False limits the tick box to two states, with no indeterminate one, matching
        ' the False written into every row at load.
        Dim aBoolCol As New DataGridBoolColumn

        aBoolCol.MappingName = "CHECK"
        aBoolCol.Width = 20
        aBoolCol.AllowNull = False
        myGridTableStyle.GridColumnStyles.Add(aBoolCol)

        Dim aDateAddColumn As New DataGridTextBoxColumn
        aDateAddColumn.MappingName = "Add_Date"
        aDateAddColumn.HeaderText = "登録日"
        aDateAddColumn.Width = 70
        myGridTableStyle.GridColumnStyles.Add(aDateAddColumn)

        Dim aNameColumn As New DataGridTextBoxColumn
        aNameColumn.MappingName = "USERNAME"
        aNameColumn.HeaderText = "申請者"
        aNameColumn.Width = 55
        myGridTableStyle.GridColumnStyles.Add(aNameColumn)

        aTitleColumn = New DataGridTextBoxColumn
        aTitleColumn.MappingName = "Title"
        aTitleColumn.HeaderText = "タイトル"
        aTitleColumn.Width = 100
        myGridTableStyle.GridColumnStyles.Add(aTitleColumn)
        ' Reads the Title style back and hooks its editing TextBox, so double-clicking a title
        ' cell opens the detail window for that row.
        With CType(myGridTableStyle.GridColumnStyles("Title"), DataGridTextBoxColumn)
            Dim tBox As TextBox = .TextBox
            AddHandler tBox.DoubleClick, AddressOf Show_Item_Detail
        End With

        Dim aAuthColumn As New DataGridTextBoxColumn
        aAuthColumn.MappingName = "Author"
        aAuthColumn.HeaderText = "著者／アーティスト"
        aAuthColumn.Width = 100
        myGridTableStyle.GridColumnStyles.Add(aAuthColumn)

        aPriceColumn = New DataGridTextBoxColumn
        aPriceColumn.MappingName = "Price"
        aPriceColumn.HeaderText = "価格"
        aPriceColumn.Width = 60
        myGridTableStyle.GridColumnStyles.Add(aPriceColumn)

        Dim aMKColumn As New DataGridTextBoxColumn
        aMKColumn.MappingName = "Manufacturer"
        aMKColumn.HeaderText = "出版社／発売元"
        aMKColumn.Width = 100
        myGridTableStyle.GridColumnStyles.Add(aMKColumn)

        Dim aDateRColumn As New DataGridTextBoxColumn
        aDateRColumn.MappingName = "Release"
        aDateRColumn.HeaderText = "発売日"
        aDateRColumn.Width = 70
        myGridTableStyle.GridColumnStyles.Add(aDateRColumn)

        aCategoryColumn = New DataGridTextBoxColumn
        aCategoryColumn.MappingName = "Category"
        aCategoryColumn.HeaderText = "カテゴリ"
        aCategoryColumn.Width = 50
        myGridTableStyle.GridColumnStyles.Add(aCategoryColumn)

        ' Clearing first keeps the collection from holding a second style with the same
        ' "accept_list" mapping name if this runs again.
        Item_List.TableStyles.Clear()
        Item_List.TableStyles.Add(myGridTableStyle)

    End Sub

    ''' <summary>
    ''' Uses the grid's current row, not the ticked rows. If the lookup fails, the error is shown
    ''' and no window opens.
    ''' </summary>
    Private Sub Show_Item_Detail(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The BindingManagerBase for this source and member tracks the grid's selected row, and
        ' Current is a DataRowView because the source is a DataTable.
        Dim aBindingMng As BindingManagerBase = Me.Item_List.BindingContext(Me.Item_List.DataSource, Me.Item_List.DataMember)
        Dim aRowView As DataRowView = CType(aBindingMng.Current, DataRowView)
        Dim aRow As DataRow = aRowView.Row

        Try
            Call AWS_Module.Set_Item_Detail(CStr(aRow.Item("ASIN")))
        Catch ex As Exception
            MsgBox(ex.ToString())
            Exit Sub
        End Try

        ' The window is shown first and is then bound to the Detail table that Set_Item_Detail has
        ' just prepared.
        Dim aDetailForm As New Item_Detail
        aDetailForm.Show()
        aDetailForm.Item_Detail_View.DataSource = AWS_Module.DETAIL_DS.Tables("Detail")
        aDetailForm.Refresh()
    End Sub

    ''' <summary>
    ''' Opens one detail window for each ticked row, in table order. If one lookup fails, its error
    ''' is shown and the loop moves on to the next row.
    ''' </summary>
    Private Sub Btn_Show_Detail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Show_Detail.Click
        Dim intX As Integer
        For intX = 0 To AWS_Module.ACCEPT_DS.Tables("accept_list").Rows.Count - 1
            If AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("CHECK") = True Then
                Try
                    Call AWS_Module.Set_Item_Detail(CStr(AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("ASIN")))
                Catch ex As Exception
                    MsgBox(ex.ToString())
                    Continue For
                End Try

                Dim aDetailForm As New Item_Detail
                aDetailForm.Show()
                aDetailForm.Item_Detail_View.DataSource = AWS_Module.DETAIL_DS.Tables("Detail")
                aDetailForm.Refresh()
            End If
        Next
    End Sub

    Private Sub Btn_Accept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Accept.Click
        ' Refresh paints the status text before the database work blocks the UI.
        StatusBar1.Text = "チェックされた商品の承認中です"
        Me.Refresh()

        Dim strSQL As String
        Dim oda As Oracle.DataAccess.Client.OracleDataAdapter
        Dim intX As Integer

        ' The asset table is reloaded on each accept, so rows added locally by an earlier
        ' rolled-back attempt are discarded.
        If AWS_Module.ASSET_DS.Tables.Count > 0 Then
            AWS_Module.ASSET_DS.Tables.Remove(AWS_Module.ASSET_DS.Tables("asset_list"))
        End If

        ' The whole assets table is read so that ownership can be checked locally by ASIN with
        ' Rows.Find.
        strSQL = "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date from assets"
        oda = New Oracle.DataAccess.Client.OracleDataAdapter(strSQL, Database_Module.con)
        oda.Fill(AWS_Module.ASSET_DS, "asset_list")
        With AWS_Module.ASSET_DS.Tables("asset_list")
            ' The key is ASIN alone, unlike the request key, so one asset row covers every
            ' applicant's request for that item.
            Dim aPkey(0) As DataColumn
            aPkey(0) = AWS_Module.ASSET_DS.Tables("asset_list").Columns("ASIN")
            .PrimaryKey = aPkey
        End With

        For intX = 0 To AWS_Module.ACCEPT_DS.Tables("accept_list").Rows.Count - 1
            If AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("CHECK") = True Then
                ' If two users both have ticked requests for one ASIN, the first adds an asset row
                ' and is set to Accept. The second then finds that row, so its user gets the
                ' already-purchased message and the request stays Pending.
                Dim tmpRow As DataRow = AWS_Module.ASSET_DS.Tables("asset_list").Rows.Find(AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("ASIN"))
                If Not tmpRow Is Nothing Then
                    MsgBox(AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Title") & "は既に購入しています", MsgBoxStyle.Information)
                Else
                    AWS_Module.ASSET_DR = AWS_Module.ASSET_DS.Tables("asset_list").NewRow()
                    AWS_Module.ASSET_DR.Item("ASIN") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("ASIN")
                    AWS_Module.ASSET_DR.Item("Title") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Title")
                    AWS_Module.ASSET_DR.Item("Author") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Author")
                    AWS_Module.ASSET_DR.Item("Price") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Price")
                    AWS_Module.ASSET_DR.Item("Manufacturer") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Manufacturer")
                    AWS_Module.ASSET_DR.Item("Release") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Release")
                    AWS_Module.ASSET_DR.Item("Category") = AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Category")
                    ' The asset's date is the approval time, not the request's Add_Date.
                    AWS_Module.ASSET_DR.Item("Add_Date") = Now
                    AWS_Module.ASSET_DS.Tables("asset_list").Rows.Add(AWS_Module.ASSET_DR)

                    ' Changing Status marks the row modified, so the request-table Update writes
                    ' it; skipped rows keep Pending.
                    AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Status") = "Accept"
                End If
            End If
        Next

        ' Uses the same select as the load, so the command builder derives the update for
        ' purchasing_request from these columns.
        strSQL = "select USERNAME, ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
        strSQL &= " where STATUS = 'Pending'"
        Dim oda2 As New Oracle.DataAccess.Client.OracleDataAdapter(strSQL, Database_Module.con)
        Dim trans As Oracle.DataAccess.Client.OracleTransaction = Database_Module.con.BeginTransaction

        Try
            ' The builder is never referenced again; constructing it attaches it to oda2 so that
            ' Update can generate its commands.
            Dim builder As Oracle.DataAccess.Client.OracleCommandBuilder = New Oracle.DataAccess.Client.OracleCommandBuilder(oda2)

            ' Requests are written first and assets second. Commit runs only after both succeed,
            ' so a failure in either goes to the rollback.
            oda2.Update(AWS_Module.ACCEPT_DS, "accept_list")
            ' Reuses the adapter from the assets select, so the builder derives the INSERT for the
            ' newly added asset rows.
            Dim builder2 As Oracle.DataAccess.Client.OracleCommandBuilder = New Oracle.DataAccess.Client.OracleCommandBuilder(oda)
            oda.Update(AWS_Module.ASSET_DS, "asset_list")

            trans.Commit()
            AWS_Module.ACCEPT_DS.Dispose()
            StatusBar1.Text = "購入申請リストの承認を完了しました"
        Catch ex As System.Data.DBConcurrencyException
            MsgBox("データが他のユーザーによって変更されています", MsgBoxStyle.Information)
            MsgBox("すべての変更は反映されていません", MsgBoxStyle.Exclamation)
            trans.Rollback()
            StatusBar1.Text = "購入申請リストの承認中にエラーが発生しました"
        Catch ex2 As Oracle.DataAccess.Client.OracleException
            Dim oraClientErrs As Oracle.DataAccess.Client.OracleErrorCollection
            oraClientErrs = ex2.Errors
            Dim j As Integer
            For j = 0 To oraClientErrs.Count - 1
                MsgBox(oraClientErrs(j).Message, MsgBoxStyle.Critical)
            Next
            MsgBox("購入申請リストの承認中にエラーが発生しました", MsgBoxStyle.Exclamation)
            trans.Rollback()
            StatusBar1.Text = "購入申請リストの承認中にエラーが発生しました"
        End Try

        ' The list is refilled whether the write succeeded or failed. Clear empties the rows but
        ' keeps the schema, key and CHECK column, so Fill reloads only rows still Pending and the
        ' bound grid shows them.
        AWS_Module.ACCEPT_DS.Clear()

        oda2.Fill(AWS_Module.ACCEPT_DS, "accept_list")

        ' After Clear the table already has 11 columns, so this test normally skips the add; the
        ' loop below resets every tick to False.
        If AWS_Module.ACCEPT_DS.Tables("accept_list").Columns.Count = 10 Then
            AWS_Module.ACCEPT_DS.Tables("accept_list").Columns.Add(New DataColumn("CHECK", GetType(System.Boolean)))
        End If
        For intX = 0 To AWS_Module.ACCEPT_DS.Tables("accept_list").Rows.Count - 1
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).BeginEdit()
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("CHECK") = False
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Marks ticked requests as Reject with no asset check, then writes, commits or rolls back, and
    ''' refills exactly as the accept path does.
    ''' </summary>
    Private Sub Btn_Reject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Reject.Click
        StatusBar1.Text = "チェックされた商品の却下中です"
        Me.Refresh()
        Dim intX As Integer

        For intX = 0 To AWS_Module.ACCEPT_DS.Tables("accept_list").Rows.Count - 1
            If AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("CHECK") = True Then
                AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("Status") = "Reject"
            End If
        Next

        Dim strSQL As String = "select USERNAME, ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date, Status from purchasing_request"
        strSQL &= " where STATUS = 'Pending'"
        ' Only the request table is written here, through a builder derived from the same
        ' pending-request select.
        Dim oda2 As New Oracle.DataAccess.Client.OracleDataAdapter(strSQL, Database_Module.con)
        Dim trans As Oracle.DataAccess.Client.OracleTransaction = Database_Module.con.BeginTransaction

        Try
            Dim builder As Oracle.DataAccess.Client.OracleCommandBuilder = New Oracle.DataAccess.Client.OracleCommandBuilder(oda2)

            oda2.Update(AWS_Module.ACCEPT_DS, "accept_list")

            trans.Commit()
            AWS_Module.ACCEPT_DS.Dispose()
            StatusBar1.Text = "購入申請リストの却下を完了しました"
        Catch ex As System.Data.DBConcurrencyException
            MsgBox("データが他のユーザーによって変更されています", MsgBoxStyle.Information)
            MsgBox("すべての変更は反映されていません", MsgBoxStyle.Exclamation)
            trans.Rollback()
            StatusBar1.Text = "購入申請リストの却下中にエラーが発生しました"
        Catch ex2 As Oracle.DataAccess.Client.OracleException
            Dim oraClientErrs As Oracle.DataAccess.Client.OracleErrorCollection
            oraClientErrs = ex2.Errors
            Dim j As Integer
            For j = 0 To oraClientErrs.Count - 1
                MsgBox(oraClientErrs(j).Message, MsgBoxStyle.Critical)
            Next
            MsgBox("購入申請リストの却下中にエラーが発生しました", MsgBoxStyle.Exclamation)
            trans.Rollback()
            StatusBar1.Text = "購入申請リストの却下中にエラーが発生しました"
        End Try

        ' The same refill as after accepting; the CHECK column kept by Clear means only the reset
        ' loop below takes effect.
        AWS_Module.ACCEPT_DS.Clear()
        oda2.Fill(AWS_Module.ACCEPT_DS, "accept_list")

        If AWS_Module.ACCEPT_DS.Tables("accept_list").Columns.Count = 10 Then
            AWS_Module.ACCEPT_DS.Tables("accept_list").Columns.Add(New DataColumn("CHECK", GetType(System.Boolean)))
        End If
        For intX = 0 To AWS_Module.ACCEPT_DS.Tables("accept_list").Rows.Count - 1
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).BeginEdit()
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).Item("CHECK") = False
            AWS_Module.ACCEPT_DS.Tables("accept_list").Rows(intX).EndEdit()
        Next
    End Sub
End Class
