' Drives a form that keeps up to 100 values in TextBox1 to TextBox100 and counts how often digit
' recombinations of three chosen values occur among them. Loading copies the boxes into ListBox2,
' deduplicated, and into ListView1, with repeats kept. Timer1 steps three counters in TextBox146
' to TextBox148 and copies the boxes they name into TextBox103 to TextBox105. The TextChanged
' handlers then split that triple into nine single characters and flag unusable triples in
' TextBox145. For a usable triple, ver1 builds 27 recombinations, matches them against ListView1
' and appends the hit count to ListBox1; selecting a ListBox1 line lists that triple's
' recombinations in ListView2.
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "METODOS"
    ''' <summary>
    ''' Copies TextBox1 to TextBox100 in order into ListBox2 and ListView1, so item index n-1
    ''' matches box n. Me.Controls returns Nothing for a name it lacks, so a gap makes .Text throw
    ''' and the empty Catch ends the loop there, keeping only the boxes before it.
    ''' </summary>
    Public Sub LlenarAg()
        Try
            Dim elementos As TextBox
            For n As Integer = 1 To 100
                elementos = DirectCast(Me.Controls("TextBox" & n), TextBox)
                ListBox2.Items.Add(elementos.Text)
                ListView1.Items.Add(elementos.Text)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Empties TextBox1 to TextBox100; as in the other loops, a box that can't be found stops it
    ''' silently.
    ''' </summary>
    Public Sub limpiarAg()
        Try
            Dim elementos As TextBox
            For n As Integer = 1 To 100
                elementos = DirectCast(Me.Controls("TextBox" & n), TextBox)
                elementos.Text = ""
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Refills TextBox1 to TextBox100 from ListBox2 by position. When ListBox2 holds fewer than 100
    ''' items, say 60 after deduplication, reading the item for box 61 throws and the loop stops, so
    ''' boxes 61 to 100 keep what was in them before.
    ''' </summary>
    Public Sub devolver1()
        Try
            Dim elementos As TextBox
            For n As Integer = 1 To 100
                elementos = DirectCast(Me.Controls("TextBox" & n), TextBox)
                elementos.Text = ListBox2.Items(n - 1).ToString()
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shifts every value one box down: box n takes the text of box n+1. On the last pass n is 100,
    ''' so TextBox100 receives TextBox101, the digit entry box, and the old TextBox1 value is
    ''' overwritten.
    ''' </summary>
    Public Sub MOVER()
        Try
            Dim a1 As TextBox
            Dim b1 As TextBox
            For n As Integer = 1 To 100

                a1 = DirectCast(Me.Controls("TextBox" & n), TextBox)
                b1 = DirectCast(Me.Controls("TextBox" & (n + 1)), TextBox)

                a1.Text = b1.Text

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each loop starts and ends at the same counter value, so each makes a single pass. Together
    ''' they copy the boxes named by TextBox146, TextBox147 and TextBox148 into TextBox103 to
    ''' TextBox105. Those writes fire the splitting and checking handlers, so TextBox145 already
    ''' describes the new triple when it is read below. A non-numeric counter makes CInt throw and
    ''' the tick does nothing more.
    ''' </summary>
    Public Sub filtrar2()
        Try
            Dim a1 As TextBox
            Dim b1 As TextBox
            Dim c1 As TextBox
            Dim var1, var2, var3, cont1, cont2, cont3 As String
            cont1 = TextBox146.Text
            cont2 = TextBox147.Text
            cont3 = TextBox148.Text

            For n As Integer = CInt(TextBox146.Text) To CInt(cont1)
                a1 = DirectCast(Me.Controls("TextBox" & n), TextBox)
                For j As Integer = CInt(TextBox147.Text) To CInt(cont2)
                    b1 = DirectCast(Me.Controls("TextBox" & j), TextBox)
                    For h As Integer = CInt(TextBox148.Text) To CInt(cont3)
                        c1 = DirectCast(Me.Controls("TextBox" & h), TextBox)
                        TextBox103.Text = a1.Text
                        TextBox104.Text = b1.Text
                        TextBox105.Text = c1.Text
                    Next
                Next
            Next

            var1 = TextBox146.Text 'VALOR 1
            var2 = TextBox147.Text ' VALOR 2
            var3 = TextBox148.Text ' VALOR 3

            ' Only a triple with TextBox145 at 0 is scored by ver1; both branches advance the
            ' counters the same way. The third counter climbs to 100, then resets to 1 and carries
            ' into the second. The second resets at 99 and carries into the first, and the timer
            ' stops when the first reaches 98. For example 5, 12, 100 becomes 5, 13, 1, and 5, 98,
            ' 100 becomes 6, 1, 1.
            If TextBox145.Text = 0 Then
                If TextBox148.Text = "100" Then
                    TextBox147.Text = CDbl(var2) + 1
                    TextBox148.Text = "1"
                    If TextBox147.Text = 99 Then
                        TextBox147.Text = "1"
                        TextBox146.Text = CDbl(var1) + 1
                        If TextBox146.Text = 98 Then
                            Timer1.Stop()
                        End If
                    End If
                Else
                    TextBox148.Text = CDbl(var3) + 1
                End If

                ' The counters have already moved on, but TextBox103 to TextBox105 still hold the
                ' triple copied in above, which is what gets scored.
                ver1()
            Else
                If TextBox148.Text = "100" Then

                    TextBox147.Text = CDbl(var2) + 1
                    TextBox148.Text = "1"
                    If TextBox147.Text = 99 Then
                        TextBox147.Text = "1"
                        TextBox146.Text = CDbl(var1) + 1
                        If TextBox146.Text = 98 Then
                            Timer1.Stop()
                        End If
                    End If

                Else
                    TextBox148.Text = CDbl(var3) + 1
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Scores the triple in TextBox103 to TextBox105. After los_27 fills TextBox115 to TextBox141,
    ''' each recombination in turn is placed in TextBox144 and passed to ver_1, which adds every
    ''' ListView1 match to ListBox3. ListView1 keeps repeats, so a value loaded twice counts twice.
    ''' </summary>
    Sub ver1()


        los_27()
        TextBox144.Text = TextBox115.Text
        ver_1()
        TextBox144.Text = TextBox116.Text
        ver_1()
        TextBox144.Text = TextBox117.Text
        ver_1()
        TextBox144.Text = TextBox118.Text
        ver_1()
        TextBox144.Text = TextBox119.Text
        ver_1()
        TextBox144.Text = TextBox120.Text
        ver_1()
        TextBox144.Text = TextBox121.Text
        ver_1()
        TextBox144.Text = TextBox122.Text
        ver_1()
        TextBox144.Text = TextBox123.Text
        ver_1()
        TextBox144.Text = TextBox124.Text
        ver_1()
        TextBox144.Text = TextBox125.Text
        ver_1()
        TextBox144.Text = TextBox126.Text
        ver_1()
        TextBox144.Text = TextBox127.Text
        ver_1()
        TextBox144.Text = TextBox128.Text
        ver_1()
        TextBox144.Text = TextBox129.Text
        ver_1()
        TextBox144.Text = TextBox130.Text
        ver_1()
        TextBox144.Text = TextBox131.Text
        ver_1()
        TextBox144.Text = TextBox132.Text
        ver_1()
        TextBox144.Text = TextBox133.Text
        ver_1()
        TextBox144.Text = TextBox134.Text
        ver_1()
        TextBox144.Text = TextBox135.Text
        ver_1()
        TextBox144.Text = TextBox136.Text
        ver_1()
        TextBox144.Text = TextBox137.Text
        ver_1()
        TextBox144.Text = TextBox138.Text
        ver_1()
        TextBox144.Text = TextBox139.Text
        ver_1()
        TextBox144.Text = TextBox140.Text
        ver_1()
        TextBox144.Text = TextBox141.Text
        ver_1()

        ' Records a line such as "4 123 456 789". ListBox1_SelectedIndexChanged reads the triple
        ' back from the last 11 characters, which lines up only when each part is three
        ' characters. Clearing ListBox3 lets the next triple count from zero.
        ListBox1.Items.Add(Me.ListBox3.Items.Count & " " & TextBox103.Text & " " & TextBox104.Text & " " & TextBox105.Text)
        Me.ListBox3.Items.Clear()


    End Sub

    ''' <summary>
    ''' Builds all 27 recombinations: the first character comes from TextBox106 to TextBox108, the
    ''' second from TextBox109 to TextBox111 and the third from TextBox112 to TextBox114. With the
    ''' triple 123, 456, 789, TextBox115 gets 123, TextBox116 126, TextBox118 153 and TextBox141
    ''' 789.
    ''' </summary>
    Sub los_27()
        Try

            TextBox115.Text = TextBox106.Text & TextBox109.Text & TextBox112.Text
            TextBox116.Text = TextBox106.Text & TextBox109.Text & TextBox113.Text
            TextBox117.Text = TextBox106.Text & TextBox109.Text & TextBox114.Text
            TextBox118.Text = TextBox106.Text & TextBox110.Text & TextBox112.Text
            TextBox119.Text = TextBox106.Text & TextBox110.Text & TextBox113.Text
            TextBox120.Text = TextBox106.Text & TextBox110.Text & TextBox114.Text
            TextBox121.Text = TextBox106.Text & TextBox111.Text & TextBox112.Text
            TextBox122.Text = TextBox106.Text & TextBox111.Text & TextBox113.Text
            TextBox123.Text = TextBox106.Text & TextBox111.Text & TextBox114.Text
            TextBox124.Text = TextBox107.Text & TextBox109.Text & TextBox112.Text
            TextBox125.Text = TextBox107.Text & TextBox109.Text & TextBox113.Text
            TextBox126.Text = TextBox107.Text & TextBox109.Text & TextBox114.Text
            TextBox127.Text = TextBox107.Text & TextBox110.Text & TextBox112.Text
            TextBox128.Text = TextBox107.Text & TextBox110.Text & TextBox113.Text
            TextBox129.Text = TextBox107.Text & TextBox110.Text & TextBox114.Text
            TextBox130.Text = TextBox107.Text & TextBox111.Text & TextBox112.Text
            TextBox131.Text = TextBox107.Text & TextBox111.Text & TextBox113.Text
            TextBox132.Text = TextBox107.Text & TextBox111.Text & TextBox114.Text
            TextBox133.Text = TextBox108.Text & TextBox109.Text & TextBox112.Text
            TextBox134.Text = TextBox108.Text & TextBox109.Text & TextBox113.Text
            TextBox135.Text = TextBox108.Text & TextBox109.Text & TextBox114.Text
            TextBox136.Text = TextBox108.Text & TextBox110.Text & TextBox112.Text
            TextBox137.Text = TextBox108.Text & TextBox110.Text & TextBox113.Text
            TextBox138.Text = TextBox108.Text & TextBox110.Text & TextBox114.Text
            TextBox139.Text = TextBox108.Text & TextBox111.Text & TextBox112.Text
            TextBox140.Text = TextBox108.Text & TextBox111.Text & TextBox113.Text
            TextBox141.Text = TextBox108.Text & TextBox111.Text & TextBox114.Text

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Compares TextBox144 with every ListView1 item by exact text and adds each match to ListBox3,
    ''' whose count ver1 reports. Each item is deselected first, so only matches from the latest
    ''' call stay selected.
    ''' </summary>
    Sub ver_1()
        Try

            For Each item As ListViewItem In Me.ListView1.Items
                item.Selected = False
                If (item.Text = TextBox144.Text) Then
                    item.Selected = True
                    Me.ListBox3.Items.Add(item.Text)
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Hands the work to llenar_100; any exception from it is swallowed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            llenar_100()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim Mensaje As MsgBoxResult

            ' On Yes, abrir_datos, guardar_datos and cerrar_excel run in that order, then the
            ' lists are rebuilt as in Button3_Click. On No nothing is called and a notice is
            ' shown.
            Mensaje = MsgBox("Desea Reemplazar la Base de Datos", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "DATOS")
            If Mensaje = MsgBoxResult.Yes Then
                abrir_datos()
                guardar_datos()
                cerrar_excel()
                Button2.Enabled = False
                ListBox2.Items.Clear()
                ListView1.Items.Clear()
                LlenarAg()
                ' Only ListBox2 is deduplicated; ListView1 keeps every box value, repeats
                ' included, for matching in ver_1.
                Dim cadena = ListBox2.Items.Cast(Of String)()
                Dim unicos = cadena.Distinct().ToArray()
                ListBox2.Items.Clear()
                ListBox2.Items.AddRange(unicos)
                TextBox101.Focus()
            Else
                MsgBox("No se Guardo la Informacion", MsgBoxStyle.Information, "DATOS")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enables Button2, Button4 and Button5 and calls abrir_datos, leer_datos and cerrar_excel in
    ''' that order. It then rebuilds ListBox2 and ListView1 from the boxes, deduplicating only
    ''' ListBox2.
    ''' </summary>
    Public Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Button2.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            abrir_datos()
            leer_datos()
            cerrar_excel()
            ListBox2.Items.Clear()
            ListView1.Items.Clear()
            LlenarAg()
            Dim cadena = ListBox2.Items.Cast(Of String)()
            Dim unicos = cadena.Distinct().ToArray()
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(unicos)
            TextBox101.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the boxes from the deduplicated ListBox2, so repeated values drop out and the freed
    ''' boxes at the end stay empty.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            limpiarAg()
            devolver1()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Button5 and Button11 swap visibility so only the start or the stop button shows.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Timer1.Start()
        Button5.Visible = False
        Button11.Visible = True
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        SACAR_PERMUTAS()

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub TextBox101_KeyPress(sender As Object, e As KeyPressEventArgs) _
             Handles TextBox101.KeyPress
        ' Only digits and control keys reach the box, and Enter also triggers Button1.
        e.Handled = Not IsNumeric(e.KeyChar) And Not Char.IsControl(e.KeyChar)
        If Asc(e.KeyChar) = Keys.Enter Then
            Button1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Sets TextBox145 to 1 when the triple can't be scored: any of the nine single-character boxes
    ''' is empty, or two firsts, two seconds or two thirds are equal. The triple 123, 456, 789 gives
    ''' 0, while 123, 156, 789 gives 1 because 1 repeats among the firsts.
    ''' </summary>
    Private Sub TextBox145_TextChanged(sender As Object, e As EventArgs) _
        Handles TextBox142.TextChanged, TextBox106.TextChanged, TextBox107.TextChanged, TextBox108.TextChanged,
        TextBox109.TextChanged, TextBox110.TextChanged, TextBox111.TextChanged, TextBox112.TextChanged,
        TextBox113.TextChanged, TextBox114.TextChanged
        If TextBox106.Text = TextBox107.Text Or TextBox107.Text = TextBox108.Text Or TextBox108.Text = TextBox106.Text Or TextBox109.Text = TextBox110.Text Or TextBox110.Text = TextBox111.Text Or TextBox111.Text = TextBox109.Text Or TextBox112.Text = TextBox113.Text Or TextBox113.Text = TextBox114.Text Or TextBox114.Text = TextBox112.Text Or TextBox106.Text = "" Or TextBox107.Text = "" Or TextBox108.Text = "" Or TextBox109.Text = "" Or TextBox110.Text = "" Or TextBox111.Text = "" Or TextBox112.Text = "" Or TextBox113.Text = "" Or TextBox114.Text = "" Then
            Me.TextBox145.Text = 1
        Else
            Me.TextBox145.Text = 0

        End If


    End Sub

    ''' <summary>
    ''' Spreads the first three characters of each value so that TextBox106 to TextBox108 hold the
    ''' firsts, TextBox109 to TextBox111 the seconds and TextBox112 to TextBox114 the thirds. Mid
    ''' returns an empty string past the end, so a value shorter than three characters leaves a box
    ''' empty and TextBox145 becomes 1.
    ''' </summary>
    Private Sub TextBox103_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TextBox103.TextChanged, TextBox104.TextChanged, TextBox105.TextChanged
        Try
            TextBox106.Text = Mid(TextBox103.Text, 1, 1)
            TextBox109.Text = Mid(TextBox103.Text, 2, 1)
            TextBox112.Text = Mid(TextBox103.Text, 3, 1)

            TextBox107.Text = Mid(TextBox104.Text, 1, 1)
            TextBox110.Text = Mid(TextBox104.Text, 2, 1)
            TextBox113.Text = Mid(TextBox104.Text, 3, 1)

            TextBox108.Text = Mid(TextBox105.Text, 1, 1)
            TextBox111.Text = Mid(TextBox105.Text, 2, 1)
            TextBox114.Text = Mid(TextBox105.Text, 3, 1)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The timer is stopped before the form closes, and only after the user confirms.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            Dim Mensaje As MsgBoxResult
            Mensaje = MsgBox("Cerrar el programa", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "DATOS")
            If Mensaje = MsgBoxResult.Yes Then
                Me.Timer1.Stop()
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Timer1.Stop()
        Button5.Visible = True
        Button11.Visible = False
    End Sub

    ''' <summary>
    ''' The interval is set to 2000 ms on every tick, so only the first tick uses whatever interval
    ''' was set beforehand.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Interval = 2000
        filtrar2()
    End Sub


    ''' <summary>
    ''' Switches between a 585-pixel-wide and a 1300-pixel-wide window, both 720 high, swapping
    ''' Button12 and Button13 so one is shown at a time.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            Me.Size = New Size(585, 720)
            Button13.Visible = True
            Button12.Visible = False
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try
            Me.Size = New Size(1300, 720)
            Button12.Visible = True
            Button13.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)
        ver1()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Restores a recorded triple: the right 11 characters of the ListBox1 line drop the count.
    ''' Writing the three parts to TextBox103 to TextBox105 refills the single-character boxes
    ''' through their TextChanged handler before los_27 runs.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ListView2.Clear()
            TextBox142.Text = Microsoft.VisualBasic.Right(ListBox1.SelectedItem, 11)
            ' Takes the three numbers back, so "123 456 789" gives "123", "456" and "789".
            TextBox103.Text = Mid(TextBox142.Text, 1, 3)
            TextBox104.Text = Mid(TextBox142.Text, 5, 3)
            TextBox105.Text = Mid(TextBox142.Text, 9, 3)

            los_27()
            Dim elementos As TextBox
            ' Lists the 27 recombinations in ListView2, which was cleared above.
            For n As Integer = 115 To 141
                elementos = DirectCast(Me.Controls("TextBox" & n), TextBox)
                ListView2.Items.Add(elementos.Text)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' los_27 runs here and again inside ver1; each click adds a new line for the current triple to
    ''' ListBox1.
    ''' </summary>
    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click
        los_27()
        ver1()
    End Sub


End Class


Module Module1
    ''' <summary>
    ''' Returns the first open form whose Name matches formName ignoring case, or Nothing when none
    ''' does. In Visual Basic a Nothing string equals String.Empty, so an empty or Nothing name
    ''' returns Nothing at once.
    ''' </summary>
    Public Function GetFormByName(ByVal formName As String) As Form
        If formName = String.Empty Then Return Nothing
        For Each f As Form In Application.OpenForms
            If f.Name.ToUpperInvariant() = formName.ToUpperInvariant Then
                Return f
            End If
        Next
        Return Nothing
    End Function
End Module
