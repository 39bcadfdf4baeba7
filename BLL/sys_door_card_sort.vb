Imports Jet.OleDb
''' <summary>
''' Loads every row of sys_door_card_sort into a list of models, one per row, in the order the table
''' returns them.
''' </summary>
Public Class sys_door_card_sort
    Inherits BLL.standard

    '获得列表
    Public Function SelectALL() As IList(Of Model.sys_door_card_sort)
        Dim dr As OleDbDataReader
        Dim IL As IList(Of Model.sys_door_card_sort) = New List(Of Model.sys_door_card_sort)
        Try
            MyCN.CommandText = "select * from sys_door_card_sort"
            dr = MyCN.GetDataReaderP(Nothing)
            Dim md As Model.sys_door_card_sort
            While (dr.Read())
                md = New Model.sys_door_card_sort
                With md
                    .card_id = dr("card_id")
                    .card_name = dr("card_name")
                    .card_ordinary = dr("card_ordinary")
                    .card_data = dr("card_data")

                End With
                IL.Add(md)
            End While
            dr.Close()
            Return IL
        Catch ex As Exception
            ' dr is still Nothing if the query itself failed, hence the check before closing it.
            ' The failure is rethrown as a plain Exception with only its message.
            If dr IsNot Nothing Then dr.Close()
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
