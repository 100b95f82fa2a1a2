Imports SMS.Log 
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class frmClass

End Class
