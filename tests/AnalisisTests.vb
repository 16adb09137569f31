''' <summary>
''' Tests filtrar2's match count and how it steps the three indices, the Button7 count with the
''' ListBox1 line that brings back its 27 mixes, and the Start and Stop pair. The constructor loads
''' the workbook through Button3, so the hundred boxes and ListView1 hold the sheet's numbers before
''' each test. Linea then works out the expected log line from those same boxes, apart from the
''' form.
''' </summary>
Public Class AnalisisTests
    Inherits Form1Base

    Public Sub New()
        ' Button3 also enables Button2, Button4 and Button5, and every count below depends on the
        ' loaded boxes.
        forma.Button3.PerformClick()
    End Sub

    ''' <summary>The 27 mixes in the order of TextBox115..TextBox141: one digit a position from a, b or c.</summary>
    Private Shared Function Mezclas(a As String, b As String, c As String) As String()
        ' The first position varies slowest, as in los_27, so "123", "456" and "789" give "123",
        ' "126", "129", "153" and so on.
        Return (From d1 In {a(0), b(0), c(0)} From d2 In {a(1), b(1), c(1)} From d3 In {a(2), b(2), c(2)}
                Select d1 & d2 & d3).ToArray()
    End Function

    Private Function Linea(a As String, b As String, c As String) As String
        Dim cien = Numeros()
        ' Each mix adds one for every box equal to it, so a repeated number counts each time, as
        ' ver_1 counts over ListView1.
        Dim cuenta = Mezclas(a, b, c).Sum(Function(m) cien.Count(Function(x) x = m))
        Return cuenta & " " & a & " " & b & " " & c
    End Function

    Private Sub Indices(i As Integer, j As Integer, k As Integer)
        forma.TextBox146.Text = i
        forma.TextBox147.Text = j
        forma.TextBox148.Text = k
    End Sub

    Private Function Indices() As String
        Return forma.TextBox146.Text & " " & forma.TextBox147.Text & " " & forma.TextBox148.Text
    End Function

    <Fact>
    Public Sub Filtrar2_cuenta_las_mezclas_de_tres_numeros_sin_cifra_comun()
        Dim n = Numeros()
        Dim j = 2, k = 1
        ' Searches upward from (2, 1) for two numbers whose digits differ from the first number's
        ' and from each other's at every position, so the flag in TextBox145 becomes 0 and the
        ' count runs.
        Do Until Enumerable.Range(0, 3).All(Function(p) n(0)(p) <> n(j - 1)(p) And n(0)(p) <> n(k - 1)(p) And n(j - 1)(p) <> n(k - 1)(p))
            k += 1
            If k = 100 Then j += 1 : k = 1
        Loop
        Indices(1, j, k)

        forma.filtrar2()

        Assert.Equal({Linea(n(0), n(j - 1), n(k - 1))}, forma.ListBox1.Items.Cast(Of String)().ToArray())
        ' Only the third index advances here, so the expected k + 1 assumes k is below 100, since
        ' 100 would wrap to 1.
        Assert.Equal("1 " & j & " " & (k + 1), Indices())
    End Sub

    <Fact>
    Public Sub Filtrar2_no_cuenta_numeros_con_cifra_comun_y_sigue()
        ' Indices 1 and 1 put the same number twice, so matching digits set the flag to 1: no log
        ' line, but the third index still moves on to 6.
        Indices(1, 1, 5)
        forma.filtrar2()
        Assert.Empty(forma.ListBox1.Items)
        Assert.Equal("1 1 6", Indices())
    End Sub

    <Fact>
    Public Sub Filtrar2_pasa_de_indice_al_llegar_a_100_y_a_99()
        Indices(1, 5, 100)
        forma.filtrar2()
        Assert.Equal("1 6 1", Indices())

        Indices(1, 98, 100)
        forma.filtrar2()
        Assert.Equal("2 1 1", Indices())
    End Sub

    <Fact>
    Public Sub Contar_anota_los_tres_actuales_y_la_linea_muestra_sus_27_mezclas()
        Dim n = Numeros()
        forma.TextBox103.Text = n(0)
        forma.TextBox104.Text = n(1)
        forma.TextBox105.Text = n(2)

        forma.Button7.PerformClick()
        Assert.Equal({Linea(n(0), n(1), n(2))}, forma.ListBox1.Items.Cast(Of String)().ToArray())

        ' Selecting the line reads its last 11 characters back into the three numbers, which
        ' matches only for three-digit numbers.
        forma.ListBox1.SelectedIndex = 0
        Assert.Equal(Mezclas(n(0), n(1), n(2)), forma.ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub Iniciar_y_Detener_se_turnan()
        forma.Button5.PerformClick()
        Assert.True(forma.Timer1.Enabled And forma.Button11.Visible And Not forma.Button5.Visible)

        forma.Button11.PerformClick()
        Assert.False(forma.Timer1.Enabled Or forma.Button11.Visible Or Not forma.Button5.Visible)
    End Sub
End Class
