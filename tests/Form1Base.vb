Imports ClosedXML.Excel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets Form1 shown, as the program shows it, working on a copy of the shipped datos.xlsx.
''' </summary>
Public MustInherit Class Form1Base
    Implements IDisposable

    Protected ReadOnly forma As New Form1()
    Protected ReadOnly copia As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")

    Protected Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos.xlsx"), copia)
        archivo_datos = copia
        forma.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        forma.Dispose()
        File.Delete(copia)
    End Sub

    Protected Function Caja(n As Integer) As TextBox
        Return CType(forma.Controls("TextBox" & n), TextBox)
    End Function

    Protected Function Numeros() As String()
        Return Enumerable.Range(1, 100).Select(Function(n) Caja(n).Text).ToArray()
    End Function

    ''' <summary>B3..B102 of the copy, read apart from the program.</summary>
    Protected Function Hoja() As String()
        Using libro As New XLWorkbook(copia)
            Return Enumerable.Range(3, 100).Select(Function(fila) libro.Worksheet(1).Cell("B" & fila).GetString()).ToArray()
        End Using
    End Function
End Class
