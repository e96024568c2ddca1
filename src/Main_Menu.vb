Imports Oracle.DataAccess.Client
Module Main
    Public frm_Main_Menu As New Main_Menu
    Public frm_Item_Search As New Item_Search
    Public frm_Items_Search_List As New Items_Search_List
    <STAThread()> Public Sub main()
        AWS_Search_Service.Url = System.Configuration.ConfigurationManager.AppSettings("AWSECommerceService.Url")
        frm_Main_Menu.ShowDialog()
    End Sub
End Module

Public Class Main_Menu

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#Region " System_End Button "
    Private Sub System_End_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles System_End.Click
        End
    End Sub
#End Region

#Region "Clear Button "
    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click
        Txt_UserName.Text = ""
        Txt_PassWord.Text = ""
    End Sub
#End Region

#Region "Login Button"
    Private Sub Btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Login.Click
        ' A connection left open by an earlier login is closed, disposed and replaced, because
        ' ADO.NET does not allow ConnectionString to be set while a connection is open.
        If con.State <> ConnectionState.Closed Then
            con.Close()
            con.Dispose()
            con = New OracleConnection
        End If
        ' The database account comes from DB_User, DB_Password and DB_Con_Str and not from the
        ' text boxes. The typed user name and password are checked only as data in the users
        ' table.
        con.ConnectionString = "User Id=" & DB_User & ";Password=" & DB_Password & ";Data Source=" & DB_Con_Str & ";"
        Try
            StatusBar.Text = "ログイン中です"
            Dim ora_com As New OracleCommand
            Dim ora_dap As New OracleDataAdapter
            Dim ds As New DataSet

            '1.Connection Open
            con.Open()

            Dim sqlstr As String
            '2.SQL Query
            sqlstr = "select username, password, auth from users where username=:username and password=:password"

            '3.Select Command, Select Data Adapter
            ora_com.Connection = con
            ora_com.CommandText = sqlstr
            ' The parameters are added in the same order as the :username and :password
            ' placeholders in the query, so they line up whether the provider binds them by
            ' position or by name.
            ora_com.Parameters.Add("username", Txt_UserName.Text)
            ora_com.Parameters.Add("password", Txt_PassWord.Text)
            ora_dap.SelectCommand = ora_com
            ora_dap.Fill(ds, "users")

            ' Login succeeds only when exactly one row matches. Zero rows, or duplicate rows for
            ' the same name and password, both take the failure branch. On success the connection
            ' stays open so the other forms can use it.
            If ds.Tables("users").Rows.Count = 1 Then
                Logout.Enabled = True
                Item_Search.Enabled = True
                Wish_List.Enabled = True
                Request.Enabled = True
                Assets_Search.Enabled = True
                Txt_UserName.Enabled = False
                Txt_PassWord.Enabled = False
                Btn_Login.Enabled = False
                Btn_Clear.Enabled = False
                ' IsNull is tested first because comparing a DBNull auth value with 1 would throw.
                ' Only auth = 1 enables approval, so a value such as 2 leaves it disabled, the
                ' same as null.
                If ds.Tables("users").Rows(0).IsNull("auth") Then
                    Request_Approve.Enabled = False
                ElseIf ds.Tables("users").Rows(0).Item("auth") = 1 Then
                    Request_Approve.Enabled = True
                Else
                    Request_Approve.Enabled = False
                End If
                StatusBar.Text = "データベースに接続しました"
                Me.Refresh()
            Else
                StatusBar.Text = "ログインできませんでした"
                MsgBox("ユーザー名かパスワードが間違っています", MsgBoxStyle.Exclamation)
            End If

        Catch ex As OracleException
            StatusBar.Text = "データベースへの接続に失敗しました"
            Dim i As Integer
            Dim myErrors As OracleErrorCollection = ex.Errors
            ' Each error in the Oracle collection gets its own message box. The connection is then
            ' replaced, so the next login attempt starts from a new, closed object.
            For i = 0 To myErrors.Count - 1
                MsgBox(myErrors(i).Message, MsgBoxStyle.Exclamation)
            Next i
            con.Close()
            con.Dispose()
            con = New OracleConnection
        Catch
            StatusBar.Text = "システムエラーが発生しました"
            MsgBox("予期しない異常が発生しました", MsgBoxStyle.Critical)
        End Try

    End Sub
#End Region

#Region "Logout Click"
    ''' <summary>
    ''' The controls are reset after the Try block, so the menu returns to the logged-out state even
    ''' when closing the connection raises an error.
    ''' </summary>
    Private Sub Logout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Logout.Click
        Try

            'Connection Close
            con.Close()
            con.Dispose()
            con = New OracleConnection
        Catch ex As OracleException
            StatusBar.Text = "データベースに関係する異常が発生しました"
            Dim i As Integer
            Dim myErrors As OracleErrorCollection = ex.Errors
            For i = 0 To myErrors.Count - 1
                MsgBox(myErrors(i).Message, MsgBoxStyle.Exclamation)
            Next i
            con.Close()
            con.Dispose()
            con = New OracleConnection
        Catch
            StatusBar.Text = "システムエラーが発生しました"
            MsgBox("予期しない異常が発生しました", MsgBoxStyle.Critical)
        End Try
        StatusBar.Text = "ログインしてください"
        Logout.Enabled = False
        Item_Search.Enabled = False
        Wish_List.Enabled = False
        Request.Enabled = False
        Assets_Search.Enabled = False
        Txt_UserName.Enabled = True
        Txt_PassWord.Enabled = True
        Btn_Login.Enabled = True
        Btn_Clear.Enabled = True
        Me.Refresh()
    End Sub
#End Region

#Region "Item_Search Click"
    Private Sub Item_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Search.Click
        ' This form instance is shared and created once in Main, so it is reused for every opening
        ' and keeps its state between visits.
        frm_Item_Search.ShowDialog()
    End Sub
#End Region

#Region "Wish List Click"
    Private Sub Wish_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wish_List.Click
        ' A new form is created on each click and disposed after its modal dialog closes, so
        ' nothing carries over to the next opening. Request_Status, Request_Approve and
        ' Assets_Search follow the same pattern.
        Dim FRM_Wish_List As New Wish_List
        FRM_Wish_List.ShowDialog()
        FRM_Wish_List.Dispose()
    End Sub
#End Region

#Region "Request_Status Click"
    Private Sub Request_Status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Request_Status.Click
        Dim FRM_Purchasing_Request_List As New Purchasing_Request_List
        FRM_Purchasing_Request_List.ShowDialog()
        FRM_Purchasing_Request_List.Dispose()
    End Sub
#End Region

#Region "Request_Approve Click"
    Private Sub Request_Approve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Request_Approve.Click
        Dim FRM_Accept_Task As New Accept_Task_List
        FRM_Accept_Task.ShowDialog()
        FRM_Accept_Task.Dispose()
    End Sub
#End Region

#Region "Assets_Search Click"
    Private Sub Assets_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Assets_Search.Click
        Dim FRM_Assets_List As New Assets_List
        FRM_Assets_List.ShowDialog()
        FRM_Assets_List.Dispose()
    End Sub
#End Region

End Class
