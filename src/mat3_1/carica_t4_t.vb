' Builds a bank of forty hidden text boxes, stores them in slots 1 to 40 of t4_t, and sends every
' keystroke typed into them to memorizza. carica_textbox4 has to run before any of these boxes can
' be used, because within this module it is the only code that fills t4_t and attaches the
' handlers. Each box gets its own private handler, and the handlers differ only in a hard-coded
' slot number. That number identifies the box a key came from, so sender is never inspected. Every
' handler records the key's character code through memorizza, then overwrites e.KeyChar so the box
' does not receive the typed character, and finally calls ritorno.
Namespace mat3_1
Module carica_t4_t
    ''' <summary>
    ''' The method works in three stages: it creates the boxes, hides them, and then wires their
    ''' handlers. t4_t must already be allocated with an upper bound of at least 40. If it is not,
    ''' storing into the first out-of-range slot throws IndexOutOfRangeException, and by then the
    ''' earlier boxes are already in f.Controls. Calling the method a second time builds forty more
    ''' boxes. t4_t then points at the new boxes, while the earlier ones stay in f.Controls with
    ''' their handlers attached, still reporting the same slot numbers.
    ''' </summary>
    Public Sub carica_textbox4()
        ' No Location, Size or Text is set on any box, so all forty start with the TextBox
        ' defaults and share the same default location.
        Dim t1 As New TextBox()
        f.Controls.Add(t1)
        ' Slot numbering starts at 1. Slot 0 of t4_t is never written here, and both the hiding
        ' loop and the handlers below use only 1 to 40.
        t4_t(1) = t1
        Dim t2 As New TextBox()
        f.Controls.Add(t2)
        t4_t(2) = t2
        Dim t3 As New TextBox()
        f.Controls.Add(t3)
        t4_t(3) = t3
        Dim t4 As New TextBox()
        f.Controls.Add(t4)
        t4_t(4) = t4
        Dim t5 As New TextBox()
        f.Controls.Add(t5)
        t4_t(5) = t5
        Dim t6 As New TextBox()
        f.Controls.Add(t6)
        t4_t(6) = t6
        Dim t7 As New TextBox()
        f.Controls.Add(t7)
        t4_t(7) = t7
        Dim t8 As New TextBox()
        f.Controls.Add(t8)
        t4_t(8) = t8
        Dim t9 As New TextBox()
        f.Controls.Add(t9)
        t4_t(9) = t9
        Dim t10 As New TextBox()
        f.Controls.Add(t10)
        t4_t(10) = t10
        Dim t11 As New TextBox()
        f.Controls.Add(t11)
        t4_t(11) = t11
        Dim t12 As New TextBox()
        f.Controls.Add(t12)
        t4_t(12) = t12
        Dim t13 As New TextBox()
        f.Controls.Add(t13)
        t4_t(13) = t13
        Dim t14 As New TextBox()
        f.Controls.Add(t14)
        t4_t(14) = t14
        Dim t15 As New TextBox()
        f.Controls.Add(t15)
        t4_t(15) = t15
        Dim t16 As New TextBox()
        f.Controls.Add(t16)
        t4_t(16) = t16
        Dim t17 As New TextBox()
        f.Controls.Add(t17)
        t4_t(17) = t17
        Dim t18 As New TextBox()
        f.Controls.Add(t18)
        t4_t(18) = t18
        Dim t19 As New TextBox()
        f.Controls.Add(t19)
        t4_t(19) = t19
        ' Each block repeats create, add, store. Because of that order, a box is already in
        ' f.Controls before it lands in t4_t, so an exception during the store would leave the box
        ' on f with no slot.
        Dim t20 As New TextBox()
        f.Controls.Add(t20)
        t4_t(20) = t20
        Dim t21 As New TextBox()
        f.Controls.Add(t21)
        t4_t(21) = t21
        Dim t22 As New TextBox()
        f.Controls.Add(t22)
        t4_t(22) = t22
        Dim t23 As New TextBox()
        f.Controls.Add(t23)
        t4_t(23) = t23
        Dim t24 As New TextBox()
        f.Controls.Add(t24)
        t4_t(24) = t24
        Dim t25 As New TextBox()
        f.Controls.Add(t25)
        t4_t(25) = t25
        Dim t26 As New TextBox()
        f.Controls.Add(t26)
        t4_t(26) = t26
        Dim t27 As New TextBox()
        f.Controls.Add(t27)
        t4_t(27) = t27
        Dim t28 As New TextBox()
        f.Controls.Add(t28)
        t4_t(28) = t28
        Dim t29 As New TextBox()
        f.Controls.Add(t29)
        t4_t(29) = t29
        Dim t30 As New TextBox()
        f.Controls.Add(t30)
        t4_t(30) = t30
        Dim t31 As New TextBox()
        f.Controls.Add(t31)
        t4_t(31) = t31
        Dim t32 As New TextBox()
        f.Controls.Add(t32)
        t4_t(32) = t32
        Dim t33 As New TextBox()
        f.Controls.Add(t33)
        t4_t(33) = t33
        Dim t34 As New TextBox()
        f.Controls.Add(t34)
        t4_t(34) = t34
        Dim t35 As New TextBox()
        f.Controls.Add(t35)
        t4_t(35) = t35
        Dim t36 As New TextBox()
        f.Controls.Add(t36)
        t4_t(36) = t36
        Dim t37 As New TextBox()
        f.Controls.Add(t37)
        t4_t(37) = t37
        Dim t38 As New TextBox()
        f.Controls.Add(t38)
        t4_t(38) = t38
        Dim t39 As New TextBox()
        f.Controls.Add(t39)
        t4_t(39) = t39
        Dim t40 As New TextBox()
        f.Controls.Add(t40)
        ' Slot 40 is the upper limit that the hiding loop and the handler list both depend on. A
        ' forty-first box would need a new slot, a new loop limit and a new handler.
        t4_t(40) = t40
        ' a is not declared in this method, so the loop changes it for all code that reads it. It
        ' starts at 1 and is left at 41 after the fortieth pass.
        a = 1
        While a <= 40
            ' The hiding pass walks the array rather than the local variables, so it relies on the
            ' lines above having filled every slot from 1 to 40. An empty slot would throw
            ' NullReferenceException here. visible binds to the Visible property because Visual
            ' Basic names are case-insensitive.
            t4_t(a).visible = False
            a += 1
        End While
        ' Handlers are attached through the local variables, which refer to the same objects as
        ' t4_t(1) to t4_t(40). The number in each handler name must match the slot of its box,
        ' because that number, not sender, is what gets recorded. Swapping two of these lines
        ' would make keys typed in one box be reported as coming from another.
        AddHandler t1.KeyPress, AddressOf puls1_t4_KeyPress
        AddHandler t2.KeyPress, AddressOf puls2_t4_KeyPress
        AddHandler t3.KeyPress, AddressOf puls3_t4_KeyPress
        AddHandler t4.KeyPress, AddressOf puls4_t4_KeyPress
        AddHandler t5.KeyPress, AddressOf puls5_t4_KeyPress
        AddHandler t6.KeyPress, AddressOf puls6_t4_KeyPress
        AddHandler t7.KeyPress, AddressOf puls7_t4_KeyPress
        AddHandler t8.KeyPress, AddressOf puls8_t4_KeyPress
        AddHandler t9.KeyPress, AddressOf puls9_t4_KeyPress
        AddHandler t10.KeyPress, AddressOf puls10_t4_KeyPress
        AddHandler t11.KeyPress, AddressOf puls11_t4_KeyPress
        AddHandler t12.KeyPress, AddressOf puls12_t4_KeyPress
        AddHandler t13.KeyPress, AddressOf puls13_t4_KeyPress
        AddHandler t14.KeyPress, AddressOf puls14_t4_KeyPress
        AddHandler t15.KeyPress, AddressOf puls15_t4_KeyPress
        AddHandler t16.KeyPress, AddressOf puls16_t4_KeyPress
        AddHandler t17.KeyPress, AddressOf puls17_t4_KeyPress
        AddHandler t18.KeyPress, AddressOf puls18_t4_KeyPress
        AddHandler t19.KeyPress, AddressOf puls19_t4_KeyPress
        AddHandler t20.KeyPress, AddressOf puls20_t4_KeyPress
        AddHandler t21.KeyPress, AddressOf puls21_t4_KeyPress
        AddHandler t22.KeyPress, AddressOf puls22_t4_KeyPress
        AddHandler t23.KeyPress, AddressOf puls23_t4_KeyPress
        AddHandler t24.KeyPress, AddressOf puls24_t4_KeyPress
        AddHandler t25.KeyPress, AddressOf puls25_t4_KeyPress
        AddHandler t26.KeyPress, AddressOf puls26_t4_KeyPress
        AddHandler t27.KeyPress, AddressOf puls27_t4_KeyPress
        AddHandler t28.KeyPress, AddressOf puls28_t4_KeyPress
        AddHandler t29.KeyPress, AddressOf puls29_t4_KeyPress
        AddHandler t30.KeyPress, AddressOf puls30_t4_KeyPress
        AddHandler t31.KeyPress, AddressOf puls31_t4_KeyPress
        AddHandler t32.KeyPress, AddressOf puls32_t4_KeyPress
        AddHandler t33.KeyPress, AddressOf puls33_t4_KeyPress
        AddHandler t34.KeyPress, AddressOf puls34_t4_KeyPress
        AddHandler t35.KeyPress, AddressOf puls35_t4_KeyPress
        AddHandler t36.KeyPress, AddressOf puls36_t4_KeyPress
        AddHandler t37.KeyPress, AddressOf puls37_t4_KeyPress
        AddHandler t38.KeyPress, AddressOf puls38_t4_KeyPress
        AddHandler t39.KeyPress, AddressOf puls39_t4_KeyPress
        ' This fortieth line closes the list, so after one call each box has exactly one KeyPress
        ' handler from this method.
        AddHandler t40.KeyPress, AddressOf puls40_t4_KeyPress
    End Sub
    ''' <summary>
    ''' This is the handler for the box in slot 1. It ignores sender and reads only KeyChar from e.
    ''' The slot number passed to memorizza is fixed in the code, and the other 39 handlers differ
    ''' from this one only in that number.
    ''' </summary>
    Private Sub puls1_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' The keystroke is recorded before anything changes it. The call passes True first, the
        ' tag "t4" and slot 1 in the third and fourth positions, "keypress" thirteenth, and the
        ' key's UTF-16 code from AscW seventeenth. The other fourteen arguments are Nothing. For
        ' example, typing A sends 65, a space sends 32, and Backspace sends 8, because KeyPress
        ' also fires for Backspace.
        memorizza(True, Nothing, "t4", 1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        ' Overwriting e.KeyChar has to come after memorizza, because the code was read from this
        ' same field. If the two lines were reversed, the recorded value would no longer be the
        ' key the user pressed.
        e.KeyChar = ""
        ' ritorno runs last, after the key has been recorded and replaced, and it runs on every
        ' key press with no condition.
        ritorno()
    End Sub
    ''' <summary>
    ''' The steps are the same for slot 2: a key typed in t4_t(2) reaches memorizza with 2 as the
    ''' fourth argument.
    ''' </summary>
    Private Sub puls2_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 2, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls3_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 3, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls4_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls5_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 5, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls6_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 6, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls7_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 7, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls8_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 8, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls9_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 9, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    ''' <summary>
    ''' In slot 10, pressing the digit 7 calls memorizza with 10 and 55, since AscW("7") is 55.
    ''' </summary>
    Private Sub puls10_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 10, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls11_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 11, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls12_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 12, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls13_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 13, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls14_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 14, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls15_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 15, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls16_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 16, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls17_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 17, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls18_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 18, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls19_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 19, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls20_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 20, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls21_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 21, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls22_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 22, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls23_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 23, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    ''' <summary>
    ''' In slot 24, as in every handler, no key is filtered out. Control characters such as Enter,
    ''' which arrives as 13, are recorded the same way as letters.
    ''' </summary>
    Private Sub puls24_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 24, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls25_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 25, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls26_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 26, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls27_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 27, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls28_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 28, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls29_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 29, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls30_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 30, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls31_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 31, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    ''' <summary>
    ''' In slot 32, a lowercase a is recorded as 97 and an uppercase A as 65, so the stored code
    ''' keeps the letter's case.
    ''' </summary>
    Private Sub puls32_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 32, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls33_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 33, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls34_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 34, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls35_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 35, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls36_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 36, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls37_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 37, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls38_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 38, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    Private Sub puls39_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 39, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        e.KeyChar = ""
        ritorno()
    End Sub
    ''' <summary>
    ''' Slot 40 is the last one. A key typed in the box at t4_t(40) is reported as slot 40 even
    ''' though sender is never checked. The pairing was fixed when carica_textbox4 attached this
    ''' handler to t40.
    ''' </summary>
    Private Sub puls40_t4_KeyPress(sender As Object, e As KeyPressEventArgs)
        memorizza(True, Nothing, "t4", 40, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "keypress", Nothing, Nothing, Nothing, AscW(e.KeyChar), Nothing, Nothing)
        ' Every handler repeats this record, replace, ritorno sequence, so changing the sequence
        ' means changing all forty copies.
        e.KeyChar = ""
        ritorno()
    End Sub

End Module
End Namespace
