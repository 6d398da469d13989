Namespace mat3_1
''' <summary>
''' Builds thirty hidden text boxes on the form f, stores them in tt(1) to tt(30), and gives each
''' one its own KeyPress handler. When a box gets a key, its handler passes the fixed group "t", the
''' box's own index and the key's character code to memorizza. The handler then cancels the
''' keystroke and calls ritorno. The boxes therefore act as places that capture keys rather than as
''' input fields, and their text is never changed by typing. The shared f, tt and a must be usable
''' before carica_30textbox runs, and no handler can fire until that routine has finished wiring.
''' </summary>
Module carica_tt
''' <summary>
''' This follows the same pattern as carica_textbox5 for the thirty boxes of group "t", stored in
''' tt(1) to tt(30). tt needs an upper bound of at least 30, slot 0 stays untouched, and f must
''' already exist. A second call adds thirty more boxes without removing the first ones.
''' </summary>
Sub carica_30textbox()
' Each box is created with the control defaults. Nothing here sets Location, Size or Text, so all
' thirty share the same default position on f and differ only by their slot in tt.
Dim t_1 As New System.Windows.Forms.TextBox
' Adding the box to f.Controls puts it in the form's control collection, which lets it be shown
' and raise events. If f were Nothing, this line would throw before tt(1) is assigned.
f.Controls.Add(t_1)
' The local and tt(1) refer to the same TextBox. The local is still needed further down, because
' the handlers are attached through it and not through the array.
tt(1) = t_1

Dim t_2 As New System.Windows.Forms.TextBox
f.Controls.Add(t_2)
tt(2) = t_2

Dim t_3 As New System.Windows.Forms.TextBox
f.Controls.Add(t_3)
tt(3) = t_3

Dim t_4 As New System.Windows.Forms.TextBox
f.Controls.Add(t_4)
tt(4) = t_4

Dim t_5 As New System.Windows.Forms.TextBox
f.Controls.Add(t_5)
tt(5) = t_5

Dim t_6 As New System.Windows.Forms.TextBox
f.Controls.Add(t_6)
tt(6) = t_6

Dim t_7 As New System.Windows.Forms.TextBox
f.Controls.Add(t_7)
tt(7) = t_7

Dim t_8 As New System.Windows.Forms.TextBox
f.Controls.Add(t_8)
tt(8) = t_8

Dim t_9 As New System.Windows.Forms.TextBox
f.Controls.Add(t_9)
tt(9) = t_9

' Each block repeats the same steps: create, add, store. The number in the local's name must equal
' the tt subscript, because the handlers are attached by local name. A mismatch would give slot n
' a box that reports a different index.
Dim t_10 As New System.Windows.Forms.TextBox
f.Controls.Add(t_10)
tt(10) = t_10

Dim t_11 As New System.Windows.Forms.TextBox
f.Controls.Add(t_11)
tt(11) = t_11

Dim t_12 As New System.Windows.Forms.TextBox
f.Controls.Add(t_12)
tt(12) = t_12

Dim t_13 As New System.Windows.Forms.TextBox
f.Controls.Add(t_13)
tt(13) = t_13

Dim t_14 As New System.Windows.Forms.TextBox
f.Controls.Add(t_14)
tt(14) = t_14

Dim t_15 As New System.Windows.Forms.TextBox
f.Controls.Add(t_15)
tt(15) = t_15

Dim t_16 As New System.Windows.Forms.TextBox
f.Controls.Add(t_16)
tt(16) = t_16

Dim t_17 As New System.Windows.Forms.TextBox
f.Controls.Add(t_17)
tt(17) = t_17

Dim t_18 As New System.Windows.Forms.TextBox
f.Controls.Add(t_18)
tt(18) = t_18

Dim t_19 As New System.Windows.Forms.TextBox
f.Controls.Add(t_19)
tt(19) = t_19

' On a second call these assignments overwrite the slots, so tt points only at the newest boxes.
' The earlier ones stay in f.Controls with their handlers still attached.
Dim t_20 As New System.Windows.Forms.TextBox
f.Controls.Add(t_20)
tt(20) = t_20

Dim t_21 As New System.Windows.Forms.TextBox
f.Controls.Add(t_21)
tt(21) = t_21

Dim t_22 As New System.Windows.Forms.TextBox
f.Controls.Add(t_22)
tt(22) = t_22

Dim t_23 As New System.Windows.Forms.TextBox
f.Controls.Add(t_23)
tt(23) = t_23

Dim t_24 As New System.Windows.Forms.TextBox
f.Controls.Add(t_24)
tt(24) = t_24

Dim t_25 As New System.Windows.Forms.TextBox
f.Controls.Add(t_25)
tt(25) = t_25

Dim t_26 As New System.Windows.Forms.TextBox
f.Controls.Add(t_26)
tt(26) = t_26

Dim t_27 As New System.Windows.Forms.TextBox
f.Controls.Add(t_27)
tt(27) = t_27

Dim t_28 As New System.Windows.Forms.TextBox
f.Controls.Add(t_28)
tt(28) = t_28

Dim t_29 As New System.Windows.Forms.TextBox
f.Controls.Add(t_29)
tt(29) = t_29

Dim t_30 As New System.Windows.Forms.TextBox
f.Controls.Add(t_30)
' This is the last store. If tt's upper bound were below 30, one of these assignments would throw
' IndexOutOfRangeException after some boxes had already been added to f and before any had been
' hidden or wired.
tt(30) = t_30


' The shared a is left at 31 after this loop. Do ... Loop While runs the body before testing,
' which works here only because a starts at 1.
a = 1
' Trace: a=1 hides tt(1) and becomes 2, and 2<=30 repeats. When a=30, tt(30) is hidden, a becomes
' 31 and the test fails, so the body runs exactly thirty times.
Do
' Visibility is set through the array rather than the locals, so this relies on tt(1) to tt(30)
' having just been filled above. A hidden box stays in f.Controls and keeps the KeyPress wiring
' added below.
tt(a).visible = False
a = a + 1
Loop While a <= 30
' The order of attachment does not matter, but the pairing does. tt(n) must get puls{n}_t_KeyPress
' so the recorded index matches the array slot. The handlers are attached through the locals,
' which are the same objects stored in tt.
AddHandler t_1.KeyPress, AddressOf puls1_t_KeyPress
' Handlers are added and never removed. Calling the routine again wires only the new boxes, so no
' box ends up with two handlers.
AddHandler t_2.KeyPress, AddressOf puls2_t_KeyPress
AddHandler t_3.KeyPress, AddressOf puls3_t_KeyPress
AddHandler t_4.KeyPress, AddressOf puls4_t_KeyPress
AddHandler t_5.KeyPress, AddressOf puls5_t_KeyPress
AddHandler t_6.KeyPress, AddressOf puls6_t_KeyPress
AddHandler t_7.KeyPress, AddressOf puls7_t_KeyPress
AddHandler t_8.KeyPress, AddressOf puls8_t_KeyPress
AddHandler t_9.KeyPress, AddressOf puls9_t_KeyPress
AddHandler t_10.KeyPress, AddressOf puls10_t_KeyPress
AddHandler t_11.KeyPress, AddressOf puls11_t_KeyPress
AddHandler t_12.KeyPress, AddressOf puls12_t_KeyPress
AddHandler t_13.KeyPress, AddressOf puls13_t_KeyPress
AddHandler t_14.KeyPress, AddressOf puls14_t_KeyPress
AddHandler t_15.KeyPress, AddressOf puls15_t_KeyPress
AddHandler t_16.KeyPress, AddressOf puls16_t_KeyPress
AddHandler t_17.KeyPress, AddressOf puls17_t_KeyPress
AddHandler t_18.KeyPress, AddressOf puls18_t_KeyPress
AddHandler t_19.KeyPress, AddressOf puls19_t_KeyPress
AddHandler t_20.KeyPress, AddressOf puls20_t_KeyPress
AddHandler t_21.KeyPress, AddressOf puls21_t_KeyPress
AddHandler t_22.KeyPress, AddressOf puls22_t_KeyPress
AddHandler t_23.KeyPress, AddressOf puls23_t_KeyPress
AddHandler t_24.KeyPress, AddressOf puls24_t_KeyPress
AddHandler t_25.KeyPress, AddressOf puls25_t_KeyPress
AddHandler t_26.KeyPress, AddressOf puls26_t_KeyPress
AddHandler t_27.KeyPress, AddressOf puls27_t_KeyPress
AddHandler t_28.KeyPress, AddressOf puls28_t_KeyPress
AddHandler t_29.KeyPress, AddressOf puls29_t_KeyPress
' After this line all thirty boxes are wired. A key pressed in any of them runs exactly one puls
' handler, the one named with the same number.
AddHandler t_30.KeyPress, AddressOf puls30_t_KeyPress

End Sub

''' <summary>
''' This records the key for box 1 of group "t" and then suppresses it. Every argument other than
''' the flag, the group, the index, "keypress" and the key code is passed as Nothing.
''' </summary>
Private Sub puls1_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
' AscW returns the UTF-16 code unit, so "a" gives 97 and "é" gives 233. It has to run before
' KeyChar is cleared, or the recorded code would be 0.
memorizza(True, Nothing, "t", 1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
' Assigning an empty string to a Char yields character 0, which leaves the box text unchanged.
e.KeyChar = ""
' This runs on every keystroke, and only after the key has been recorded and suppressed.
ritorno()
End Sub

Private Sub puls2_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
' The index is a literal and sender is ignored. A copied handler must have both its name and this
' number changed, or its keys are recorded under the wrong box.
memorizza(True, Nothing, "t", 2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
' KeyChar is cleared inside the event, before the event returns. This is what stops the TextBox
' from inserting the character; setting it after the event returns would have no effect.
e.KeyChar = ""
' Nothing about this box or key is passed to ritorno. It sees only what is reachable outside this
' handler.
ritorno()
End Sub

Private Sub puls3_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
' Example: pressing Shift+A in tt(3) gives KeyChar "A", so AscW yields 65. memorizza is then
' called with "t", 3, "keypress" and 65 in their positions, and Nothing everywhere else.
memorizza(True, Nothing, "t", 3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls4_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
' Control keys that raise KeyPress are recorded too. Enter arrives as code 13 and Backspace as 8,
' and both are suppressed like printable keys. Keys that raise no KeyPress, such as the arrows,
' never reach memorizza.
memorizza(True, Nothing, "t", 4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls5_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
' The call has nineteen arguments: the group is third, the index fourth, "keypress" thirteenth and
' the key code seventeenth. Any change to memorizza's parameters must be repeated in all thirty
' handlers.
memorizza(True, Nothing, "t", 5, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls6_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 6, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls7_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 7, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls8_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 8, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls9_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 9, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

''' <summary>
''' sender would be the same object as tt(10), but it is not read. The index comes only from the
''' literal, so the recorded number depends on which handler was attached, not on which box raised
''' the event.
''' </summary>
Private Sub puls10_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 10, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls11_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 11, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls12_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 12, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls13_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 13, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

