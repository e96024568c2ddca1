' Lists the rows of the Oracle "assets" table in a grid, reading them through the shared
' connection con, with an added checkbox column per row. Details come from Set_Item_Detail in two
' ways: by double-clicking a title cell, or through the button, which handles every checked row.
' Each successful lookup opens a new Item_Detail window bound to the "Detail" table that the call
' has just built.
Imports System.Data.OleDb
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types

Public Class Assets_List

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Assets_List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '２度目以降のロード用にデータセットクリア
        If ASSET_DS.Tables.Count > 0 Then
            ' Removing the table also removes the CHECK column, so the code below adds it again
            ' after the Fill. Without the removal, Fill would merge the new rows into the old
            ' table.
            ASSET_DS.Tables.Remove(ASSET_DS.Tables("asset_list"))
        End If

        Dim Read_Assets_Command As New OracleDataAdapter( _
                        "select ASIN, Title, Author, Price, Manufacturer, Release, Category, Add_Date from assets", con)

        ' Fill creates the "asset_list" table from the eight selected columns.
        Read_Assets_Command.Fill(ASSET_DS, "asset_list")

        ' ASINをキー列に設定
        ASSET_DS.Tables("asset_list").PrimaryKey = New DataColumn() {ASSET_DS.Tables("asset_list").Columns("ASIN")}
        ' Eight means the table has just been filled and has no CHECK column yet.
        If ASSET_DS.Tables("asset_list").Columns.Count = 8 Then
            ASSET_DS.Tables("asset_list").Columns.Add(New DataColumn("CHECK", GetType(Boolean)))
        End If
        Dim i As Integer
        ' A new Boolean column holds DBNull, so each row gets an explicit False; the grid then
        ' shows an unchecked box and Btn_Show_Detail_Click compares a real Boolean.
        For i = 0 To ASSET_DS.Tables("asset_list").Rows.Count - 1
            ASSET_DS.Tables("asset_list").Rows(i).BeginEdit()
            ASSET_DS.Tables("asset_list").Rows(i).Item("CHECK") = False
            ASSET_DS.Tables("asset_list").Rows(i).EndEdit()
        Next

        ' The style is built before binding. Columns it leaves out, such as ASIN, stay in the rows
        ' but are not shown.
        Initialize_Grid_Style()

        ' DataGridにデータを表示
        Me.Item_List.DataSource = ASSET_DS.Tables("asset_list")
        Me.StatusBar1.Text = "リストを表示しました"
        Me.Refresh()
    End Sub

    Private Sub Initialize_Grid_Style()
        ' DataGridのスタイル設定
        Dim aTable As New DataGridTableStyle
        ' The DataGrid applies this style only when the MappingName matches the bound table's
        ' name.
        aTable.MappingName = "asset_list"

        Dim aCheck_Column As New DataGridBoolColumn
        aCheck_Column.MappingName = "CHECK"
        aCheck_Column.Width = 20
        aCheck_Column.AllowNull = False
        aTable.GridColumnStyles.Add(aCheck_Column)

        Dim aAuthor_Column As New DataGridTextBoxColumn
        aAuthor_Column.MappingName = "Author"
        aAuthor_Column.HeaderText = "著者／アーティスト"
        aAuthor_Column.Width = 100
        aTable.GridColumnStyles.Add(aAuthor_Column)

        Dim aTitle_Column As New DataGridTextBoxColumn
        aTitle_Column.MappingName = "Title"
        aTitle_Column.HeaderText = "タイトル"
        aTitle_Column.Width = 115
        aTable.GridColumnStyles.Add(aTitle_Column)
        Dim aTitle_DataColumn As DataGridTextBoxColumn = _
            CType(aTable.GridColumnStyles("Title"), DataGridTextBoxColumn)
        ' A double-click in the title cell's edit box opens details; the handler finds the row
        ' from the grid's current position, not from the sender.
        AddHandler aTitle_DataColumn.TextBox.DoubleClick, AddressOf Show_Item_Detail

        Dim aPrice_Column As New DataGridTextBoxColumn
        aPrice_Column.MappingName = "Price"
        aPrice_Column.HeaderText = "価格"
        aPrice_Column.Width = 60
        aTable.GridColumnStyles.Add(aPrice_Column)

        Dim aManufacturer_Column As New DataGridTextBoxColumn
        aManufacturer_Column.MappingName = "Manufacturer"
        aManufacturer_Column.HeaderText = "出版社／発売元"
        aManufacturer_Column.Width = 100
        aTable.GridColumnStyles.Add(aManufacturer_Column)

        Dim aRelease_Column As New DataGridTextBoxColumn
        aRelease_Column.MappingName = "Release"
        aRelease_Column.HeaderText = "発売日"
        aRelease_Column.Width = 70
        aTable.GridColumnStyles.Add(aRelease_Column)

        Dim aCategory_Column As New DataGridTextBoxColumn
        aCategory_Column.MappingName = "Category"
        aCategory_Column.HeaderText = "カテゴリ"
        aCategory_Column.Width = 50
        aTable.GridColumnStyles.Add(aCategory_Column)

        Dim aAdd_Date_Column As New DataGridTextBoxColumn
        aAdd_Date_Column.MappingName = "Add_Date"
        aAdd_Date_Column.HeaderText = "登録日"
        aAdd_Date_Column.Width = 70
        aTable.GridColumnStyles.Add(aAdd_Date_Column)

        ' Clearing first keeps a reload from adding a second style with the same MappingName,
        ' which the collection would reject.
        Me.Item_List.TableStyles.Clear()

        Me.Item_List.TableStyles.Add(aTable)

    End Sub

    Private Sub Show_Item_Detail(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Manager は、DataSource と DataMember のペアで決定される
        Dim aManager As BindingManagerBase = Item_List.BindingContext(Item_List.DataSource, Item_List.DataMember)

        ' The cast holds because the grid is bound directly to a DataTable, whose rows it exposes
        ' as DataRowView.
        Dim aView As DataRowView = CType(aManager.Current, DataRowView)
        Dim aRow As DataRow = aView.Row

        Try
            ' The ASIN column value is passed as an Object and converted to the String parameter
            ' implicitly.
            Set_Item_Detail(aRow.Item("ASIN"))
        Catch ex As Exception
            ' On any failure the full exception text is shown and no window opens.
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        ' The window is created only after the "Detail" table has been rebuilt for this ASIN.
        Dim aItem_Detail As New Item_Detail
        aItem_Detail.Show()
        aItem_Detail.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
        aItem_Detail.Refresh()

    End Sub

    Private Sub Btn_Show_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Show_Detail.Click
        Dim i As Integer
        ' Every checked row opens its own window. Set_Item_Detail replaces the table instead of
        ' clearing it, so each window keeps the rows for its own ASIN.
        For i = 0 To ASSET_DS.Tables("asset_list").Rows.Count - 1
            If ASSET_DS.Tables("asset_list").Rows(i).Item("CHECK") = True Then
                Try
                    Set_Item_Detail(ASSET_DS.Tables("asset_list").Rows(i).Item("ASIN"))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    ' A failed lookup skips only that row; the remaining checked rows are still
                    ' processed.
                    Continue For
                End Try

                Dim aItem_Detail As New Item_Detail
                aItem_Detail.Show()
                aItem_Detail.Item_Detail_View.DataSource = DETAIL_DS.Tables("Detail")
                aItem_Detail.Refresh()
            End If
        Next
    End Sub
End Class
