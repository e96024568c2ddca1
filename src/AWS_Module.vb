' Holds the state shared between the forms: the DataSets and DataRows the lists use, plus one
' reused set of Amazon web service proxy objects. Set_Item_Detail fills the lookup request held in
' these fields, calls the service and walks the returned Items and Item arrays. It appends
' Header/Value rows to the "Detail" table of DETAIL_DS, which callers then bind to a grid. Each
' call removes the previous "Detail" table rather than clearing it, so a grid already bound to the
' earlier table keeps that table object and its rows.
Imports System.Xml.Serialization

Module AWS_Module


#Region "Amazon AWS参照用クラス"
    Public AWS_DR As DataRow
    Public WISH_DR As DataRow
    Public REQUEST_DR As DataRow
    Public ACCEPT_DR As DataRow
    Public ASSET_DR As DataRow
    ''' <summary>
    ''' Holds at most one table, "Detail", which Set_Item_Detail rebuilds on every call.
    ''' </summary>
    Public DETAIL_DS As New DataSet
    ''' <summary>
    ''' Scratch row reused for every row Set_Item_Detail appends; after a call it refers to the last
    ''' row added.
    ''' </summary>
    Public DETAIL_DR As DataRow
    Public Developer_Token = "<AWS_SUBSCRIPTION_ID>"
    ''' <summary>
    ''' One proxy instance serves every call made through this module.
    ''' </summary>
    Public AWS_Search_Service As New com.amazon.webservices.AWSECommerceService

    ' 検索用インスタンス
    Public AWS_Item_Search As New com.amazon.webservices.ItemSearch
    Public AWS_Item_Search_Request As New com.amazon.webservices.ItemSearchRequest
    Public AWS_Search_Result As New com.amazon.webservices.ItemSearchResponse

    ' 詳細表示用インスタンス
    Public AWS_Item_Lookup As New com.amazon.webservices.ItemLookup
    ''' <summary>
    ''' The request object is module-level and reused, so each lookup overwrites the item id, id
    ''' type and response group set by the previous one.
    ''' </summary>
    Public AWS_Item_Lookup_Request As New com.amazon.webservices.ItemLookupRequest
    Public AWS_Lookup_Result As New com.amazon.webservices.ItemLookupResponse

    ''' <summary>
    ''' ASSET_DS receives the "asset_list" table that Assets_List fills from the database.
    ''' </summary>
    Public AWS_DS As New DataSet
    Public WISH_DS As New DataSet
    Public REQUEST_DS As New DataSet
    Public ACCEPT_DS As New DataSet
    Public ASSET_DS As New DataSet
#End Region

    ''' <summary>
    ''' Rebuilds the "Detail" table as Header/Value rows for one ASIN. Which attributes are listed
    ''' depends on the tab selected in Main.frm_Item_Search. It throws when there is no response, no
    ''' items, or a service error. The empty table is already in place by then.
    ''' </summary>
    Public Sub Set_Item_Detail(ByVal ASIN As String)

        ' The old table has to be removed before the Add below, because adding a second table
        ' named "Detail" to the same DataSet throws.
        If DETAIL_DS.Tables.Count = 0 Then
        Else
            DETAIL_DS.Tables.Remove(DETAIL_DS.Tables("Detail"))
        End If

        ' Columns are added without a type, so both hold strings and the grid shows them as text.
        DETAIL_DS.Tables.Add("Detail")
        DETAIL_DS.Tables("Detail").Columns.Add("Header")
        DETAIL_DS.Tables("Detail").Columns.Add("Value")

        AWS_Item_Lookup.SubscriptionId = Developer_Token

        ' Only the ItemAttributes group is requested, so the fields read below are the ones that
        ' group returns; the ASIN sits on the Item itself.
        AWS_Item_Lookup_Request.ResponseGroup = New String() {"ItemAttributes"}
        AWS_Item_Lookup_Request.ItemId = New String() {ASIN}
        AWS_Item_Lookup_Request.IdType = com.amazon.webservices.ItemLookupRequestIdType.ASIN
        ' The XmlSerializer leaves an enum field out of the SOAP message unless its companion
        ' Specified flag is True, so without this line IdType would not be sent.
        AWS_Item_Lookup_Request.IdTypeSpecified = True
        ' The operation takes an array of requests; here it always carries exactly one.
        AWS_Item_Lookup.Request = New com.amazon.webservices.ItemLookupRequest() {AWS_Item_Lookup_Request}
        ' Synchronous call; the caller waits here until the service answers or the call throws.
        AWS_Lookup_Result = AWS_Search_Service.ItemLookup(AWS_Item_Lookup)

        Dim _Items() As com.amazon.webservices.Items
        Dim _Item() As com.amazon.webservices.Item

        If AWS_Lookup_Result Is Nothing Then
            Throw New Exception("サーバーからの応答がありません")
        End If

        _Items = AWS_Lookup_Result.Items

        If _Items Is Nothing Then
            Throw New Exception("条件に一致する商品はありませんでした")
        End If

        ' Only the first Items element is checked, and only its first error message is reported.
        If _Items(0).Request.Errors Is Nothing = False Then
            Throw New Exception(_Items(0).Request.Errors(0).Message)
        End If

        For Each _Items_Element As com.amazon.webservices.Items In _Items
            _Item = _Items_Element.Item
            ' For each item the rows appear in a fixed order: ASIN, list price, then the fields
            ' chosen by the search form's tab.
            For Each _Element As com.amazon.webservices.Item In _Item

                If _Element.ASIN Is Nothing = False Then
                    DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                    DETAIL_DR.Item("Header") = "ASIN"
                    DETAIL_DR.Item("Value") = _Element.ASIN.ToString
                    DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)

                End If
                ' Both the price object and its formatted text must be present, since only the
                ' formatted string is shown.
                If _Element.ItemAttributes.ListPrice Is Nothing = False AndAlso _Element.ItemAttributes.ListPrice.FormattedPrice Is Nothing = False Then
                    DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                    DETAIL_DR.Item("Header") = "定価"
                    DETAIL_DR.Item("Value") = _Element.ItemAttributes.ListPrice.FormattedPrice.ToString
                    DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                End If

                ' The choice comes from the search form's selected tab even when the call starts
                ' from Assets_List. A tab other than Music, DVD or Books yields only the ASIN and
                ' price rows.
                If Main.frm_Item_Search.TabControl1.SelectedTab.Text = "Music" Then

                    If _Element.ItemAttributes.Title Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "タイトル"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.Title.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If

                    If _Element.ItemAttributes.Artist Is Nothing = False Then
                        Dim i As Integer
                        ' A multi-valued field becomes one row per value, and only the first row
                        ' carries the label. For example, artists {A, B} give ("アーティスト", A) then
                        ' (" ", B), so the grid reads as one labelled group.
                        For i = 0 To _Element.ItemAttributes.Artist.Length - 1

                            DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                            If i = 0 Then
                                DETAIL_DR.Item("Header") = "アーティスト"
                            Else
                                DETAIL_DR.Item("Header") = " "
                            End If

                            DETAIL_DR.Item("Value") = _Element.ItemAttributes.Artist(i).ToString
                            DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)

                        Next
                    End If

                    If _Element.ItemAttributes.Label Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "レーベル"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.Label.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If

                    If _Element.ItemAttributes.ReleaseDate Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "発売日"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.ReleaseDate.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If


                ElseIf Main.frm_Item_Search.TabControl1.SelectedTab.Text = "DVD" Then

                    If _Element.ItemAttributes.Title Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "タイトル"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.Title.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If

                    If _Element.ItemAttributes.Director Is Nothing = False Then
                        Dim i As Integer
                        ' Directors follow the same one-row-per-value pattern, with a blank header
                        ' after the first.
                        For i = 0 To _Element.ItemAttributes.Director.Length - 1

                            DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                            If i = 0 Then
                                DETAIL_DR.Item("Header") = "監督"
                            Else
                                DETAIL_DR.Item("Header") = " "
                            End If

                            DETAIL_DR.Item("Value") = _Element.ItemAttributes.Director(i).ToString
                            DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                        Next
                    End If

                    ' Studio is shown under the 発売元 heading.
                    If _Element.ItemAttributes.Studio Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "発売元"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.Studio.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If

                    If _Element.ItemAttributes.ReleaseDate Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "発売日"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.ReleaseDate.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If


                ElseIf Main.frm_Item_Search.TabControl1.SelectedTab.Text = "Books" Then

                    ' The book branch labels the title 書名 instead of タイトル.
                    If _Element.ItemAttributes.Title Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "書名"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.Title.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If

                    If _Element.ItemAttributes.Author Is Nothing = False Then
                        Dim i As Integer
                        For i = 0 To _Element.ItemAttributes.Author.Length - 1

                            DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                            If i = 0 Then
                                DETAIL_DR.Item("Header") = "著者"
                            Else
                                DETAIL_DR.Item("Header") = " "
                            End If

                            DETAIL_DR.Item("Value") = _Element.ItemAttributes.Author(i).ToString
                            DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                        Next
                    End If

                    If _Element.ItemAttributes.Publisher Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "出版社"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.Publisher.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If

                    ' Books use PublicationDate, while Music and DVD use ReleaseDate, but all
                    ' three show it under the same 発売日 heading.
                    If _Element.ItemAttributes.PublicationDate Is Nothing = False Then
                        DETAIL_DR = DETAIL_DS.Tables("Detail").NewRow
                        DETAIL_DR.Item("Header") = "発売日"
                        DETAIL_DR.Item("Value") = _Element.ItemAttributes.PublicationDate.ToString
                        DETAIL_DS.Tables("Detail").Rows.Add(DETAIL_DR)
                    End If
                End If

            Next

        Next

    End Sub


End Module
