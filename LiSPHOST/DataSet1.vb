''' <summary>
''' The data of frmHome's report (mnuReport): one row each of the factory settings (DataTableF), the
''' user settings (DataTableU) and the parts of the model code (Model), with the columns
''' mnuReport_Click fills; Table1 is the list of sampling rates (ID, Sampling).
''' </summary>
Public Class DataSet1
    Inherits System.Data.DataSet

    Public Sub New()
        DataSetName = "DataSet1"
        AddTable("DataTableF", "シリアル番号", "コード", "分解能", "出力論理", "マスク幅", "移動平均回数1CH", "移動平均回数2CH",
                 "インクリパルス周波数", "SSI出力", "SSI設定", "SSIビット", "オートキャリブ設定", "ZERO", "FULL",
                 "アナログ1CH", "アナログ2CH", "デジタル", "出力方向", "インクリ出力", "起動時インクリ出力", "トグル警報")
        AddTable("DataTableU", "コードU", "分解能U", "出力論理U", "周波数", "出力方向U")
        AddTable("Model", "オートキャリブ", "インクリ有無", "インクリ周波数", "SSI出力", "SSI種類", "分解能M")
        AddTable("Table1", "ID", "Sampling")
    End Sub

    Private Sub AddTable(ByVal Name As String, ByVal ParamArray Columns() As String)
        Dim Table As System.Data.DataTable = Tables.Add(Name)
        For Each Column As String In Columns
            Table.Columns.Add(Column)
        Next
    End Sub
End Class
