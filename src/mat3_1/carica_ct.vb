Namespace mat3_1
''' <summary>
''' Every member of a Module is shared, so there is no instance here and all state these methods
''' touch lives in f, ct and a. Only carica_80button is Public. The pulsN and pulsN_up handlers are
''' Private and are reached only through the delegates it attaches. Each call creates eighty new
''' buttons. A second call leaves the first eighty in f.Controls with their handlers still attached,
''' while ct(1) to ct(80) then name only the new set.
''' </summary>
Module carica_ct
    ''' <summary>
    ''' Creates the eighty buttons ct(1) to ct(80), hides them all, and wires mouse handlers to the
    ''' first sixty-four. Each button is added to f before it goes into ct, so f.Controls and ct
    ''' hold the same objects. No Location, Size or Text is set here, so every button starts with
    ''' the Button defaults and sits at the top-left corner of f until it is moved.
    ''' </summary>
    Public Sub carica_80button()
        ' Each button also keeps its own local name (b1 to b80) because the AddHandler lines
        ' further down attach handlers through these locals. bN and ct(N) are always the same
        ' object.
        Dim b1 As New Button
        ' Once added, the button is a child of f and is disposed with the form. Controls.Add
        ' appends to the end of f.Controls, and later entries sit lower in z-order. Where buttons
        ' overlap, a lower-numbered one is drawn on top and takes the click, and any control
        ' already on f covers all eighty.
        f.Controls.Add(b1)
        ' The ct index is the same number the handlers below pass to memorizza, so a recorded
        ' number N always refers to ct(N). ct must accept indices 1 to 80; index 0 is not touched
        ' here.
        ct(1) = b1
        ' From here to b80 each button repeats the three steps used for b1. The number must agree
        ' in bN, in ct(N) and, further down, in pulsN. A button added to this run would also need
        ' the loop end value 81 raised and its own AddHandler lines. Without them it stays
        ' visible, since Visible defaults to True, and it records nothing.
        Dim b2 As New Button
        ' Until something moves them, b1 and b2 share the default location 0,0 and the default
        ' size, so b2 sits exactly under b1. If both were made visible without being moved, every
        ' press in that area would reach ct(1) and puls1, and never ct(2).
        f.Controls.Add(b2)
        ' ct(2) and b2 refer to one Button. Anything done later through ct(2), such as moving or
        ' showing it, is what puls2 sees through sender when it reads Left and Top.
        ct(2) = b2
        Dim b3 As New Button
        f.Controls.Add(b3)
        ct(3) = b3
        Dim b4 As New Button
        f.Controls.Add(b4)
        ct(4) = b4
        Dim b5 As New Button
        f.Controls.Add(b5)
        ct(5) = b5
        Dim b6 As New Button
        f.Controls.Add(b6)
        ct(6) = b6
        Dim b7 As New Button
        f.Controls.Add(b7)
        ct(7) = b7
        Dim b8 As New Button
        f.Controls.Add(b8)
        ct(8) = b8
        Dim b9 As New Button
        f.Controls.Add(b9)
        ct(9) = b9
        Dim b10 As New Button
        f.Controls.Add(b10)
        ct(10) = b10
        Dim b11 As New Button
        f.Controls.Add(b11)
        ct(11) = b11
        Dim b12 As New Button
        f.Controls.Add(b12)
        ct(12) = b12
        Dim b13 As New Button
        f.Controls.Add(b13)
        ct(13) = b13
        Dim b14 As New Button
        f.Controls.Add(b14)
        ct(14) = b14
        Dim b15 As New Button
        f.Controls.Add(b15)
        ct(15) = b15
        Dim b16 As New Button
        f.Controls.Add(b16)
        ct(16) = b16
        Dim b17 As New Button
        f.Controls.Add(b17)
        ct(17) = b17
        Dim b18 As New Button
        f.Controls.Add(b18)
        ct(18) = b18
        Dim b19 As New Button
        f.Controls.Add(b19)
        ct(19) = b19
        Dim b20 As New Button
        f.Controls.Add(b20)
        ct(20) = b20
        Dim b21 As New Button
        f.Controls.Add(b21)
        ct(21) = b21
        Dim b22 As New Button
        f.Controls.Add(b22)
        ct(22) = b22
        Dim b23 As New Button
        f.Controls.Add(b23)
        ct(23) = b23
        Dim b24 As New Button
        f.Controls.Add(b24)
        ct(24) = b24
        Dim b25 As New Button
        f.Controls.Add(b25)
        ct(25) = b25
        Dim b26 As New Button
        f.Controls.Add(b26)
        ct(26) = b26
        Dim b27 As New Button
        f.Controls.Add(b27)
        ct(27) = b27
        Dim b28 As New Button
        f.Controls.Add(b28)
        ct(28) = b28
        Dim b29 As New Button
        f.Controls.Add(b29)
        ct(29) = b29
        Dim b30 As New Button
        f.Controls.Add(b30)
        ct(30) = b30
        ' No button in this run depends on the ones before it, so the order decides only z-order
        ' and the place in f.Controls. For example, b31 lands thirty entries after b1.
        Dim b31 As New Button
        f.Controls.Add(b31)
        ct(31) = b31
        Dim b32 As New Button
        f.Controls.Add(b32)
        ct(32) = b32
        Dim b33 As New Button
        f.Controls.Add(b33)
        ct(33) = b33
        Dim b34 As New Button
        f.Controls.Add(b34)
        ct(34) = b34
        Dim b35 As New Button
        f.Controls.Add(b35)
        ct(35) = b35
        Dim b36 As New Button
        f.Controls.Add(b36)
        ct(36) = b36
        Dim b37 As New Button
        f.Controls.Add(b37)
        ct(37) = b37
        Dim b38 As New Button
        f.Controls.Add(b38)
        ct(38) = b38
        Dim b39 As New Button
        f.Controls.Add(b39)
        ct(39) = b39
        Dim b40 As New Button
        f.Controls.Add(b40)
        ct(40) = b40
        Dim b41 As New Button
        f.Controls.Add(b41)
        ct(41) = b41
        Dim b42 As New Button
        f.Controls.Add(b42)
        ct(42) = b42
        Dim b43 As New Button
        f.Controls.Add(b43)
        ct(43) = b43
        Dim b44 As New Button
        f.Controls.Add(b44)
        ct(44) = b44
        Dim b45 As New Button
        f.Controls.Add(b45)
        ct(45) = b45
        Dim b46 As New Button
        f.Controls.Add(b46)
        ct(46) = b46
        Dim b47 As New Button
        f.Controls.Add(b47)
        ct(47) = b47
        Dim b48 As New Button
        f.Controls.Add(b48)
        ct(48) = b48
        Dim b49 As New Button
        f.Controls.Add(b49)
        ct(49) = b49
        Dim b50 As New Button
        f.Controls.Add(b50)
        ct(50) = b50
        Dim b51 As New Button
        f.Controls.Add(b51)
        ct(51) = b51
        Dim b52 As New Button
        f.Controls.Add(b52)
        ct(52) = b52
        Dim b53 As New Button
        f.Controls.Add(b53)
        ct(53) = b53
        Dim b54 As New Button
        f.Controls.Add(b54)
        ct(54) = b54
        Dim b55 As New Button
        f.Controls.Add(b55)
        ct(55) = b55
        Dim b56 As New Button
        f.Controls.Add(b56)
        ct(56) = b56
        Dim b57 As New Button
        f.Controls.Add(b57)
        ct(57) = b57
        Dim b58 As New Button
        f.Controls.Add(b58)
        ct(58) = b58
        Dim b59 As New Button
        f.Controls.Add(b59)
        ct(59) = b59
        ' b60 is the highest button that later gets both a MouseDown and a MouseUp handler. So
        ' ct(1) to ct(60) is the range where a full click yields a mousedown record and then a
        ' mouseup record.
        Dim b60 As New Button
        f.Controls.Add(b60)
        ct(60) = b60
        Dim b61 As New Button
        f.Controls.Add(b61)
        ct(61) = b61
        Dim b62 As New Button
        f.Controls.Add(b62)
        ct(62) = b62
        Dim b63 As New Button
        f.Controls.Add(b63)
        ct(63) = b63
        Dim b64 As New Button
        f.Controls.Add(b64)
        ct(64) = b64
        Dim b65 As New Button
        f.Controls.Add(b65)
        ct(65) = b65
        Dim b66 As New Button
        f.Controls.Add(b66)
        ct(66) = b66
        Dim b67 As New Button
        f.Controls.Add(b67)
        ct(67) = b67
        Dim b68 As New Button
        f.Controls.Add(b68)
        ct(68) = b68
        Dim b69 As New Button
        f.Controls.Add(b69)
        ct(69) = b69
        Dim b70 As New Button
        f.Controls.Add(b70)
        ct(70) = b70
        Dim b71 As New Button
        f.Controls.Add(b71)
        ct(71) = b71
        Dim b72 As New Button
        f.Controls.Add(b72)
        ct(72) = b72
        Dim b73 As New Button
        f.Controls.Add(b73)
        ct(73) = b73
        Dim b74 As New Button
        f.Controls.Add(b74)
        ct(74) = b74
        Dim b75 As New Button
        f.Controls.Add(b75)
        ct(75) = b75
        Dim b76 As New Button
        f.Controls.Add(b76)
        ct(76) = b76
        Dim b77 As New Button
        f.Controls.Add(b77)
        ct(77) = b77
        Dim b78 As New Button
        f.Controls.Add(b78)
        ct(78) = b78
        Dim b79 As New Button
        f.Controls.Add(b79)
        ct(79) = b79
        ' ct(65) to ct(80) are created, stored and hidden like the rest, but no handler is
        ' attached to them below. Pressing one records nothing.
        Dim b80 As New Button
        ' b80 is added last, so among these buttons it holds the last slot in f.Controls and is
        ' drawn beneath all seventy-nine others wherever they overlap.
        f.Controls.Add(b80)
        ' 80 is the highest index written, so ct must already exist with an upper bound of at
        ' least 80. With a smaller bound, the store that overruns throws IndexOutOfRangeException
        ' and the method stops early. The buttons made so far are then left in f, visible and
        ' without handlers. If ct is Nothing, the first store throws the same way after b1 is
        ' already on f.
        ct(80) = b80
        ' a is not declared in this method, so this loop overwrites whatever the shared a held and
        ' leaves it at 81 when it ends.
        a = 1
        ' The test comes after the body and checks for equality only, so a must start between 1
        ' and 80. The loop then hides exactly ct(1) to ct(80), 80 passes in all.
        Do
            ' A control with Visible False gets no mouse input. None of the handlers wired below
            ' can fire until the button is made visible again.
            ct(a).visible = False
            ' a grows by one per pass, so the passes run with a equal to 1, 2 and so on up to 80.
            ' After the pass that hides ct(80), a becomes 81, the equality test is met and the
            ' loop stops without touching ct(81).
            a += 1
        Loop Until a = 81
        ' Each MouseDown handler has its button number written into its own body rather than taken
        ' from sender. Attaching pulsN to any button other than bN would record the wrong number.
        ' MouseDown is wired for b1 to b64 only.
        AddHandler b1.MouseDown, AddressOf puls1
        ' Each AddHandler wraps a Private Sub in a MouseEventHandler delegate, and the (Object,
        ' MouseEventArgs) signature of every pulsN matches MouseDown. The delegate stays with this
        ' particular Button object, so later putting another button into ct(2) does not move puls2
        ' to it.
        AddHandler b2.MouseDown, AddressOf puls2
        AddHandler b3.MouseDown, AddressOf puls3
        AddHandler b4.MouseDown, AddressOf puls4
        AddHandler b5.MouseDown, AddressOf puls5
        AddHandler b6.MouseDown, AddressOf puls6
        AddHandler b7.MouseDown, AddressOf puls7
        AddHandler b8.MouseDown, AddressOf puls8
        AddHandler b9.MouseDown, AddressOf puls9
        AddHandler b10.MouseDown, AddressOf puls10
        AddHandler b11.MouseDown, AddressOf puls11
        AddHandler b12.MouseDown, AddressOf puls12
        AddHandler b13.MouseDown, AddressOf puls13
        AddHandler b14.MouseDown, AddressOf puls14
        AddHandler b15.MouseDown, AddressOf puls15
        AddHandler b16.MouseDown, AddressOf puls16
        AddHandler b17.MouseDown, AddressOf puls17
        AddHandler b18.MouseDown, AddressOf puls18
        AddHandler b19.MouseDown, AddressOf puls19
        AddHandler b20.MouseDown, AddressOf puls20
        AddHandler b21.MouseDown, AddressOf puls21
        AddHandler b22.MouseDown, AddressOf puls22
        AddHandler b23.MouseDown, AddressOf puls23
        ' These lines use the bN locals, so they must stay after all eighty Dim lines. Moving an
        ' AddHandler above the Dim of its button would not compile, because a VB local cannot be
        ' used before its declaration.
        AddHandler b24.MouseDown, AddressOf puls24
        AddHandler b25.MouseDown, AddressOf puls25
        AddHandler b26.MouseDown, AddressOf puls26
        AddHandler b27.MouseDown, AddressOf puls27
        AddHandler b28.MouseDown, AddressOf puls28
        AddHandler b29.MouseDown, AddressOf puls29
        AddHandler b30.MouseDown, AddressOf puls30
        AddHandler b31.MouseDown, AddressOf puls31
        AddHandler b32.MouseDown, AddressOf puls32
        AddHandler b33.MouseDown, AddressOf puls33
        AddHandler b34.MouseDown, AddressOf puls34
        AddHandler b35.MouseDown, AddressOf puls35
        AddHandler b36.MouseDown, AddressOf puls36
        AddHandler b37.MouseDown, AddressOf puls37
        AddHandler b38.MouseDown, AddressOf puls38
        AddHandler b39.MouseDown, AddressOf puls39
        AddHandler b40.MouseDown, AddressOf puls40
        AddHandler b41.MouseDown, AddressOf puls41
        AddHandler b42.MouseDown, AddressOf puls42
        AddHandler b43.MouseDown, AddressOf puls43
        AddHandler b44.MouseDown, AddressOf puls44
        AddHandler b45.MouseDown, AddressOf puls45
        AddHandler b46.MouseDown, AddressOf puls46
        AddHandler b47.MouseDown, AddressOf puls47
        AddHandler b48.MouseDown, AddressOf puls48
        AddHandler b49.MouseDown, AddressOf puls49
        AddHandler b50.MouseDown, AddressOf puls50
        AddHandler b51.MouseDown, AddressOf puls51
        AddHandler b52.MouseDown, AddressOf puls52
        AddHandler b53.MouseDown, AddressOf puls53
        AddHandler b54.MouseDown, AddressOf puls54
        AddHandler b55.MouseDown, AddressOf puls55
        AddHandler b56.MouseDown, AddressOf puls56
        AddHandler b57.MouseDown, AddressOf puls57
        AddHandler b58.MouseDown, AddressOf puls58
        AddHandler b59.MouseDown, AddressOf puls59
        AddHandler b60.MouseDown, AddressOf puls60
        ' b61 to b64 are the only buttons whose names appear in this MouseDown list but not in the
        ' MouseUp list below.
        AddHandler b61.MouseDown, AddressOf puls61
        AddHandler b62.MouseDown, AddressOf puls62
        AddHandler b63.MouseDown, AddressOf puls63
        ' puls64 is the last MouseDown delegate attached, and no pulsN with N above 64 exists in
        ' this module.
        AddHandler b64.MouseDown, AddressOf puls64
        ' MouseUp is wired for b1 to b60 only. On b61 to b64 a press is recorded but a release is
        ' not, and b65 to b80 record neither.
        AddHandler b1.MouseUp, AddressOf puls1_up
        ' The MouseUp list is separate from the MouseDown list, but their relative order has no
        ' effect, since each event of each button keeps its own invocation list.
        AddHandler b2.MouseUp, AddressOf puls2_up
        AddHandler b3.MouseUp, AddressOf puls3_up
        AddHandler b4.MouseUp, AddressOf puls4_up
        AddHandler b5.MouseUp, AddressOf puls5_up
        AddHandler b6.MouseUp, AddressOf puls6_up
        AddHandler b7.MouseUp, AddressOf puls7_up
        AddHandler b8.MouseUp, AddressOf puls8_up
        AddHandler b9.MouseUp, AddressOf puls9_up
        AddHandler b10.MouseUp, AddressOf puls10_up
        AddHandler b11.MouseUp, AddressOf puls11_up
        AddHandler b12.MouseUp, AddressOf puls12_up
        AddHandler b13.MouseUp, AddressOf puls13_up
        AddHandler b14.MouseUp, AddressOf puls14_up
        AddHandler b15.MouseUp, AddressOf puls15_up
        AddHandler b16.MouseUp, AddressOf puls16_up
        AddHandler b17.MouseUp, AddressOf puls17_up
        AddHandler b18.MouseUp, AddressOf puls18_up
        AddHandler b19.MouseUp, AddressOf puls19_up
        AddHandler b20.MouseUp, AddressOf puls20_up
        AddHandler b21.MouseUp, AddressOf puls21_up
        AddHandler b22.MouseUp, AddressOf puls22_up
        AddHandler b23.MouseUp, AddressOf puls23_up
        AddHandler b24.MouseUp, AddressOf puls24_up
        AddHandler b25.MouseUp, AddressOf puls25_up
        AddHandler b26.MouseUp, AddressOf puls26_up
        AddHandler b27.MouseUp, AddressOf puls27_up
        AddHandler b28.MouseUp, AddressOf puls28_up
        AddHandler b29.MouseUp, AddressOf puls29_up
        AddHandler b30.MouseUp, AddressOf puls30_up
        AddHandler b31.MouseUp, AddressOf puls31_up
        AddHandler b32.MouseUp, AddressOf puls32_up
        AddHandler b33.MouseUp, AddressOf puls33_up
        AddHandler b34.MouseUp, AddressOf puls34_up
        AddHandler b35.MouseUp, AddressOf puls35_up
        AddHandler b36.MouseUp, AddressOf puls36_up
        AddHandler b37.MouseUp, AddressOf puls37_up
        AddHandler b38.MouseUp, AddressOf puls38_up
        AddHandler b39.MouseUp, AddressOf puls39_up
        AddHandler b40.MouseUp, AddressOf puls40_up
        AddHandler b41.MouseUp, AddressOf puls41_up
        AddHandler b42.MouseUp, AddressOf puls42_up
        AddHandler b43.MouseUp, AddressOf puls43_up
        AddHandler b44.MouseUp, AddressOf puls44_up
        AddHandler b45.MouseUp, AddressOf puls45_up
        AddHandler b46.MouseUp, AddressOf puls46_up
        AddHandler b47.MouseUp, AddressOf puls47_up
        AddHandler b48.MouseUp, AddressOf puls48_up
        AddHandler b49.MouseUp, AddressOf puls49_up
        AddHandler b50.MouseUp, AddressOf puls50_up
        AddHandler b51.MouseUp, AddressOf puls51_up
        AddHandler b52.MouseUp, AddressOf puls52_up
        AddHandler b53.MouseUp, AddressOf puls53_up
        AddHandler b54.MouseUp, AddressOf puls54_up
        AddHandler b55.MouseUp, AddressOf puls55_up
        AddHandler b56.MouseUp, AddressOf puls56_up
        AddHandler b57.MouseUp, AddressOf puls57_up
        AddHandler b58.MouseUp, AddressOf puls58_up
        AddHandler b59.MouseUp, AddressOf puls59_up
        ' This closes the sixty MouseUp lines. Together with the sixty-four MouseDown lines above,
        ' the method attaches 124 delegates in all, across sixty-four of the eighty buttons.
        AddHandler b60.MouseUp, AddressOf puls60_up
    End Sub
    ''' <summary>
    ''' MouseDown handler for ct(1); puls2 to puls64 are the same except for the number. It records
    ''' which mouse button was pressed, the button number and the button's position, then calls
    ''' ritorno.
    ''' </summary>
    Private Sub puls1(sender As Object, e As MouseEventArgs)
        ' ma keeps 0 for any mouse button other than left or right, for example middle or the
        ' extra side buttons. The event is still recorded, just with ma = 0.
        Dim ma As Integer = 0
        ' ma becomes 1 for left and 2 for right. e.Button names the single button that changed,
        ' so at most one of these two tests matches.
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' The position passed is the button's own Left and Top inside f, not the pointer position.
        ' The pointer position is e.X and e.Y, relative to the button, and goes unused. Example:
        ' with ct(1) at Left 40, Top 100, a right press passes ma 2, number 1, then 40 and 100,
        ' then "mousedown". sender is always the Button this handler was attached to, so Left and
        ' Top resolve through late binding.
        memorizza(True, ma, "c", 1, sender.left, sender.top, , , , , , , "mousedown")
        ' ritorno is called only after memorizza has returned, so it runs with this event already
        ' passed on. Keep this order if the handler changes.
        ritorno()
    End Sub
    ''' <summary>
    ''' Same as puls1 for ct(2).
    ''' </summary>
    Private Sub puls2(sender As Object, e As MouseEventArgs)
        ' ma is a local, so it starts again at 0 on every event. A left press followed by a middle
        ' press on ct(2) passes 1 and then 0, with nothing carried over between them.
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' sender is typed Object, so sender.left is resolved at run time. VB late binding ignores
        ' case, which is why left and top find the Left and Top properties. This needs Option
        ' Strict Off for the file, and a handler attached to an object without those members would
        ' throw MissingMemberException here.
        memorizza(True, ma, "c", 2, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls3(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' The six empty positions leave those optional parameters of memorizza at their declared
        ' defaults, and "mousedown" lands in the thirteenth position. Adding or dropping a comma
        ' when editing one of these calls would shift the string into a different parameter.
        memorizza(True, ma, "c", 3, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls4(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 4, sender.left, sender.top, , , , , , , "mousedown")
        ' ritorno is reached only if memorizza returns normally. An exception from memorizza
        ' leaves this handler before ritorno runs and travels up to the Windows Forms message
        ' loop, so that press gets no ritorno call.
        ritorno()
    End Sub
    Private Sub puls5(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 5, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls6(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        ' The two tests are separate If lines, not ElseIf, so both run on every event. After a
        ' left press sets ma to 1, the Right test is still evaluated and leaves ma unchanged.
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 6, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls7(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' The first argument True and the third argument "c" are the same in every handler in this
        ' module, for press and release alike. Only the fourth argument and the final string tell
        ' these records apart.
        memorizza(True, ma, "c", 7, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls8(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Pressing Space or Enter while ct(8) has focus activates the button through the keyboard
        ' and raises no MouseDown, so keyboard use of these buttons records nothing here.
        memorizza(True, ma, "c", 8, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls9(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' A visible button with Enabled set to False also raises no mouse events, so this handler
        ' depends on ct(9) being both visible and enabled.
        memorizza(True, ma, "c", 9, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    ''' <summary>
    ''' From here on each pulsN differs from puls1 only in the number passed to memorizza, which
    ''' must match the button it is attached to.
    ''' </summary>
    Private Sub puls10(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Example: ct(10) at Left 200 and Top 40, pressed with the right button, gives ma 2 and
        ' passes True, 2, "c", 10, 200, 40, six defaults and "mousedown", then calls ritorno.
        memorizza(True, ma, "c", 10, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls11(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' When a handler is copied to make a new one, this literal is the only value inside the
        ' body that has to change. Left and Top come from sender and adapt by themselves, so a
        ' forgotten literal records the wrong button number with the right position.
        memorizza(True, ma, "c", 11, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls12(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Windows Forms raises these events on the thread that created f, so two of these handlers
        ' never run at the same time. Each memorizza and ritorno pair finishes before the next
        ' handler starts, unless the called code itself lets the message loop run.
        memorizza(True, ma, "c", 12, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls13(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' A Button raises Click during the release, so when this call is made no Click has
        ' happened yet for this press.
        memorizza(True, ma, "c", 13, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls14(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 14, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls15(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 15, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls16(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Left and Top are in the client coordinates of the button's parent, so moving f on the
        ' screen does not change the numbers recorded for ct(16).
        memorizza(True, ma, "c", 16, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls17(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 17, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls18(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' e.Clicks is not passed on. A double click on ct(18) therefore arrives as separate press
        ' records, with nothing to mark them as one gesture.
        memorizza(True, ma, "c", 18, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls19(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 19, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls20(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 20, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls21(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 21, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls22(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 22, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls23(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 23, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls24(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 24, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls25(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Pressing left and right together raises two MouseDown events, one per button. ct(25)
        ' then gets two records with ma 1 and ma 2, in the order the buttons went down, each
        ' followed by ritorno.
        memorizza(True, ma, "c", 25, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls26(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 26, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls27(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 27, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls28(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 28, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls29(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 29, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls30(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' The two late-bound reads of sender.left and sender.top are evaluated left to right, with
        ' the other arguments, before memorizza is entered.
        memorizza(True, ma, "c", 30, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls31(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 31, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls32(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 32, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls33(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 33, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls34(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 34, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls35(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 35, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls36(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 36, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls37(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' The recorded pair is the button's top-left corner, not the spot pressed. On a
        ' default-size 75 by 23 ct(37) at Left 10 and Top 10, a press anywhere on its face records
        ' 10 and 10.
        memorizza(True, ma, "c", 37, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls38(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 38, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls39(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 39, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls40(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 40, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls41(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 41, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls42(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 42, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls43(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 43, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls44(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 44, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls45(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 45, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls46(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 46, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls47(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 47, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls48(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 48, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls49(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 49, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls50(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 50, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls51(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 51, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls52(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 52, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls53(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 53, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls54(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 54, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls55(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 55, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls56(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 56, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls57(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 57, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls58(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 58, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls59(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 59, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    ''' <summary>
    ''' puls60 is the last handler whose button also has a MouseUp handler.
    ''' </summary>
    Private Sub puls60(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 60, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    ''' <summary>
    ''' puls61 to puls64 have no _up partner, so a full click on ct(61) to ct(64) yields one
    ''' "mousedown" record and one ritorno call, not two.
    ''' </summary>
    Private Sub puls61(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' A right press on ct(61) passes ma 2 and 61 with "mousedown", and the release that
        ' follows is not reported at all. Code reading the records therefore cannot tell how long
        ' ct(61) was held.
        memorizza(True, ma, "c", 61, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls62(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 62, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls63(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 63, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    ''' <summary>
    ''' Last MouseDown handler. It belongs to ct(64); ct(65) to ct(80) have none.
    ''' </summary>
    Private Sub puls64(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Taken together, records from this module carry button numbers 1 to 64 only. Records
        ' marked "mouseup" are limited to 1 to 60.
        memorizza(True, ma, "c", 64, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    ''' <summary>
    ''' MouseUp handler for ct(1); puls2_up to puls60_up are the same except for the number. The
    ''' mouse-button test and the position are taken exactly as in puls1, and only the last argument
    ''' differs.
    ''' </summary>
    Private Sub puls1_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        ' On release, e.Button is the button just let go, so ma tells which button ended the click
        ' by the same 1 and 2 rule.
        If e.Button = MouseButtons.Right Then ma = 2
        ' The same number and position as the press are passed; only "mouseup" tells the two
        ' records apart. A full click on ct(1) to ct(60) passes two records in order, "mousedown"
        ' then "mouseup", each followed by its own ritorno call.
        memorizza(True, ma, "c", 1, sender.left, sender.top, , , , , , , "mouseup")
        ' ritorno runs again after the release, so a click on ct(1) to ct(60) calls it twice.
        ritorno()
    End Sub
    Private Sub puls2_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' A Windows Forms control captures the mouse on a press. So this handler normally runs for
        ' the release of a press that began on ct(2), even if the pointer was moved off it first,
        ' and sender is still ct(2).
        memorizza(True, ma, "c", 2, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls3_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 3, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls4_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 4, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls5_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 5, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls6_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' A middle click on ct(6) yields a mousedown and a mouseup record, both with ma 0. An
        ' extra side button gives the same 0, so these presses cannot be told apart.
        memorizza(True, ma, "c", 6, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls7_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 7, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls8_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 8, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls9_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 9, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls10_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Example: a left click on ct(10) at Left 200 and Top 40 gives two calls. The first, from
        ' puls10, passes True, 1, "c", 10, 200, 40 with "mousedown"; the second passes the same
        ' values with "mouseup" from here.
        memorizza(True, ma, "c", 10, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls11_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 11, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls12_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 12, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls13_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 13, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls14_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 14, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls15_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' sender.left is read at release time, after the press handler and its ritorno call have
        ' returned. Any change made to ct(15)'s position in between is already part of this
        ' record.
        memorizza(True, ma, "c", 15, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls16_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 16, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls17_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 17, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls18_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 18, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls19_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 19, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls20_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Because Left and Top are read again here, a ct(20) moved between its press and its
        ' release yields a mouseup record with a different position from its mousedown record.
        memorizza(True, ma, "c", 20, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls21_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 21, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls22_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 22, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls23_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 23, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls24_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 24, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls25_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 25, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls26_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' The release is recorded even when the pointer is let go outside ct(26). A mouseup record
        ' does not by itself mean that the button's Click fired.
        memorizza(True, ma, "c", 26, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls27_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 27, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls28_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 28, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls29_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 29, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls30_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 30, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls31_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 31, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls32_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 32, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls33_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 33, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls34_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 34, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls35_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 35, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls36_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 36, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls37_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 37, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls38_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 38, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls39_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 39, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls40_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' Nothing here checks that a mousedown record for ct(40) came first. The handler reports
        ' every MouseUp that Windows Forms raises on this button.
        memorizza(True, ma, "c", 40, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls41_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 41, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls42_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 42, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls43_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 43, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls44_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' A release over ct(44) after a press that began on another control normally goes to that
        ' other control, because the mouse was captured there. This handler does not fire for
        ' drags that end here.
        memorizza(True, ma, "c", 44, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls45_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 45, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls46_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 46, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls47_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 47, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls48_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' ma comes from the button being released, not from the press. Pressing left on ct(48),
        ' then pressing and releasing right before letting go of left, normally gives down 1, down
        ' 2, up 2, up 1.
        memorizza(True, ma, "c", 48, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls49_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 49, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls50_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' As in the press handlers, an exception from memorizza here skips this ritorno call, so
        ' that release ends without it.
        memorizza(True, ma, "c", 50, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls51_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 51, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls52_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 52, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls53_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 53, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls54_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 54, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls55_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 55, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls56_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 56, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls57_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 57, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls58_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 58, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls59_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        memorizza(True, ma, "c", 59, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    ''' <summary>
    ''' Last MouseUp handler. It belongs to ct(60), the highest button wired for release.
    ''' </summary>
    Private Sub puls60_up(sender As Object, e As MouseEventArgs)
        Dim ma As Integer = 0
        If e.Button = MouseButtons.Left Then ma = 1
        If e.Button = MouseButtons.Right Then ma = 2
        ' 60 is the highest number passed with "mouseup". A release on ct(61) or above reaches no
        ' handler in this module.
        memorizza(True, ma, "c", 60, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
End Module
End Namespace
