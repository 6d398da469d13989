' Builds ten TextBox controls, adds each to f, stores them in t1_t(1) through t1_t(10), and then
' hides all ten. Index 0 is not used, so t1_t needs an upper bound of at least 10.
Namespace mat3_1
Module carica_t1_t
    Public Sub carica_10textbox1()

        ' Each box goes on f first and is then stored in the array, so both f and the array end up
        ' holding the same control.
        Dim textBox1 As New TextBox
        f.Controls.Add(textBox1)
        t1_t(1) = textBox1

        Dim textBox2 As New TextBox
        f.Controls.Add(textBox2)
        t1_t(2) = textBox2

        Dim textBox3 As New TextBox
        f.Controls.Add(textBox3)
        t1_t(3) = textBox3

        Dim textBox4 As New TextBox
        f.Controls.Add(textBox4)
        t1_t(4) = textBox4

        Dim textBox5 As New TextBox
        f.Controls.Add(textBox5)
        t1_t(5) = textBox5

        Dim textBox6 As New TextBox
        f.Controls.Add(textBox6)
        t1_t(6) = textBox6

        Dim textBox7 As New TextBox
        f.Controls.Add(textBox7)
        t1_t(7) = textBox7

        Dim textBox8 As New TextBox
        f.Controls.Add(textBox8)
        t1_t(8) = textBox8

        Dim textBox9 As New TextBox
        f.Controls.Add(textBox9)
        t1_t(9) = textBox9

        Dim textBox10 As New TextBox
        f.Controls.Add(textBox10)
        t1_t(10) = textBox10

        ' Only slots 1 to 10 are hidden, which matches the boxes created above.
        For a = 1 To 10


            t1_t(a).visible = False

        Next

    End Sub
End Module
End Namespace
