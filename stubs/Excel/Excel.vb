' Stand-in for Excel and its interop assembly, which can't be had here (no COM, no Office). It holds
' only the members that WindowsApplication1 calls, and reads and writes the .xlsx file through
' ClosedXML.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    Public Sub Quit()
        Workbooks.Close()
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly abiertos As New List(Of Workbook)

    Public Function Open(Filename As String) As Workbook
        Dim libro As New Workbook(New XLWorkbook(Path.GetFullPath(Filename)))
        abiertos.Add(libro)
        Return libro
    End Function

    ' Excel counts workbooks from 1.
    Default Public ReadOnly Property Item(Index As Integer) As Workbook
        Get
            Return abiertos(Index - 1)
        End Get
    End Property

    Public Sub Close()
        For Each libro As Workbook In abiertos
            libro.Contenido.Dispose()
        Next
        abiertos.Clear()
    End Sub
End Class

Public Class Workbook
    Friend ReadOnly Contenido As XLWorkbook

    Friend Sub New(contenido As XLWorkbook)
        Me.Contenido = contenido
    End Sub

    ' Excel counts sheets from 1, as ClosedXML does.
    Public ReadOnly Property Worksheets(Index As Integer) As Worksheet
        Get
            Return New Worksheet(Contenido.Worksheet(Index))
        End Get
    End Property

    Public Sub Save()
        Contenido.Save()
    End Sub
End Class

Public Class Worksheet
    Private ReadOnly hoja As IXLWorksheet

    Friend Sub New(hoja As IXLWorksheet)
        Me.hoja = hoja
    End Sub

    Public Function Range(Cell1 As String) As Range
        Return New Range(hoja.Cell(Cell1))
    End Function
End Class

Public Class Range
    Private ReadOnly celda As IXLCell

    Friend Sub New(celda As IXLCell)
        Me.celda = celda
    End Sub

    ' What Excel shows in the cell.
    Public ReadOnly Property Text As String
        Get
            Return celda.GetFormattedString()
        End Get
    End Property

    ' A text is stored as it is, as in a cell formatted as text, so "045" keeps its zero.
    Public WriteOnly Property Value As Object
        Set(value As Object)
            celda.SetValue(value)
        End Set
    End Property
End Class
