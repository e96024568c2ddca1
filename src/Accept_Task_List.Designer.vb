Partial Class Accept_Task_List
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Btn_Show_Detail As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Btn_Reject As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Item_List As System.Windows.Forms.DataGrid
    Friend WithEvents Btn_Accept As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Btn_Reject = New System.Windows.Forms.Button
        Me.Btn_Show_Detail = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.Item_List = New System.Windows.Forms.DataGrid
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.Btn_Accept = New System.Windows.Forms.Button
        CType(Me.Item_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Reject
        '
        Me.Btn_Reject.Location = New System.Drawing.Point(400, 368)
        Me.Btn_Reject.Name = "Btn_Reject"
        Me.Btn_Reject.Size = New System.Drawing.Size(224, 23)
        Me.Btn_Reject.TabIndex = 18
        Me.Btn_Reject.Text = "チェックした商品を却下"
        '
        'Btn_Show_Detail
        '
        Me.Btn_Show_Detail.Location = New System.Drawing.Point(168, 398)
        Me.Btn_Show_Detail.Name = "Btn_Show_Detail"
        Me.Btn_Show_Detail.Size = New System.Drawing.Size(224, 23)
        Me.Btn_Show_Detail.TabIndex = 17
        Me.Btn_Show_Detail.Text = "チェックした商品の詳細を表示"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 431)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(632, 22)
        Me.StatusBar1.TabIndex = 16
        Me.StatusBar1.Text = "StatusBar1"
        '
        'Item_List
        '
        Me.Item_List.DataMember = ""
        Me.Item_List.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Item_List.Location = New System.Drawing.Point(5, 0)
        Me.Item_List.Name = "Item_List"
        Me.Item_List.Size = New System.Drawing.Size(620, 355)
        Me.Item_List.TabIndex = 15
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(400, 398)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(224, 23)
        Me.Btn_Close.TabIndex = 14
        Me.Btn_Close.Text = "閉じる"
        '
        'Btn_Accept
        '
        Me.Btn_Accept.Location = New System.Drawing.Point(168, 368)
        Me.Btn_Accept.Name = "Btn_Accept"
        Me.Btn_Accept.Size = New System.Drawing.Size(224, 23)
        Me.Btn_Accept.TabIndex = 19
        Me.Btn_Accept.Text = "チェックした商品を承認"
        '
        'Accept_Task_List
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_Accept)
        Me.Controls.Add(Me.Btn_Reject)
        Me.Controls.Add(Me.Btn_Show_Detail)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Item_List)
        Me.Controls.Add(Me.Btn_Close)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Accept_Task_List"
        Me.Text = "Accept Task List"
        CType(Me.Item_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
