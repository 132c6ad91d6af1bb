''' <summary>
''' The typed DataSet behind Form2's JiangxiangBindingSource: a DataSet with the jiangxiang table.
''' Only what Form2's designer calls.
''' </summary>
Partial Public Class dbDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.Tables.Add("jiangxiang")
    End Sub
End Class

Namespace dbDataSetTableAdapters
    Partial Public Class jiangxiangTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean
    End Class
End Namespace
