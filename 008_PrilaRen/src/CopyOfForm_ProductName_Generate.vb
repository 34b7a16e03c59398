' Declares an empty class with no members, alongside database, math, Excel and printing imports.
Imports System.Data.OleDb          '数据库操作引用空间
Imports System.Math
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Class CopyOfForm_ProductName_Generate
End Class
