' Form that turns checked book, DVD or CD criteria into one shared item search request, sends it
' to the product search web service, and either only reports the hit count or also reads every
' result page into a DataSet table shown by a list dialog. Each search button first calls a
' *_Request_Generate function, which checks the checkboxes and resets the shared request through
' Request_Initialize before filling it, and then calls Execute_Search, which sends the request and
' turns an empty or failed response into an exception. The result buttons then rebuild the Item
' table with Dataset_Initialise and fill it with Set_Search_Result, which expects
' AWS_Search_Result to still hold page 1. The request, response, DataSet and row objects are
' shared fields declared outside this class, so every step reads and overwrites the same
' instances.
Option Strict Off
Option Explicit On
Imports AWS_Example.com.amazon.webservices
Public Class Item_Search
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' Designer constructor; InitializeComponent creates the controls that every handler below
    ''' reads, so it has to run before anything else.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
#End Region

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Search-only path: runs the Books query and reports the hit count in the status bar without
    ''' building a result list.
    ''' </summary>
    Private Sub Btn_Book_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Book_Search.Click
        StatusBar1.Text = "商品を検索中です"
        ' Refresh forces a repaint so the status text shows before the blocking web service call.
        Me.Refresh()
        ' A False return means the checkbox check failed and has already shown its own message.
        If Not Book_Request_Generate() Then Exit Sub
        Try
            Execute_Search()
        Catch ex As Exception
            ' Every failure lands here, including the no-match and service-error exceptions that
            ' Execute_Search throws on purpose, and is shown with its full exception text.
            MsgBox(ex.ToString)
            StatusBar1.Text = "検索条件を入力してください"
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the book search, but with the DVD criteria and search index.
    ''' </summary>
    Private Sub Btn_DVD_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DVD_Search.Click
        StatusBar1.Text = "商品を検索中です"
        Me.Refresh()
        If Not DVD_Request_Generate() Then Exit Sub
        Try
            Execute_Search()
        Catch ex As Exception
            MsgBox(ex.ToString)
            StatusBar1.Text = "検索条件を入力してください"
        End Try

    End Sub
    ''' <summary>
    ''' Same flow for CDs, which are searched in the Music index.
    ''' </summary>
    Private Sub Btn_CD_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CD_Search.Click
        StatusBar1.Text = "商品を検索中です"
        Me.Refresh()
        If Not CD_Request_Generate() Then Exit Sub
        Try
            Execute_Search()
        Catch ex As Exception
            MsgBox(ex.ToString)
            StatusBar1.Text = "検索条件を入力してください"
        End Try

    End Sub
    ''' <summary>
    ''' Runs the Books query, then reads every result page into the Item table before opening the
    ''' list dialog.
    ''' </summary>
    Private Sub Btn_Book_Result_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Book_Result_Show.Click
        StatusBar1.Text = "商品を検索中です"
        Me.Refresh()
        If Not Book_Request_Generate() Then Exit Sub
        Try
            Execute_Search()
        Catch ex As Exception
            MsgBox(ex.ToString)
            StatusBar1.Text = "検索条件を入力してください"
            ' Without this exit the code below would index Items(0) of a missing or failed
            ' response.
            Exit Sub
        End Try

        StatusBar1.Text = "リストを作成しています"
        Me.Refresh()

        ' The table is rebuilt before rows are added so that rows from an earlier search do not
        ' stay in the list.
        Dataset_Initialise()
        Try
            Set_Search_Result("Book")
        Catch ex As Exception
            ' A failure while reading later pages is shown but does not stop the dialog; rows
            ' already added stay in the table.
            MsgBox(ex.ToString)
        End Try

        ' AWS_Search_Result still holds a good response here, because Set_Search_Result puts back
        ' the last page it read when a later page fails.
        StatusBar1.Text = AWS_Search_Result.Items(0).TotalResults & "件の商品が該当しました"
        Me.Refresh()

        ' Opens the shared list form modally; this handler does not go on until that form is
        ' closed.
        Main.frm_Items_Search_List.ShowDialog()
    End Sub

    ''' <summary>
    ''' DVD variant of the list flow; passing "DVD" makes Set_Search_Result fill Author and
    ''' Manufacturer from director and studio.
    ''' </summary>
    Private Sub Btn_DVD_Result_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DVD_Result_Show.Click
        StatusBar1.Text = "商品を検索中です"
        Me.Refresh()
        If Not DVD_Request_Generate() Then Exit Sub
        Try
            Execute_Search()
        Catch ex As Exception
            MsgBox(ex.ToString)
            StatusBar1.Text = "検索条件を入力してください"
            Exit Sub
        End Try

        StatusBar1.Text = "リストを作成しています"
        Me.Refresh()

        Dataset_Initialise()
        Try
            Set_Search_Result("DVD")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        StatusBar1.Text = AWS_Search_Result.Items(0).TotalResults & "件の商品が該当しました"
        Me.Refresh()

        Main.frm_Items_Search_List.ShowDialog()

    End Sub
    ''' <summary>
    ''' CD variant; passing "CD" makes Set_Search_Result take artist and label.
    ''' </summary>
    Private Sub Btn_CD_Result_Show_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CD_Result_Show.Click
        StatusBar1.Text = "商品を検索中です"
        Me.Refresh()
        If Not CD_Request_Generate() Then Exit Sub
        Try
            Execute_Search()
        Catch ex As Exception
            MsgBox(ex.ToString)
            StatusBar1.Text = "検索条件を入力してください"
            Exit Sub

        End Try

        StatusBar1.Text = "リストを作成しています"
        Me.Refresh()

        Dataset_Initialise()
        Try
            Set_Search_Result("CD")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        StatusBar1.Text = AWS_Search_Result.Items(0).TotalResults & "件の商品が該当しました"
        Me.Refresh()


        Main.frm_Items_Search_List.ShowDialog()
    End Sub

