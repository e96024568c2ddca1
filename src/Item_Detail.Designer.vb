<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Item_Detail
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents Item_Detail_View As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.Item_Detail_View = New System.Windows.Forms.DataGrid
        CType(Me.Item_Detail_View, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(368, 248)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.TabIndex = 1
        Me.Btn_Close.Text = "閉じる"
        '
        'Item_Detail_View
        '
        Me.Item_Detail_View.DataMember = ""
        Me.Item_Detail_View.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Item_Detail_View.Location = New System.Drawing.Point(8, 8)
        Me.Item_Detail_View.Name = "Item_Detail_View"
        Me.Item_Detail_View.Size = New System.Drawing.Size(432, 232)
        Me.Item_Detail_View.TabIndex = 3
        '
        'Item_Detail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(448, 277)
        Me.Controls.Add(Me.Item_Detail_View)
        Me.Controls.Add(Me.Btn_Close)
        Me.MaximizeBox = False
        Me.Name = "Item_Detail"
        Me.Text = "Item Detail"
        CType(Me.Item_Detail_View, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
