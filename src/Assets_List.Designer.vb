<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assets_List
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Item_List As System.Windows.Forms.DataGrid
    Friend WithEvents Btn_Show_Detail As System.Windows.Forms.Button
    'メモ : 以下のプロシージャは、Windows フォーム デザイナで必要です。Windows フォーム デザイナを使用して変更を行ってください。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.Item_List = New System.Windows.Forms.DataGrid
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.Btn_Show_Detail = New System.Windows.Forms.Button
        CType(Me.Item_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 431)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(632, 22)
        Me.StatusBar1.TabIndex = 11
        Me.StatusBar1.Text = "StatusBar1"
        '
        'Item_List
        '
        Me.Item_List.DataMember = ""
        Me.Item_List.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Item_List.Location = New System.Drawing.Point(5, 1)
        Me.Item_List.Name = "Item_List"
        Me.Item_List.Size = New System.Drawing.Size(620, 391)
        Me.Item_List.TabIndex = 10
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(400, 399)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(224, 23)
        Me.Btn_Close.TabIndex = 9
        Me.Btn_Close.Text = "閉じる"
        '
        'Btn_Show_Detail
        '
        Me.Btn_Show_Detail.Location = New System.Drawing.Point(168, 400)
        Me.Btn_Show_Detail.Name = "Btn_Show_Detail"
        Me.Btn_Show_Detail.Size = New System.Drawing.Size(224, 23)
        Me.Btn_Show_Detail.TabIndex = 12
        Me.Btn_Show_Detail.Text = "チェックした商品の詳細を表示"
        '
        'Assets_List
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.Btn_Show_Detail)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Item_List)
        Me.Controls.Add(Me.Btn_Close)
        Me.Name = "Assets_List"
        Me.Text = "Assets List"
        CType(Me.Item_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
