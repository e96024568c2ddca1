' Shows details in a read-only two-column grid of labels and values, whose layout is set when the
' form loads; the close button just closes the form.
Option Explicit On

Public Class Item_Detail
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    '閉じるボタン押下
    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        '閉じる
        Me.Close()
    End Sub

    Private Sub Item_Detail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objex_dg_ts As New DataGridTableStyle
        ' The style only applies when the grid's bound table is named "Detail"; otherwise the grid
        ' falls back to its default column layout.
        objex_dg_ts.MappingName = "Detail"

        Dim objBoundTextColumn As DataGridTextBoxColumn
        objBoundTextColumn = New DataGridTextBoxColumn
        objBoundTextColumn.MappingName = "Header"
        ' Empty header texts leave both columns untitled, so each row reads as a label beside its
        ' value.
        objBoundTextColumn.HeaderText = ""
        objBoundTextColumn.Width = 80
        objex_dg_ts.GridColumnStyles.Add(objBoundTextColumn)

        objBoundTextColumn = New DataGridTextBoxColumn
        objBoundTextColumn.MappingName = "Value"
        objBoundTextColumn.HeaderText = ""
        objBoundTextColumn.Width = 310
        objex_dg_ts.GridColumnStyles.Add(objBoundTextColumn)

        ' Clearing first leaves this as the grid's only style, even if designer code added others.
        Item_Detail_View.TableStyles.Clear()
        Item_Detail_View.TableStyles.Add(objex_dg_ts)
        Item_Detail_View.ReadOnly = True
    End Sub

End Class
