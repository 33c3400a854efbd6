''' <summary>
''' 参照ファイル履歴のデータセット（テーブル DT_参照ファイル、列 ファイルパス）
''' </summary>
Partial Public Class DS_DATATSET
    Inherits DataSet

    ''' <summary>
    ''' The constructor adds the history table, so every new dataset already holds it with no rows.
    ''' </summary>
    Public Sub New()
        DataSetName = "DS_DATATSET"
        Tables.Add(New DT_参照ファイルDataTable)
    End Sub

    Partial Public Class DT_参照ファイルDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("DT_参照ファイル")
            Columns.Add("ファイルパス", GetType(String))
        End Sub
    End Class
End Class
