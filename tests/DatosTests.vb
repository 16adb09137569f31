Imports System.Reflection

Public Class DatosTests
    Inherits Form1Base

    <Fact>
    Public Sub La_ventana_abre_con_guardar_devolver_e_iniciar_apagados()
        ' Only Button3 enables these three, so they start disabled.
        Assert.False(forma.Button2.Enabled)
        Assert.False(forma.Button4.Enabled)
        Assert.False(forma.Button5.Enabled)
    End Sub

    <Fact>
    Public Sub Cargar_llena_los_100_y_las_listas()
        Dim datos = Hoja()
        forma.Button3.PerformClick()

        Assert.Equal(datos, Numeros())
        ' "075" shows that a leading zero survives, because cells are read as their displayed
        ' text.
        Assert.Contains("075", datos)
        Assert.Equal(datos, forma.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        ' ListBox2 drops repeats but keeps first-seen order, while ListView1 keeps all 100
        ' entries.
        Assert.Equal(datos.Distinct().ToArray(), forma.ListBox2.Items.Cast(Of String)().ToArray())
        Assert.True(forma.Button2.Enabled And forma.Button4.Enabled And forma.Button5.Enabled)
    End Sub

    <Fact>
    Public Sub Guardar_escribe_las_cajas_y_Cargar_las_lee_de_nuevo()
        forma.Button3.PerformClick()
        Caja(1).Text = "045"
        Caja(100).Text = "999"
        Dim guardados = Numeros()

        ' MsgBox blocks until answered, so the answering timer must start before the click and
        ' fires inside the dialog's loop.
        ResponderSi()
        forma.Button2.PerformClick()
        Assert.Null(obj_excel)
        Assert.Equal(guardados, Hoja())
        Assert.Equal(guardados.Distinct().ToArray(), forma.ListBox2.Items.Cast(Of String)().ToArray())

        ' Emptying the boxes before reloading shows that the values come back from the file.
        forma.limpiarAg()
        forma.Button3.PerformClick()
        Assert.Equal(guardados, Numeros())
    End Sub

    ''' <summary>Answers the coming MsgBox with Yes, as the user would.</summary>
    Private Sub ResponderSi()
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   For Each dialogo As Form In Application.OpenForms
                                       If dialogo IsNot forma Then
                                           ' The timer is disposed first, so it answers only once;
                                           ' the first open form other than forma is taken as the
                                           ' dialog.
                                           reloj.Dispose()
                                           dialogo.DialogResult = DialogResult.Yes
                                           Exit For
                                       End If
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    <Fact>
    Public Sub Devolver_llena_las_cajas_desde_ListBox2()
        forma.Button3.PerformClick()
        Dim unicos = forma.ListBox2.Items.Cast(Of String)().ToArray()
        ' limpiarAg empties every box before devolver1 refills them, so "x" is gone afterwards.
        Caja(1).Text = "x"

        forma.Button4.PerformClick()

        Assert.Equal(unicos, Numeros().Take(unicos.Length).ToArray())
        ' devolver1 stops at the first missing ListBox2 item, so the boxes past the unique count
        ' stay empty.
        Assert.All(Numeros().Skip(unicos.Length), Sub(t) Assert.Equal("", t))
    End Sub

    <Fact>
    Public Sub Agregar_con_Enter_corre_los_numeros_y_pone_el_nuevo_al_final()
        forma.Button3.PerformClick()
        Dim antes = Numeros()
        Dim tecla = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim letra As New KeyPressEventArgs("a"c)
        ' Invoking OnKeyPress raises KeyPress as typing would, and a letter comes back Handled so
        ' it never reaches the box.
        tecla.Invoke(forma.TextBox101, {letra})
        Assert.True(letra.Handled)

        forma.TextBox101.Text = "456"
        tecla.Invoke(forma.TextBox101, {New KeyPressEventArgs(ChrW(Keys.Enter))})

        ' Each number moves up one slot, the first is dropped, and 456 fills slot 100.
        Assert.Equal(antes.Skip(1).Concat({"456"}).ToArray(), Numeros())
        Assert.Equal("", forma.TextBox101.Text)
    End Sub
End Class
