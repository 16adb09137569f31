' Lists every ordering of the characters typed in TextBox149 in ListView2, and moves text between
' TextBox1 to TextBox100 and cells B3 to B102 of the first sheet of a workbook through Excel
' automation. The Excel routines share obj_excel, obj_libros and obj_hoja_datos, so abrir_datos
' has to run before leer_datos or guardar_datos, and cerrar_excel closes the workbooks and drops
' those references afterwards.
Imports excel = Microsoft.Office.Interop.Excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox147 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox148 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TextBox149 As System.Windows.Forms.TextBox
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents TextBox102 As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox142 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox143 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox150 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox151 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox152 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox153 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox154 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox155 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox156 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox157 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox158 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox159 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox160 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox161 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox162 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox163 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox164 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox165 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox166 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With Sorted on, ListBox1 keeps its items in alphabetical order whatever order they
            ' are added in.
            ListBox1.Sorted = True

            Button2.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recursive swap permutation over the 1-based slots a(1..j), where slot 0 is unused. At j = 1
    ''' it joins a(1..k) into one item, so k characters yield k! items, with repeats when characters
    ''' repeat. For "abc" the first two items are "bca" and "cba".
    ''' </summary>
    Sub Permutaciones(ByVal a() As String, ByVal j As Int32, ByVal k As Int32, ByVal lista As ListView)
        Dim i As Int32
        Dim s As String = ""
        Dim temp As String
        If j = 1 Then
            For i = 1 To k
                s = s & a(i)
            Next
            lista.Items.Add(s)
        Else
            For i = 1 To j
                temp = a(i)
                a(i) = a(j)
                a(j) = temp
                Permutaciones(a, j - 1, k, lista)
                ' Swapping back puts the array in its earlier order, so each pass of the loop
                ' starts from the same arrangement.
                temp = a(j)
                a(j) = a(i)
                a(i) = temp
            Next
        End If
    End Sub


    Sub SACAR_PERMUTAS()
        Try
            Dim a() As String
            Dim i, y As Int32
            ListView2.Items.Clear()

            ' The length check uses the trimmed text, but y uses the raw text, so inner and edge
            ' spaces still count as characters once two non-space characters exist.
            If TextBox149.Text.Trim.Length >= 2 Then
                y = Len(TextBox149.Text)
                ' ReDim a(y) gives indices 0..y, which matches the 1-based indexing of Mid and
                ' Permutaciones.
                ReDim a(y)
                For i = 1 To Len(TextBox149.Text)
                    a(i) = Mid(TextBox149.Text, i, 1)
                Next i
                Permutaciones(a, y, y, ListView2)
            Else
                MsgBox("Introduzca un cadena valida")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Sub leer_datos()
        Dim txt As TextBox
        Try
            ' TextBox i is looked up by name among the form's direct controls. It maps to row i+2,
            ' so TextBox1 reads B3 and TextBox100 reads B102.
            For i As Int32 = 1 To 100
                txt = CType(Me.Controls("TextBox" & i), TextBox)
                ' Range.Text gives the cell as Excel displays it, formatting included.
                txt.Text = CStr(obj_hoja_datos.Range("B" & (i + 2)).Text)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the workbook archivo_datos in Excel. obj_hoja_datos is its first sheet.
    ''' </summary>
    Sub abrir_datos()
        ' CreateObject starts a late-bound Excel instance that stays open until cerrar_excel calls
        ' Quit.
        obj_excel = CreateObject("Excel.Application")
        obj_libros = obj_excel.Workbooks
        obj_hoja_datos = obj_libros.Open(archivo_datos).Worksheets(1)
    End Sub

    ''' <summary>
    ''' The mirror of leer_datos: TextBox i goes into cell B(i+2), then the workbook is saved.
    ''' </summary>
    Sub guardar_datos()
        For i As Int32 = 1 To 100
            ' This writes Value, while leer_datos reads the displayed Text.
            obj_hoja_datos.Range("B" & (i + 2)).Value = Me.Controls("TextBox" & i).Text
        Next
        ' This saves the first workbook of the collection, which is the one abrir_datos opened.
        obj_libros(1).Save()
    End Sub

    Sub cerrar_excel()
        ' Workbooks are closed before Quit. Clearing the three references afterwards forces
        ' abrir_datos to run again before any further sheet access.
        obj_libros.Close()
        obj_excel.Quit()
        obj_hoja_datos = Nothing
        obj_libros = Nothing
        obj_excel = Nothing
    End Sub

    ''' <summary>
    ''' MOVER takes the new number from TextBox101 into slot 100, and the entry box is emptied for
    ''' the next one.
    ''' </summary>
    Sub llenar_100()
        MOVER()
        TextBox101.Text = ""
    End Sub
End Class
