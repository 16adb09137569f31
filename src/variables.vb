' Module-level Excel interop references shared program-wide, plus a string initialized from
' My.Settings.
Imports Microsoft.Office.Interop
Module variables
    Public obj_excel As Excel.Application
    Public obj_libros As Excel.Workbooks
    Public obj_hoja_datos As Excel.Worksheet
    Public archivo_datos As String = My.Settings.archivo_datos
End Module
