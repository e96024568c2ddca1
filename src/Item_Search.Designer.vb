Option Strict Off
Option Explicit On
Partial Class Item_Search
	'Form は dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Btn_Close As System.Windows.Forms.Button
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	Friend WithEvents Books_Search As System.Windows.Forms.TabPage
	Friend WithEvents DVD_Search As System.Windows.Forms.TabPage
	' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'　　　　変更には Windows フォーム デザイナを使用してください。
	'　　　　コード エディタを使って変更しないで下さい。
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Txt_Book_Title As System.Windows.Forms.TextBox
	Friend WithEvents Txt_Book_Author As System.Windows.Forms.TextBox
	Friend WithEvents Txt_Book_Keyword As System.Windows.Forms.TextBox
	Friend WithEvents Btn_Book_Search As System.Windows.Forms.Button
	Friend WithEvents Chk_Book_Title As System.Windows.Forms.CheckBox
	Friend WithEvents Chk_Book_Author As System.Windows.Forms.CheckBox
	Friend WithEvents Chk_Book_Keyword As System.Windows.Forms.CheckBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Btn_DVD_Search As System.Windows.Forms.Button
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Chk_CD_Price As System.Windows.Forms.CheckBox
	Friend WithEvents Txt_CD_Maximum_Price As System.Windows.Forms.TextBox
	Friend WithEvents Txt_CD_Minimum_Price As System.Windows.Forms.TextBox
	Friend WithEvents Chk_CD_Keyword As System.Windows.Forms.CheckBox
	Friend WithEvents Chk_CD_Artist As System.Windows.Forms.CheckBox
	Friend WithEvents Chk_CD_Title As System.Windows.Forms.CheckBox
	Friend WithEvents Btn_CD_Search As System.Windows.Forms.Button
	Friend WithEvents Txt_CD_Keyword As System.Windows.Forms.TextBox
	Friend WithEvents Txt_CD_Artist As System.Windows.Forms.TextBox
	Friend WithEvents Txt_CD_Title As System.Windows.Forms.TextBox
	Friend WithEvents Txt_DVD_Keyword As System.Windows.Forms.TextBox
    Friend WithEvents Btn_DVD_Result_Show As System.Windows.Forms.Button
    Friend WithEvents Btn_Book_Result_Show As System.Windows.Forms.Button
    Friend WithEvents Btn_CD_Result_Show As System.Windows.Forms.Button
    Friend WithEvents Txt_Book_Minimum_Price As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_Book_Maximum_Price As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Chk_Book_Price As System.Windows.Forms.CheckBox
    Friend WithEvents CD_Search As System.Windows.Forms.TabPage
    Friend WithEvents Chk_DVD_Price As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Txt_DVD_Maximum_Price As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DVD_Minimum_Price As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Chk_DVD_Keyword As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_DVD_Actor As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_DVD_Title As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_DVD_Actor As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DVD_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Books_Search = New System.Windows.Forms.TabPage
        Me.Btn_Book_Result_Show = New System.Windows.Forms.Button
        Me.Chk_Book_Price = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Txt_Book_Maximum_Price = New System.Windows.Forms.TextBox
        Me.Txt_Book_Minimum_Price = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Chk_Book_Keyword = New System.Windows.Forms.CheckBox
        Me.Chk_Book_Author = New System.Windows.Forms.CheckBox
        Me.Chk_Book_Title = New System.Windows.Forms.CheckBox
        Me.Btn_Book_Search = New System.Windows.Forms.Button
        Me.Txt_Book_Keyword = New System.Windows.Forms.TextBox
        Me.Txt_Book_Author = New System.Windows.Forms.TextBox
        Me.Txt_Book_Title = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CD_Search = New System.Windows.Forms.TabPage
        Me.Btn_CD_Result_Show = New System.Windows.Forms.Button
        Me.Chk_CD_Price = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Txt_CD_Maximum_Price = New System.Windows.Forms.TextBox
        Me.Txt_CD_Minimum_Price = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Chk_CD_Keyword = New System.Windows.Forms.CheckBox
        Me.Chk_CD_Artist = New System.Windows.Forms.CheckBox
        Me.Chk_CD_Title = New System.Windows.Forms.CheckBox
        Me.Btn_CD_Search = New System.Windows.Forms.Button
        Me.Txt_CD_Keyword = New System.Windows.Forms.TextBox
        Me.Txt_CD_Artist = New System.Windows.Forms.TextBox
        Me.Txt_CD_Title = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.DVD_Search = New System.Windows.Forms.TabPage
        Me.Chk_DVD_Price = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Txt_DVD_Maximum_Price = New System.Windows.Forms.TextBox
        Me.Txt_DVD_Minimum_Price = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Chk_DVD_Keyword = New System.Windows.Forms.CheckBox
        Me.Chk_DVD_Actor = New System.Windows.Forms.CheckBox
        Me.Chk_DVD_Title = New System.Windows.Forms.CheckBox
        Me.Btn_DVD_Search = New System.Windows.Forms.Button
        Me.Txt_DVD_Keyword = New System.Windows.Forms.TextBox
        Me.Txt_DVD_Actor = New System.Windows.Forms.TextBox
        Me.Txt_DVD_Title = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Btn_DVD_Result_Show = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.TabControl1.SuspendLayout()
        Me.Books_Search.SuspendLayout()
        Me.CD_Search.SuspendLayout()
        Me.DVD_Search.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(376, 176)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.TabIndex = 11
        Me.Btn_Close.Text = "閉じる"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Books_Search)
        Me.TabControl1.Controls.Add(Me.CD_Search)
        Me.TabControl1.Controls.Add(Me.DVD_Search)
        Me.TabControl1.Location = New System.Drawing.Point(4, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(448, 168)
        Me.TabControl1.TabIndex = 4
        '
        'Books_Search
        '
        Me.Books_Search.Controls.Add(Me.Btn_Book_Result_Show)
        Me.Books_Search.Controls.Add(Me.Chk_Book_Price)
        Me.Books_Search.Controls.Add(Me.Label6)
        Me.Books_Search.Controls.Add(Me.Txt_Book_Maximum_Price)
        Me.Books_Search.Controls.Add(Me.Txt_Book_Minimum_Price)
        Me.Books_Search.Controls.Add(Me.Label5)
        Me.Books_Search.Controls.Add(Me.Chk_Book_Keyword)
        Me.Books_Search.Controls.Add(Me.Chk_Book_Author)
        Me.Books_Search.Controls.Add(Me.Chk_Book_Title)
        Me.Books_Search.Controls.Add(Me.Btn_Book_Search)
        Me.Books_Search.Controls.Add(Me.Txt_Book_Keyword)
        Me.Books_Search.Controls.Add(Me.Txt_Book_Author)
        Me.Books_Search.Controls.Add(Me.Txt_Book_Title)
        Me.Books_Search.Controls.Add(Me.Label4)
        Me.Books_Search.Controls.Add(Me.Label3)
        Me.Books_Search.Controls.Add(Me.Label2)
        Me.Books_Search.Location = New System.Drawing.Point(4, 21)
        Me.Books_Search.Name = "Books_Search"
        Me.Books_Search.Size = New System.Drawing.Size(440, 143)
        Me.Books_Search.TabIndex = 1
        Me.Books_Search.Text = "Books"
        '
        'Btn_Book_Result_Show
        '
        Me.Btn_Book_Result_Show.Location = New System.Drawing.Point(352, 112)
        Me.Btn_Book_Result_Show.Name = "Btn_Book_Result_Show"
        Me.Btn_Book_Result_Show.TabIndex = 14
        Me.Btn_Book_Result_Show.Text = "結果を表示"
        '
        'Chk_Book_Price
        '
        Me.Chk_Book_Price.Location = New System.Drawing.Point(24, 80)
        Me.Chk_Book_Price.Name = "Chk_Book_Price"
        Me.Chk_Book_Price.Size = New System.Drawing.Size(16, 24)
        Me.Chk_Book_Price.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(256, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_Book_Maximum_Price
        '
        Me.Txt_Book_Maximum_Price.Location = New System.Drawing.Point(280, 80)
        Me.Txt_Book_Maximum_Price.Name = "Txt_Book_Maximum_Price"
        Me.Txt_Book_Maximum_Price.Size = New System.Drawing.Size(144, 19)
        Me.Txt_Book_Maximum_Price.TabIndex = 9
        Me.Txt_Book_Maximum_Price.Text = ""
        '
        'Txt_Book_Minimum_Price
        '
        Me.Txt_Book_Minimum_Price.Location = New System.Drawing.Point(112, 80)
        Me.Txt_Book_Minimum_Price.Name = "Txt_Book_Minimum_Price"
        Me.Txt_Book_Minimum_Price.Size = New System.Drawing.Size(136, 19)
        Me.Txt_Book_Minimum_Price.TabIndex = 8
        Me.Txt_Book_Minimum_Price.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(40, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "価格"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Chk_Book_Keyword
        '
        Me.Chk_Book_Keyword.Location = New System.Drawing.Point(24, 56)
        Me.Chk_Book_Keyword.Name = "Chk_Book_Keyword"
        Me.Chk_Book_Keyword.Size = New System.Drawing.Size(16, 24)
        Me.Chk_Book_Keyword.TabIndex = 3
        '
        'Chk_Book_Author
        '
        Me.Chk_Book_Author.Location = New System.Drawing.Point(24, 32)
        Me.Chk_Book_Author.Name = "Chk_Book_Author"
        Me.Chk_Book_Author.Size = New System.Drawing.Size(16, 24)
        Me.Chk_Book_Author.TabIndex = 2
        '
        'Chk_Book_Title
        '
        Me.Chk_Book_Title.Location = New System.Drawing.Point(24, 8)
        Me.Chk_Book_Title.Name = "Chk_Book_Title"
        Me.Chk_Book_Title.Size = New System.Drawing.Size(16, 24)
        Me.Chk_Book_Title.TabIndex = 1
        '
        'Btn_Book_Search
        '
        Me.Btn_Book_Search.Location = New System.Drawing.Point(272, 112)
        Me.Btn_Book_Search.Name = "Btn_Book_Search"
        Me.Btn_Book_Search.TabIndex = 10
        Me.Btn_Book_Search.Text = "検索開始"
        '
        'Txt_Book_Keyword
        '
        Me.Txt_Book_Keyword.Location = New System.Drawing.Point(112, 56)
        Me.Txt_Book_Keyword.Name = "Txt_Book_Keyword"
        Me.Txt_Book_Keyword.Size = New System.Drawing.Size(312, 19)
        Me.Txt_Book_Keyword.TabIndex = 7
        Me.Txt_Book_Keyword.Text = ""
        '
        'Txt_Book_Author
        '
        Me.Txt_Book_Author.Location = New System.Drawing.Point(112, 32)
        Me.Txt_Book_Author.Name = "Txt_Book_Author"
        Me.Txt_Book_Author.Size = New System.Drawing.Size(312, 19)
        Me.Txt_Book_Author.TabIndex = 6
        Me.Txt_Book_Author.Text = ""
        '
        'Txt_Book_Title
        '
        Me.Txt_Book_Title.Location = New System.Drawing.Point(112, 8)
        Me.Txt_Book_Title.Name = "Txt_Book_Title"
        Me.Txt_Book_Title.Size = New System.Drawing.Size(312, 19)
        Me.Txt_Book_Title.TabIndex = 5
        Me.Txt_Book_Title.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "キーワード"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "書名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "著者"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CD_Search
        '
        Me.CD_Search.Controls.Add(Me.Btn_CD_Result_Show)
        Me.CD_Search.Controls.Add(Me.Chk_CD_Price)
        Me.CD_Search.Controls.Add(Me.Label12)
        Me.CD_Search.Controls.Add(Me.Txt_CD_Maximum_Price)
        Me.CD_Search.Controls.Add(Me.Txt_CD_Minimum_Price)
        Me.CD_Search.Controls.Add(Me.Label13)
        Me.CD_Search.Controls.Add(Me.Chk_CD_Keyword)
        Me.CD_Search.Controls.Add(Me.Chk_CD_Artist)
        Me.CD_Search.Controls.Add(Me.Chk_CD_Title)
        Me.CD_Search.Controls.Add(Me.Btn_CD_Search)
        Me.CD_Search.Controls.Add(Me.Txt_CD_Keyword)
        Me.CD_Search.Controls.Add(Me.Txt_CD_Artist)
        Me.CD_Search.Controls.Add(Me.Txt_CD_Title)
        Me.CD_Search.Controls.Add(Me.Label14)
        Me.CD_Search.Controls.Add(Me.Label15)
        Me.CD_Search.Controls.Add(Me.Label16)
        Me.CD_Search.Location = New System.Drawing.Point(4, 21)
        Me.CD_Search.Name = "CD_Search"
        Me.CD_Search.Size = New System.Drawing.Size(440, 143)
        Me.CD_Search.TabIndex = 3
        Me.CD_Search.Text = "Music"
        '
        'Btn_CD_Result_Show
        '
        Me.Btn_CD_Result_Show.Location = New System.Drawing.Point(352, 112)
        Me.Btn_CD_Result_Show.Name = "Btn_CD_Result_Show"
        Me.Btn_CD_Result_Show.TabIndex = 44
        Me.Btn_CD_Result_Show.Text = "結果を表示"
        '
        'Chk_CD_Price
        '
        Me.Chk_CD_Price.Location = New System.Drawing.Point(24, 80)
        Me.Chk_CD_Price.Name = "Chk_CD_Price"
        Me.Chk_CD_Price.Size = New System.Drawing.Size(16, 24)
        Me.Chk_CD_Price.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(256, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "～"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_CD_Maximum_Price
        '
        Me.Txt_CD_Maximum_Price.Location = New System.Drawing.Point(280, 80)
        Me.Txt_CD_Maximum_Price.Name = "Txt_CD_Maximum_Price"
        Me.Txt_CD_Maximum_Price.Size = New System.Drawing.Size(144, 19)
        Me.Txt_CD_Maximum_Price.TabIndex = 9
        Me.Txt_CD_Maximum_Price.Text = ""
        '
        'Txt_CD_Minimum_Price
        '
        Me.Txt_CD_Minimum_Price.Location = New System.Drawing.Point(112, 80)
        Me.Txt_CD_Minimum_Price.Name = "Txt_CD_Minimum_Price"
        Me.Txt_CD_Minimum_Price.Size = New System.Drawing.Size(136, 19)
        Me.Txt_CD_Minimum_Price.TabIndex = 8
        Me.Txt_CD_Minimum_Price.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(40, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 16)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "価格"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Chk_CD_Keyword
        '
        Me.Chk_CD_Keyword.Location = New System.Drawing.Point(24, 56)
        Me.Chk_CD_Keyword.Name = "Chk_CD_Keyword"
        Me.Chk_CD_Keyword.Size = New System.Drawing.Size(16, 24)
        Me.Chk_CD_Keyword.TabIndex = 5
        '
        'Chk_CD_Artist
        '
        Me.Chk_CD_Artist.Location = New System.Drawing.Point(24, 32)
        Me.Chk_CD_Artist.Name = "Chk_CD_Artist"
        Me.Chk_CD_Artist.Size = New System.Drawing.Size(16, 24)
        Me.Chk_CD_Artist.TabIndex = 3
        '
        'Chk_CD_Title
        '
        Me.Chk_CD_Title.Location = New System.Drawing.Point(24, 8)
        Me.Chk_CD_Title.Name = "Chk_CD_Title"
        Me.Chk_CD_Title.Size = New System.Drawing.Size(16, 24)
        Me.Chk_CD_Title.TabIndex = 1
        '
        'Btn_CD_Search
        '
        Me.Btn_CD_Search.Location = New System.Drawing.Point(272, 112)
        Me.Btn_CD_Search.Name = "Btn_CD_Search"
        Me.Btn_CD_Search.TabIndex = 10
        Me.Btn_CD_Search.Text = "検索開始"
        '
        'Txt_CD_Keyword
        '
        Me.Txt_CD_Keyword.Location = New System.Drawing.Point(112, 56)
        Me.Txt_CD_Keyword.Name = "Txt_CD_Keyword"
        Me.Txt_CD_Keyword.Size = New System.Drawing.Size(312, 19)
        Me.Txt_CD_Keyword.TabIndex = 6
        Me.Txt_CD_Keyword.Text = ""
        '
        'Txt_CD_Artist
        '
        Me.Txt_CD_Artist.Location = New System.Drawing.Point(112, 32)
        Me.Txt_CD_Artist.Name = "Txt_CD_Artist"
        Me.Txt_CD_Artist.Size = New System.Drawing.Size(312, 19)
        Me.Txt_CD_Artist.TabIndex = 4
        Me.Txt_CD_Artist.Text = ""
        '
        'Txt_CD_Title
        '
        Me.Txt_CD_Title.Location = New System.Drawing.Point(112, 8)
        Me.Txt_CD_Title.Name = "Txt_CD_Title"
        Me.Txt_CD_Title.Size = New System.Drawing.Size(312, 19)
        Me.Txt_CD_Title.TabIndex = 2
        Me.Txt_CD_Title.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(40, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "キーワード"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(40, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "タイトル"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(40, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "アーティスト"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DVD_Search
        '
        Me.DVD_Search.Controls.Add(Me.Chk_DVD_Price)
        Me.DVD_Search.Controls.Add(Me.Label7)
        Me.DVD_Search.Controls.Add(Me.Txt_DVD_Maximum_Price)
        Me.DVD_Search.Controls.Add(Me.Txt_DVD_Minimum_Price)
        Me.DVD_Search.Controls.Add(Me.Label8)
        Me.DVD_Search.Controls.Add(Me.Chk_DVD_Keyword)
        Me.DVD_Search.Controls.Add(Me.Chk_DVD_Actor)
        Me.DVD_Search.Controls.Add(Me.Chk_DVD_Title)
        Me.DVD_Search.Controls.Add(Me.Btn_DVD_Search)
        Me.DVD_Search.Controls.Add(Me.Txt_DVD_Keyword)
        Me.DVD_Search.Controls.Add(Me.Txt_DVD_Actor)
        Me.DVD_Search.Controls.Add(Me.Txt_DVD_Title)
        Me.DVD_Search.Controls.Add(Me.Label9)
        Me.DVD_Search.Controls.Add(Me.Label10)
        Me.DVD_Search.Controls.Add(Me.Label11)
        Me.DVD_Search.Controls.Add(Me.Btn_DVD_Result_Show)
        Me.DVD_Search.Location = New System.Drawing.Point(4, 21)
        Me.DVD_Search.Name = "DVD_Search"
        Me.DVD_Search.Size = New System.Drawing.Size(440, 143)
        Me.DVD_Search.TabIndex = 2
        Me.DVD_Search.Text = "DVD"
        '
        'Chk_DVD_Price
        '
        Me.Chk_DVD_Price.Location = New System.Drawing.Point(24, 80)
        Me.Chk_DVD_Price.Name = "Chk_DVD_Price"
        Me.Chk_DVD_Price.Size = New System.Drawing.Size(16, 24)
        Me.Chk_DVD_Price.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(256, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "～"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_DVD_Maximum_Price
        '
        Me.Txt_DVD_Maximum_Price.Location = New System.Drawing.Point(280, 80)
        Me.Txt_DVD_Maximum_Price.Name = "Txt_DVD_Maximum_Price"
        Me.Txt_DVD_Maximum_Price.Size = New System.Drawing.Size(144, 19)
        Me.Txt_DVD_Maximum_Price.TabIndex = 9
        Me.Txt_DVD_Maximum_Price.Text = ""
        '
        'Txt_DVD_Minimum_Price
        '
        Me.Txt_DVD_Minimum_Price.Location = New System.Drawing.Point(112, 80)
        Me.Txt_DVD_Minimum_Price.Name = "Txt_DVD_Minimum_Price"
        Me.Txt_DVD_Minimum_Price.Size = New System.Drawing.Size(136, 19)
        Me.Txt_DVD_Minimum_Price.TabIndex = 8
        Me.Txt_DVD_Minimum_Price.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(40, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "価格"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Chk_DVD_Keyword
        '
        Me.Chk_DVD_Keyword.Location = New System.Drawing.Point(24, 56)
        Me.Chk_DVD_Keyword.Name = "Chk_DVD_Keyword"
        Me.Chk_DVD_Keyword.Size = New System.Drawing.Size(16, 24)
        Me.Chk_DVD_Keyword.TabIndex = 3
        '
        'Chk_DVD_Actor
        '
        Me.Chk_DVD_Actor.Location = New System.Drawing.Point(24, 32)
        Me.Chk_DVD_Actor.Name = "Chk_DVD_Actor"
        Me.Chk_DVD_Actor.Size = New System.Drawing.Size(16, 24)
        Me.Chk_DVD_Actor.TabIndex = 2
        '
        'Chk_DVD_Title
        '
        Me.Chk_DVD_Title.Location = New System.Drawing.Point(24, 8)
        Me.Chk_DVD_Title.Name = "Chk_DVD_Title"
        Me.Chk_DVD_Title.Size = New System.Drawing.Size(16, 24)
        Me.Chk_DVD_Title.TabIndex = 1
        '
        'Btn_DVD_Search
        '
        Me.Btn_DVD_Search.Location = New System.Drawing.Point(272, 112)
        Me.Btn_DVD_Search.Name = "Btn_DVD_Search"
        Me.Btn_DVD_Search.TabIndex = 10
        Me.Btn_DVD_Search.Text = "検索開始"
        '
        'Txt_DVD_Keyword
        '
        Me.Txt_DVD_Keyword.Location = New System.Drawing.Point(112, 56)
        Me.Txt_DVD_Keyword.Name = "Txt_DVD_Keyword"
        Me.Txt_DVD_Keyword.Size = New System.Drawing.Size(312, 19)
        Me.Txt_DVD_Keyword.TabIndex = 7
        Me.Txt_DVD_Keyword.Text = ""
        '
        'Txt_DVD_Actor
        '
        Me.Txt_DVD_Actor.Location = New System.Drawing.Point(112, 32)
        Me.Txt_DVD_Actor.Name = "Txt_DVD_Actor"
        Me.Txt_DVD_Actor.Size = New System.Drawing.Size(312, 19)
        Me.Txt_DVD_Actor.TabIndex = 6
        Me.Txt_DVD_Actor.Text = ""
        '
        'Txt_DVD_Title
        '
        Me.Txt_DVD_Title.Location = New System.Drawing.Point(112, 8)
        Me.Txt_DVD_Title.Name = "Txt_DVD_Title"
        Me.Txt_DVD_Title.Size = New System.Drawing.Size(312, 19)
        Me.Txt_DVD_Title.TabIndex = 5
        Me.Txt_DVD_Title.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(40, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "キーワード"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(40, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "タイトル"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(40, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "出演者"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_DVD_Result_Show
        '
        Me.Btn_DVD_Result_Show.Location = New System.Drawing.Point(352, 112)
        Me.Btn_DVD_Result_Show.Name = "Btn_DVD_Result_Show"
        Me.Btn_DVD_Result_Show.TabIndex = 13
        Me.Btn_DVD_Result_Show.Text = "結果を表示"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 215)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(458, 16)
        Me.StatusBar1.TabIndex = 5
        Me.StatusBar1.Text = "検索条件を入力してください"
        '
        'Item_Search
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(458, 231)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Btn_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Item_Search"
        Me.Text = "Item_Search"
        Me.TabControl1.ResumeLayout(False)
        Me.Books_Search.ResumeLayout(False)
        Me.CD_Search.ResumeLayout(False)
        Me.DVD_Search.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
