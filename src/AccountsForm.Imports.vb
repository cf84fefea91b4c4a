Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.text
Imports BarcodeLib

Partial Public Class AccountsForm

    Inherits Form





End Class
