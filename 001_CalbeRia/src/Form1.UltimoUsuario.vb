Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits Form

#Region "Functions"
    Public Function ultusu() As Integer
        Dim v As Integer
        Dim PaC As New MySqlCommand
        Dim ReD As IDataReader

        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        PaC.Connection = DBCon
        PaC.CommandText = "select * from usuarios"
        PaC.CommandType = CommandType.Text
        ReD = PaC.ExecuteReader

        ' v ends holding the highest id read, whatever the order of the rows.
        While ReD.Read()
            v = Math.Max(v, CInt(Val(ReD.Item("id"))))
        End While

        ReD.Close()
        ReD = Nothing
        DBCon.Close()

        ' With no rows v stays 0, so the first user gets 1.
        ultusu = v + 1
    End Function

#End Region
End Class
