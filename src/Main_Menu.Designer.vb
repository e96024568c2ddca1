Partial Class Main_Menu
    Inherits System.Windows.Forms.Form

    'フォームは、コンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents File_Menu As System.Windows.Forms.MenuItem
    Friend WithEvents System_End As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents Txt_PassWord As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Login As System.Windows.Forms.Button
    Friend WithEvents Btn_Clear As System.Windows.Forms.Button
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents Logout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Item_Search As System.Windows.Forms.MenuItem
    Friend WithEvents Wish_List As System.Windows.Forms.MenuItem
    Friend WithEvents Request As System.Windows.Forms.MenuItem
    Friend WithEvents Assets_Search As System.Windows.Forms.MenuItem
    Friend WithEvents Request_Status As System.Windows.Forms.MenuItem
    Friend WithEvents Request_Approve As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.File_Menu = New System.Windows.Forms.MenuItem()
        Me.Logout = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.System_End = New System.Windows.Forms.MenuItem()
        Me.Item_Search = New System.Windows.Forms.MenuItem()
        Me.Wish_List = New System.Windows.Forms.MenuItem()
        Me.Request = New System.Windows.Forms.MenuItem()
        Me.Request_Status = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.Request_Approve = New System.Windows.Forms.MenuItem()
        Me.Assets_Search = New System.Windows.Forms.MenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_UserName = New System.Windows.Forms.TextBox()
        Me.Txt_PassWord = New System.Windows.Forms.TextBox()
        Me.Btn_Login = New System.Windows.Forms.Button()
        Me.Btn_Clear = New System.Windows.Forms.Button()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.File_Menu, Me.Item_Search, Me.Wish_List, Me.Request, Me.Assets_Search})
        '
        'File_Menu
        '
        Me.File_Menu.Index = 0
        Me.File_Menu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Logout, Me.MenuItem2, Me.System_End})
        Me.File_Menu.Text = "ファイル"
        '
        'Logout
        '
        Me.Logout.Enabled = False
        Me.Logout.Index = 0
        Me.Logout.Text = "ログアウト"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'System_End
        '
        Me.System_End.Index = 2
        Me.System_End.Text = "終了"
        '
        'Item_Search
        '
        Me.Item_Search.Enabled = False
        Me.Item_Search.Index = 1
        Me.Item_Search.Text = "商品検索"
        '
        'Wish_List
        '
        Me.Wish_List.Enabled = False
        Me.Wish_List.Index = 2
        Me.Wish_List.Text = "欲しいものリスト"
        '
        'Request
        '
        Me.Request.Enabled = False
        Me.Request.Index = 3
        Me.Request.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Request_Status, Me.MenuItem4, Me.Request_Approve})
        Me.Request.Text = "購買申請"
        '
        'Request_Status
        '
        Me.Request_Status.Index = 0
        Me.Request_Status.Text = "申請ステータス"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'Request_Approve
        '
        Me.Request_Approve.Enabled = False
        Me.Request_Approve.Index = 2
        Me.Request_Approve.Text = "承認作業"
        '
        'Assets_Search
        '
        Me.Assets_Search.Enabled = False
        Me.Assets_Search.Index = 4
        Me.Assets_Search.Text = "資産表示"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ユーザー名"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "パスワード"
        '
        'Txt_UserName
        '
        Me.Txt_UserName.Location = New System.Drawing.Point(104, 16)
        Me.Txt_UserName.Name = "Txt_UserName"
        Me.Txt_UserName.Size = New System.Drawing.Size(184, 19)
        Me.Txt_UserName.TabIndex = 2
        Me.Txt_UserName.Text = ""
        '
        'Txt_PassWord
        '
        Me.Txt_PassWord.Location = New System.Drawing.Point(104, 40)
        Me.Txt_PassWord.Name = "Txt_PassWord"
        Me.Txt_PassWord.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.Txt_PassWord.Size = New System.Drawing.Size(184, 19)
        Me.Txt_PassWord.TabIndex = 3
        Me.Txt_PassWord.Text = ""
        '
        'Btn_Login
        '
        Me.Btn_Login.Location = New System.Drawing.Point(176, 72)
        Me.Btn_Login.Name = "Btn_Login"
        Me.Btn_Login.TabIndex = 4
        Me.Btn_Login.Text = "ログイン"
        '
        'Btn_Clear
        '
        Me.Btn_Clear.Location = New System.Drawing.Point(256, 72)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.TabIndex = 5
        Me.Btn_Clear.Text = "クリア"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 99)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(344, 22)
        Me.StatusBar.TabIndex = 6
        Me.StatusBar.Text = "ログインしてください"
        '
        'Main_Menu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(344, 121)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Btn_Clear)
        Me.Controls.Add(Me.Btn_Login)
        Me.Controls.Add(Me.Txt_PassWord)
        Me.Controls.Add(Me.Txt_UserName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.MainMenu1
        Me.Name = "Main_Menu"
        Me.Text = "Main Menu"
        Me.ResumeLayout(False)

    End Sub

End Class
