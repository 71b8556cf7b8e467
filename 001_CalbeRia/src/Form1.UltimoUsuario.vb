' Returns the next user id as one more than the largest id read from every row of the usuarios
' table, using the shared DBCon connection.
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits Form

#Region "Functions"
    Public Function ultusu() As Integer
        Dim v As Integer
        Dim cmd As New MySqlCommand
        Dim reader As IDataReader

        ' Closing first lets Open succeed if an earlier call left the connection open.
        If DBCon IsNot Nothing Then DBCon.Close()
        DBCon.Open()
        cmd.Connection = DBCon
        cmd.CommandText = "select * from usuarios"
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader

        ' v ends holding the highest id read, whatever the order of the rows.
        While reader.Read()
            v = Math.Max(v, CInt(Val(reader.Item("id"))))
        End While

        reader.Close()
        reader = Nothing
        DBCon.Close()

        ' For ids 3, 7 and 5 this returns 8, and an empty table returns 1.
        ultusu = v + 1
    End Function

#End Region
End Class
