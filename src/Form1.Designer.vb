<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TextBox1..TextBox100, the 100 numbers, in rows of ten, and TextBox103..TextBox148, the
        'work boxes of the analysis, on the right. The code finds each box by its name, and the
        'boxes that it names as fields are set here too.
        '
        For n As Integer = 1 To 148
            If n = 101 Or n = 102 Or n = 143 Then Continue For
            Dim caja As New System.Windows.Forms.TextBox()
            caja.Name = "TextBox" & n
            If n <= 100 Then
                caja.Location = New System.Drawing.Point(12 + ((n - 1) Mod 10) * 55, 12 + ((n - 1) \ 10) * 24)
            Else
                caja.Location = New System.Drawing.Point(600 + ((n - 103) Mod 8) * 55, 12 + ((n - 103) \ 8) * 24)
            End If
            caja.Size = New System.Drawing.Size(50, 20)
            Me.Controls.Add(caja)
            Dim campo = Me.GetType().GetProperty(caja.Name, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            If campo IsNot Nothing Then campo.SetValue(Me, caja)
        Next
        Me.TextBox145.Text = "1"
        Me.TextBox146.Text = "1"
        Me.TextBox147.Text = "1"
        Me.TextBox148.Text = "1"
        '
        'TextBox101
        '
        Me.TextBox101 = New System.Windows.Forms.TextBox()
        Me.TextBox101.Location = New System.Drawing.Point(12, 262)
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.Size = New System.Drawing.Size(50, 20)
        '
        'TextBox149
        '
        Me.TextBox149 = New System.Windows.Forms.TextBox()
        Me.TextBox149.Location = New System.Drawing.Point(12, 294)
        Me.TextBox149.Name = "TextBox149"
        Me.TextBox149.Size = New System.Drawing.Size(124, 20)
        '
        'Button1
        '
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button1.Location = New System.Drawing.Point(68, 262)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 24)
        Me.Button1.Text = "Agregar"
        '
        'Button2
        '
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button2.Location = New System.Drawing.Point(142, 262)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 24)
        Me.Button2.Text = "Guardar"
        '
        'Button3
        '
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button3.Location = New System.Drawing.Point(216, 262)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 24)
        Me.Button3.Text = "Cargar"
        '
        'Button4
        '
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button4.Location = New System.Drawing.Point(290, 262)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 24)
        Me.Button4.Text = "Devolver"
        '
        'Button5
        '
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button5.Location = New System.Drawing.Point(364, 262)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 24)
        Me.Button5.Text = "Iniciar"
        '
        'Button11
        '
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button11.Location = New System.Drawing.Point(364, 262)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(70, 24)
        Me.Button11.Text = "Detener"
        Me.Button11.Visible = False
        '
        'Button7
        '
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button7.Location = New System.Drawing.Point(438, 262)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 24)
        Me.Button7.Text = "Contar"
        '
        'Button10
        '
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button10.Location = New System.Drawing.Point(512, 262)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(45, 24)
        Me.Button10.Text = "Salir"
        '
        'Button6
        '
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button6.Location = New System.Drawing.Point(142, 294)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(70, 24)
        Me.Button6.Text = "Permutar"
        '
        'Button12
        '
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button12.Location = New System.Drawing.Point(512, 294)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(45, 24)
        Me.Button12.Text = "<<"
        '
        'Button13
        '
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button13.Location = New System.Drawing.Point(512, 294)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(45, 24)
        Me.Button13.Text = ">>"
        Me.Button13.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox1.Location = New System.Drawing.Point(12, 326)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(270, 330)
        '
        'ListView2
        '
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ListView2.Location = New System.Drawing.Point(287, 326)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(270, 330)
        Me.ListView2.View = System.Windows.Forms.View.List
        '
        'ListView1
        '
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ListView1.Location = New System.Drawing.Point(600, 170)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(140, 490)
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'ListBox2
        '
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox2.Location = New System.Drawing.Point(748, 170)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(140, 490)
        '
        'ListBox3
        '
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox3.Location = New System.Drawing.Point(896, 170)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(140, 490)
        '
        'Form1
        '
        Me.Size = New System.Drawing.Size(1300, 720)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox101, Me.TextBox149, _
            Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.Button5, Me.Button11, Me.Button7, _
            Me.Button10, Me.Button6, Me.Button12, Me.Button13, Me.ListBox1, Me.ListView2, _
            Me.ListView1, Me.ListBox2, Me.ListBox3})
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox101 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox103 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox104 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox105 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox106 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox107 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox108 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox109 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox110 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox111 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox112 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox113 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox114 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox115 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox116 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox117 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox118 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox119 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox120 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox121 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox122 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox123 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox124 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox125 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox126 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox127 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox128 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox129 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox130 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox131 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox132 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox133 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox134 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox135 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox136 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox137 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox138 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox139 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox140 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox141 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox144 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox145 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox146 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
