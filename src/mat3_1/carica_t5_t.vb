' Creates ten text boxes on the shared form f, stores them in slots 1 to 10 of the shared array
' t5_t, hides them all and wires each one to its own key-press handler. Every handler forwards the
' same call to memorizza, tagged "t5" and "keypress", with the box's slot number and the pressed
' key's character code. It then overwrites the key character and calls ritorno. f and t5_t must
' exist before carica_textbox5 runs, and t5_t must accept indexes up to 10.
Namespace mat3_1
Module carica_t5_t
''' <summary>
''' Each box is added to f.Controls before it is stored, so the form and the array refer to the same
''' ten objects.
''' </summary>
Sub carica_textbox5()
Dim t5_1 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_1)
t5_t(1) = t5_1

Dim t5_2 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_2)
t5_t(2) = t5_2

Dim t5_3 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_3)
t5_t(3) = t5_3

Dim t5_4 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_4)
t5_t(4) = t5_4

Dim t5_5 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_5)
t5_t(5) = t5_5

Dim t5_6 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_6)
t5_t(6) = t5_6

Dim t5_7 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_7)
t5_t(7) = t5_7

Dim t5_8 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_8)
t5_t(8) = t5_8

Dim t5_9 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_9)
t5_t(9) = t5_9

Dim t5_10 As New System.Windows.Forms.TextBox
f.Controls.Add(t5_10)
t5_t(10) = t5_10

a = 1
Do
t5_t(a).visible = False
a = a + 1
Loop While a <= 10
' Handlers are attached through the local variables, which hold the same boxes as t5_t(1) to
' t5_t(10). Each handler hard-codes the slot number of the box it serves.
AddHandler t5_1.KeyPress, AddressOf puls1_t5_KeyPress
AddHandler t5_2.KeyPress, AddressOf puls2_t5_KeyPress
AddHandler t5_3.KeyPress, AddressOf puls3_t5_KeyPress
AddHandler t5_4.KeyPress, AddressOf puls4_t5_KeyPress
AddHandler t5_5.KeyPress, AddressOf puls5_t5_KeyPress
AddHandler t5_6.KeyPress, AddressOf puls6_t5_KeyPress
AddHandler t5_7.KeyPress, AddressOf puls7_t5_KeyPress
AddHandler t5_8.KeyPress, AddressOf puls8_t5_KeyPress
AddHandler t5_9.KeyPress, AddressOf puls9_t5_KeyPress
AddHandler t5_10.KeyPress, AddressOf puls10_t5_KeyPress
End Sub

''' <summary>
''' Passes True, the tag "t5", slot 1, the event name "keypress" and the UTF-16 code of the typed
''' character to memorizza. For example, typing "A" sends 65.
''' </summary>
Private Sub puls1_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
' The character is replaced only after AscW has read it, so memorizza still receives the original
' key code.
e.KeyChar = ""
' ritorno runs once per key press, after the key has been recorded and replaced.
ritorno()
End Sub

Private Sub puls2_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls3_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls4_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls5_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 5, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls6_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 6, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls7_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 7, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls8_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 8, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls9_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 9, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

''' <summary>
''' The last handler uses slot 10, matching t5_t(10) and the loop bound in carica_textbox5.
''' </summary>
Private Sub puls10_t5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t5", 10, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

End Module
End Namespace
