Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class ExportExcel_Gartenix


End Class
