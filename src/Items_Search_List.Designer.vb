Partial Class Items_Search_List
	Inherits System.Windows.Forms.Form

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Item_List As System.Windows.Forms.DataGrid
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Btn_Show_Detail As System.Windows.Forms.Button
    Friend WithEvents Btn_Add_WishList As System.Windows.Forms.Button
    Friend WithEvents Btn_Purchasing_Request As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Btn_Close = New System.Windows.Forms.Button
		Me.Item_List = New System.Windows.Forms.DataGrid
		Me.StatusBar1 = New System.Windows.Forms.StatusBar
		Me.Btn_Show_Detail = New System.Windows.Forms.Button
		Me.Btn_Add_WishList = New System.Windows.Forms.Button
		Me.Btn_Purchasing_Request = New System.Windows.Forms.Button
		CType(Me.Item_List, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Btn_Close
		'
		Me.Btn_Close.Location = New System.Drawing.Point(400, 400)
		Me.Btn_Close.Name = "Btn_Close"
		Me.Btn_Close.Size = New System.Drawing.Size(224, 23)
		Me.Btn_Close.TabIndex = 0
		Me.Btn_Close.Text = "閉じる"
		'
		'Item_List
		'
		Me.Item_List.DataMember = ""
		Me.Item_List.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.Item_List.Location = New System.Drawing.Point(5, 5)
		Me.Item_List.Name = "Item_List"
		Me.Item_List.Size = New System.Drawing.Size(620, 355)
		Me.Item_List.TabIndex = 1
		'
		'StatusBar1
		'
		Me.StatusBar1.Location = New System.Drawing.Point(0, 431)
		Me.StatusBar1.Name = "StatusBar1"
		Me.StatusBar1.Size = New System.Drawing.Size(632, 22)
		Me.StatusBar1.TabIndex = 2
		Me.StatusBar1.Text = "StatusBar1"
		'
		'Btn_Show_Detail
		'
		Me.Btn_Show_Detail.Location = New System.Drawing.Point(168, 400)
		Me.Btn_Show_Detail.Name = "Btn_Show_Detail"
		Me.Btn_Show_Detail.Size = New System.Drawing.Size(224, 23)
		Me.Btn_Show_Detail.TabIndex = 3
		Me.Btn_Show_Detail.Text = "チェックした商品の詳細を表示"
		'
		'Btn_Add_WishList
		'
		Me.Btn_Add_WishList.Location = New System.Drawing.Point(400, 368)
		Me.Btn_Add_WishList.Name = "Btn_Add_WishList"
		Me.Btn_Add_WishList.Size = New System.Drawing.Size(224, 23)
		Me.Btn_Add_WishList.TabIndex = 4
		Me.Btn_Add_WishList.Text = "チェックした商品を欲しいものリストに追加"
		'
		'Btn_Purchasing_Request
		'
		Me.Btn_Purchasing_Request.Location = New System.Drawing.Point(168, 368)
		Me.Btn_Purchasing_Request.Name = "Btn_Purchasing_Request"
		Me.Btn_Purchasing_Request.Size = New System.Drawing.Size(224, 23)
		Me.Btn_Purchasing_Request.TabIndex = 5
		Me.Btn_Purchasing_Request.Text = "チェックした商品を購入申請する"
		'
		'Items_Search_List
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(632, 453)
		Me.ControlBox = False
		Me.Controls.Add(Me.Btn_Purchasing_Request)
		Me.Controls.Add(Me.Btn_Add_WishList)
		Me.Controls.Add(Me.Btn_Show_Detail)
		Me.Controls.Add(Me.StatusBar1)
		Me.Controls.Add(Me.Item_List)
		Me.Controls.Add(Me.Btn_Close)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Items_Search_List"
		Me.Text = "Items Search List"
		CType(Me.Item_List, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