''' <summary>
''' AscW works on the single UTF-16 unit in KeyChar. A character outside the Basic Multilingual
''' Plane arrives as two KeyPress events, and each half is recorded separately under the same index.
''' </summary>
Private Sub puls14_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 14, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls15_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 15, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls16_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 16, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls17_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 17, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls18_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 18, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls19_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 19, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

''' <summary>
''' All thirty handlers differ only in their name and this literal. Any change to the order of the
''' three steps must be made in every one of them, or boxes will behave differently from each other.
''' </summary>
Private Sub puls20_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 20, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls21_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 21, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls22_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 22, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls23_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 23, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls24_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 24, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls25_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 25, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

''' <summary>
''' The order matters: recording reads KeyChar, clearing it then cancels the key, and ritorno runs
''' last. Moving ritorno earlier would run it before this key had been recorded.
''' </summary>
Private Sub puls26_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 26, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls27_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 27, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls28_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 28, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

''' <summary>
''' A keystroke in tt(29) is recorded with index 29 even if the box was never shown. Whether it can
''' get focus while hidden is decided outside this handler.
''' </summary>
Private Sub puls29_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
memorizza(True, Nothing, "t", 29, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
ritorno()
End Sub

Private Sub puls30_t_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
' Index 30 is the last slot. A 31st box would need its own handler, a larger tt, and a wider hide
' loop.
memorizza(True, Nothing, "t", 30, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress",Nothing,Nothing,Nothing,AscW(e.KeyChar), Nothing, Nothing)
e.KeyChar = ""
' When ritorno returns, the event ends with KeyChar still cleared, so the box's text stays as it
' was before the key.
ritorno()
End Sub


End Module
End Namespace