#Region "Private Functions"


    ''' <summary>
    ''' Puts the shared request back into a known state before each search, because the same request
    ''' object is reused and would otherwise keep the last search's criteria.
    ''' </summary>
    Private Sub Request_Initialize()

        With AWS_Item_Search
            .SubscriptionId = CStr(Developer_Token)
        End With
        ' Set_Search_Result reads item attributes, which this response group supplies.
        AWS_Item_Search_Request.ResponseGroup = New String() {"ItemAttributes"}

        ' Set_Search_Result moves ItemPage forward while paging, so it has to go back to 1 here,
        ' or the next search would start at the last page read.
        AWS_Item_Search_Request.ItemPage = "1"
        AWS_Item_Search_Request.Title = ""
        AWS_Item_Search_Request.Keywords = ""
        AWS_Item_Search_Request.Author = ""
        AWS_Item_Search_Request.Actor = ""
        AWS_Item_Search_Request.Artist = ""
        ' With the price box checked but a field left blank, the range falls back to 0 and 99999;
        ' with the box unchecked, no range is sent.
        AWS_Item_Search_Request.MinimumPrice = "0"
        AWS_Item_Search_Request.MaximumPrice = "99999"

    End Sub

    ''' <summary>
    ''' Returns False after telling the user when no book criterion is checked; otherwise fills the
    ''' shared request for the Books index and returns True.
    ''' </summary>
    Private Function Book_Request_Generate() As Boolean

        'エラーチェック
        If Chk_Book_Author.Checked = False And Chk_Book_Keyword.Checked = False _
            And Chk_Book_Price.Checked = False And Chk_Book_Title.Checked = False Then
            MsgBox("条件は最低でも１つチェックしてください", MsgBoxStyle.Information)
            StatusBar1.Text = "検索条件を入力してください"
            Return False
        End If

        ' The reset must come after validation and before the checked fields are copied in, since
        ' it blanks every text field and restores the default price range.
        Request_Initialize()

        AWS_Item_Search_Request.SearchIndex = "Books"

        ' A checked box with an empty text box still sends an empty string, the same as leaving it
        ' unchecked.
        If Chk_Book_Author.Checked = True Then AWS_Item_Search_Request.Author = Txt_Book_Author.Text
        If Chk_Book_Keyword.Checked = True Then AWS_Item_Search_Request.Keywords = Txt_Book_Keyword.Text
        If Chk_Book_Price.Checked = True Then
            'エラーチェック
            If Txt_Book_Minimum_Price.Text <> "" Then AWS_Item_Search_Request.MinimumPrice = Txt_Book_Minimum_Price.Text
            ' Example: a minimum of 500 and an empty maximum send the range 500 to 99999.
            If Txt_Book_Maximum_Price.Text <> "" Then AWS_Item_Search_Request.MaximumPrice = Txt_Book_Maximum_Price.Text
        Else
            ' Empty strings replace the defaults so that no price limit is sent.
            AWS_Item_Search_Request.MinimumPrice = ""
            AWS_Item_Search_Request.MaximumPrice = ""
        End If
        If Chk_Book_Title.Checked = True Then AWS_Item_Search_Request.Title = Txt_Book_Title.Text
        Return True

    End Function
    ''' <summary>
    ''' Same checks as the book version; the DVD form uses Actor in place of Author.
    ''' </summary>
    Private Function DVD_Request_Generate() As Boolean

        'エラーチェック
        If Chk_DVD_Keyword.Checked = False And Chk_DVD_Actor.Checked = False _
            And Chk_DVD_Price.Checked = False And Chk_DVD_Title.Checked = False Then
            MsgBox("条件は最低でも１つチェックしてください", MsgBoxStyle.Information)
            StatusBar1.Text = "検索条件を入力してください"
            Return False
        End If

        Request_Initialize()

        AWS_Item_Search_Request.SearchIndex = "DVD"

        If Chk_DVD_Actor.Checked = True Then AWS_Item_Search_Request.Actor = Txt_DVD_Actor.Text
        If Chk_DVD_Keyword.Checked = True Then AWS_Item_Search_Request.Keywords = Txt_DVD_Keyword.Text
        If Chk_DVD_Price.Checked = True Then
            If Txt_DVD_Minimum_Price.Text <> "" Then AWS_Item_Search_Request.MinimumPrice = Txt_DVD_Minimum_Price.Text
            If Txt_DVD_Maximum_Price.Text <> "" Then AWS_Item_Search_Request.MaximumPrice = Txt_DVD_Maximum_Price.Text
        Else
            AWS_Item_Search_Request.MinimumPrice = ""
            AWS_Item_Search_Request.MaximumPrice = ""
        End If
        If Chk_DVD_Title.Checked = True Then AWS_Item_Search_Request.Title = Txt_DVD_Title.Text
        Return True

    End Function

    ''' <summary>
    ''' CD version; Artist takes the place of Author and the search index is Music.
    ''' </summary>
    Private Function CD_Request_Generate() As Boolean

        'エラーチェック
        If Chk_CD_Keyword.Checked = False And Chk_CD_Artist.Checked = False _
            And Chk_CD_Price.Checked = False And Chk_CD_Title.Checked = False Then
            MsgBox("条件は最低でも１つチェックしてください", MsgBoxStyle.Information)
            StatusBar1.Text = "検索条件を入力してください"
            Return False
        End If

        Request_Initialize()
        AWS_Item_Search_Request.SearchIndex = "Music"

        If Chk_CD_Artist.Checked = True Then AWS_Item_Search_Request.Artist = Txt_CD_Artist.Text
        If Chk_CD_Keyword.Checked = True Then AWS_Item_Search_Request.Keywords = Txt_CD_Keyword.Text
        If Chk_CD_Price.Checked = True Then
            If Txt_CD_Minimum_Price.Text <> "" Then AWS_Item_Search_Request.MinimumPrice = Txt_CD_Minimum_Price.Text
            If Txt_CD_Maximum_Price.Text <> "" Then AWS_Item_Search_Request.MaximumPrice = Txt_CD_Maximum_Price.Text
        Else
            AWS_Item_Search_Request.MinimumPrice = ""
            AWS_Item_Search_Request.MaximumPrice = ""
        End If
        If Chk_CD_Title.Checked = True Then AWS_Item_Search_Request.Title = Txt_CD_Title.Text
        Return True

    End Function
    ''' <summary>
    ''' Drops the previous Item table, if there is one, and recreates it empty with a Boolean Check
    ''' column and text columns for the item fields.
    ''' </summary>
    Private Sub Dataset_Initialise()

        ' The test counts all tables, so it relies on Item being the only table ever added to
        ' AWS_DS.
        If AWS_DS.Tables.Count <> 0 Then AWS_DS.Tables.Remove(AWS_DS.Tables("Item"))     '初回は削除なし

        AWS_DS.Tables.Add("Item")
        ' Columns added by name alone default to String, so only Check needs an explicit type.
        AWS_DS.Tables("Item").Columns.Add("Check", GetType(Boolean))
        AWS_DS.Tables("Item").Columns.Add("ASIN")
        AWS_DS.Tables("Item").Columns.Add("Author")
        AWS_DS.Tables("Item").Columns.Add("Title")
        AWS_DS.Tables("Item").Columns.Add("Price")
        AWS_DS.Tables("Item").Columns.Add("Manufacturer")
        AWS_DS.Tables("Item").Columns.Add("Release")

    End Sub
    ''' <summary>
    ''' Sends the shared request, checks the response and leaves it in AWS_Search_Result; any
    ''' problem is raised as an exception for the caller to show.
    ''' </summary>
    Private Sub Execute_Search()       '検索の実施

        ' The service takes an array of requests; this one always holds exactly one.
        AWS_Item_Search.Request = New ItemSearchRequest() {AWS_Item_Search_Request}
        AWS_Search_Result = AWS_Search_Service.ItemSearch(AWS_Item_Search)

        '該当するレスポンスがない場合
        If AWS_Search_Result Is Nothing Then
            Throw New Exception("サーバーからの応答がありません")
        End If

        '該当件数がない場合
        If AWS_Search_Result.Items() Is Nothing Then
            Throw New Exception("条件に一致する商品はありませんでした")
        End If

        'エラーが発生している場合
        If AWS_Search_Result.Items(0).Request.Errors IsNot Nothing Then
            ' Only the first error message is passed on.
            Throw New Exception(AWS_Search_Result.Items(0).Request.Errors(0).Message)
        End If

        ' Each page read by Set_Search_Result passes through here too, so the count is rewritten
        ' once per page.
        StatusBar1.Text = AWS_Search_Result.Items(0).TotalResults & "件の商品が該当しました"
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Walks every result page and adds one row per item to the Item table, choosing the author,
    ''' maker and date fields by Item_type; a value other than CD, DVD or Book leaves those three
    ''' columns unset.
    ''' </summary>
    Private Sub Set_Search_Result(ByVal Item_type As String)

        ' The bound is read once, from the page-1 response the caller already holds. Example: with
        ' TotalPages 3, page 1 is used as held and pages 2 and 3 are fetched.
        For i As Integer = 1 To CInt(AWS_Search_Result.Items(0).TotalPages)     '総ページ数まで繰り返し
            If i <> 1 Then      '2枚目以降をサーバーから入手
                AWS_Item_Search_Request.ItemPage = CStr(i)
                ' A page is checked as the first one was. If it fails, the error goes to the
                ' caller, and the status keeps the count of the pages already read.
                Dim Read_Result As ItemSearchResponse = AWS_Search_Result
                Try
                    Execute_Search()
                Catch
                    AWS_Search_Result = Read_Result
                    Throw
                End Try
            End If
            '1枚目からする

            For Each AWS_Items As Items In AWS_Search_Result.Items
                For Each AWS_Item As Item In AWS_Items.Item
                    AWS_DR = AWS_DS.Tables("Item").NewRow
                    ' Every row starts unchecked.
                    AWS_DR.Item("Check") = False

                    '作者は分野でカラムが異なるため別立てチェック
                    If Item_type = "CD" Then
                        '作者はNullがありうるためチェック（仮）
                        If AWS_Item.ItemAttributes.Artist Is Nothing Then
                            AWS_DR.Item("Author") = ""
                        Else
                            ' The separator goes before each name after the first, so artists A
                            ' and B become A:B.
                            For iArtist As Integer = 0 To AWS_Item.ItemAttributes.Artist.Length - 1           '作者は1つばかりではない
                                If iArtist > 0 Then AWS_DR.Item("Author") = AWS_DR.Item("Author") & ":"
                                AWS_DR.Item("Author") = AWS_DR.Item("Author") & AWS_Item.ItemAttributes.Artist(iArtist).ToString
                            Next
                        End If
                        'Nullかもしれないためチェック（仮）
                        If AWS_Item.ItemAttributes.Label Is Nothing Then
                            AWS_DR.Item("Manufacturer") = ""
                        Else
                            AWS_DR.Item("Manufacturer") = AWS_Item.ItemAttributes.Label.ToString
                        End If
                        'もしかしたらNullなのかもしれないのでチェック
                        If AWS_Item.ItemAttributes.ReleaseDate Is Nothing Then
                            AWS_DR.Item("Release") = ""
                        Else
                            AWS_DR.Item("Release") = AWS_Item.ItemAttributes.ReleaseDate.ToString
                        End If

                    ElseIf Item_type = "DVD" Then
                        '作者はNullがありうるためチェック（仮）
                        If AWS_Item.ItemAttributes.Director Is Nothing Then
                            AWS_DR.Item("Author") = ""
                        Else
                            ' Directors are joined the same way as CD artists.
                            For iArtist As Integer = 0 To AWS_Item.ItemAttributes.Director.Length - 1           '作者は1つばかりではない
                                If iArtist > 0 Then AWS_DR.Item("Author") = AWS_DR.Item("Author") & ":"
                                AWS_DR.Item("Author") = AWS_DR.Item("Author") & AWS_Item.ItemAttributes.Director(iArtist).ToString
                            Next
                        End If
                        'もしかしたらNullなのかもしれないのでチェック
                        If AWS_Item.ItemAttributes.Studio Is Nothing Then
                            AWS_DR.Item("Manufacturer") = ""
                        Else
                            AWS_DR.Item("Manufacturer") = AWS_Item.ItemAttributes.Studio.ToString
                        End If
                        'もしかしたらNullなのかもしれないのでチェック
                        If AWS_Item.ItemAttributes.ReleaseDate Is Nothing Then
                            AWS_DR.Item("Release") = ""
                        Else
                            AWS_DR.Item("Release") = AWS_Item.ItemAttributes.ReleaseDate.ToString
                        End If

                    ElseIf Item_type = "Book" Then  '書籍のみItemAttributes.Authorがある

                        ' Books take names from Author, the maker from Publisher and the date from
                        ' PublicationDate instead of ReleaseDate.
                        If AWS_Item.ItemAttributes.Author Is Nothing Then
                            AWS_DR.Item("Author") = ""
                        Else
                            For iArtist As Integer = 0 To AWS_Item.ItemAttributes.Author.Length - 1           '作者は1つばかりではない
                                If iArtist > 0 Then AWS_DR.Item("Author") = AWS_DR.Item("Author") & ":"
                                AWS_DR.Item("Author") = AWS_DR.Item("Author") & AWS_Item.ItemAttributes.Author(iArtist).ToString
                            Next
                        End If
                        If AWS_Item.ItemAttributes.Publisher Is Nothing Then
                            AWS_DR.Item("Manufacturer") = ""
                        Else
                            AWS_DR.Item("Manufacturer") = AWS_Item.ItemAttributes.Publisher.ToString
                        End If
                        'もしかしたらNullなのかもしれないのでチェック
                        If AWS_Item.ItemAttributes.PublicationDate Is Nothing Then
                            AWS_DR.Item("Release") = ""
                        Else
                            AWS_DR.Item("Release") = AWS_Item.ItemAttributes.PublicationDate.ToString
                        End If
                    End If
                    '作者以外は全分野で同じ
                    'もしかしたらNullなのかもしれないのでチェック
                    If AWS_Item.ASIN Is Nothing Then
                        AWS_DR.Item("ASIN") = ""
                    Else
                        AWS_DR.Item("ASIN") = AWS_Item.ASIN.ToString
                    End If
                    'もしかしたらNullなのかもしれないのでチェック
                    If AWS_Item.ItemAttributes.Title Is Nothing Then
                        AWS_DR.Item("Title") = ""
                    Else
                        AWS_DR.Item("Title") = AWS_Item.ItemAttributes.Title.ToString
                    End If
                    'もしかしたらNullなのかもしれないのでチェック
                    If AWS_Item.ItemAttributes.ListPrice Is Nothing OrElse AWS_Item.ItemAttributes.ListPrice.FormattedPrice Is Nothing Then
                        AWS_DR.Item("Price") = ""
                    Else
                        ' FormattedPrice is the display text from the response, stored as is;
                        ' because the test uses OrElse, a missing ListPrice never reaches this
                        ' dereference.
                        AWS_DR.Item("Price") = AWS_Item.ItemAttributes.ListPrice.FormattedPrice.ToString
                    End If
                    ' AWS_DR is reused for every item, but each NewRow call makes a fresh row, so
                    ' rows already added are left unchanged.
                    AWS_DS.Tables.Item("Item").Rows.Add(AWS_DR)

                Next
            Next
        Next

    End Sub

#End Region

End Class
