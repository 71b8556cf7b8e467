Imports MySql.Data.MySqlClient
Imports System
Imports System.Math
Imports System.Threading



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
