''' <summary>
''' Checks the permutation button, the two window-size buttons and GetFormByName's lookup, which
''' ignores case, each on a freshly shown Form1.
''' </summary>
Public Class OtrasTests
    Inherits Form1Base

    <Fact>
    Public Sub Permutar_lista_cada_orden_tambien_los_repetidos()
        ' "aab" repeats a letter, so each distinct order appears twice among the six results, and
        ' sorting makes the list comparable.
        forma.TextBox149.Text = "aab"
        forma.Button6.PerformClick()
        Dim items = forma.ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t)
        Assert.Equal({"aab", "aab", "aba", "aba", "baa", "baa"}, items.ToArray())
    End Sub

    <Fact>
    Public Sub Los_botones_de_tamano_estrechan_y_ensanchan()
        forma.Button12.PerformClick()
        Assert.Equal(New Drawing.Size(585, 720), forma.Size)
        Assert.True(forma.Button13.Visible And Not forma.Button12.Visible)

        forma.Button13.PerformClick()
        Assert.Equal(New Drawing.Size(1300, 720), forma.Size)
        Assert.True(forma.Button12.Visible And Not forma.Button13.Visible)
    End Sub

    <Fact>
    Public Sub GetFormByName_halla_el_formulario_abierto_sin_mirar_mayusculas()
        Assert.Same(forma, GetFormByName("FORM1"))
        Assert.Null(GetFormByName("Form2"))
        ' An empty name returns Nothing before any form is checked.
        Assert.Null(GetFormByName(""))
    End Sub
End Class
