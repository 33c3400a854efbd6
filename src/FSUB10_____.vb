''' <summary>
''' Lists a caller-supplied table's rows by their ファイルパス column and returns the chosen row in
''' P_OUT_選択レコード, which stays Nothing if the form closes without a choice; P_IN_参照テーブル must be set
''' before Load binds it.
''' </summary>
Public Class FSUB10_履歴照会
    Public P_IN_参照テーブル As DataTable
    Public P_OUT_選択レコード As DataRow = Nothing

    Private Sub FSUB10_履歴照会_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LST_参照履歴.DisplayMember = "ファイルパス"
        LST_参照履歴.DataSource = P_IN_参照テーブル
    End Sub

    Private Sub BTN_選択_Click(sender As Object, e As EventArgs) Handles BTN_選択.Click, LST_参照履歴.DoubleClick
        If LST_参照履歴.SelectedIndex < 0 Then
            Exit Sub
        End If
        P_OUT_選択レコード = DirectCast(LST_参照履歴.SelectedItem, DataRowView).Row
        Me.Close()
    End Sub

    Private Sub BTN_閉じる_Click(sender As Object, e As EventArgs) Handles BTN_閉じる.Click
        Me.Close()
    End Sub
End Class
