Namespace mat3_1
''' <summary>
''' Creates the seventy labels on f, stores each one in lt, hides them all, and wires mouse handlers
''' to labels 1 through 60 only.
''' </summary>
Module carica_lt
    ''' <summary>
    ''' Each call builds a fresh set of seventy labels, adds them to f and overwrites lt(1) to
    ''' lt(70). Labels from an earlier call stay in f.Controls and keep their handlers.
    ''' </summary>
    Public Sub carica_70label()
        ' With As New on a list of names, each variable gets its own Label instance, so l1 to l70
        ' are seventy distinct controls. A new Label sits at location (0,0) until other code moves
        ' it.
        Dim l1, l2, l3, l4, l5, l6, l7, l8, l9, l10, l11, l12, l13, l14, l15, l16, l17, l18, l19, l20, l21, l22, l23, l24, l25, l26, l27, l28, l29, l30, l31, l32, l33, l34, l35, l36, l37, l38, l39, l40, l41, l42, l43, l44, l45, l46, l47, l48, l49, l50, l51, l52, l53, l54, l55, l56, l57, l58, l59, l60, l61, l62, l63, l64, l65, l66, l67, l68, l69, l70 As New Label
        ' Adding the label to f.Controls makes f its parent, so the label is disposed together
        ' with f.
        f.Controls.Add(l1)
        ' The label for number n is stored at lt(n), so lt must accept indices 1 through 70. Index
        ' 0 is never written here.
        lt(1) = l1
        f.Controls.Add(l2)
        lt(2) = l2
        f.Controls.Add(l3)
        lt(3) = l3
        ' Controls.Add appends each label to the end of f.Controls, which puts it at the back of
        ' the z-order, behind every control added before it. All seventy labels start at (0,0), so
        ' l2 sits behind l1, l3 behind l2, and so on. Wherever visible labels overlap, the
        ' lower-numbered one is drawn on top and is the one a click lands on.
        f.Controls.Add(l4)
        ' The lt index, the digit in the variable name and the digit in the handler names further
        ' down must all agree. If this read lt(4) = l5, the loop below would hide l5 twice and
        ' never touch l4, which would keep the Label default Visible of True and show at (0,0).
        lt(4) = l4
        f.Controls.Add(l5)
        lt(5) = l5
        f.Controls.Add(l6)
        lt(6) = l6
        f.Controls.Add(l7)
        lt(7) = l7
        f.Controls.Add(l8)
        lt(8) = l8
        f.Controls.Add(l9)
        lt(9) = l9
        f.Controls.Add(l10)
        lt(10) = l10
        f.Controls.Add(l11)
        ' From label 10 on, the names have two digits, but the pattern is the same: ln goes into
        ' f.Controls and into lt(n), where n is the number in the name.
        lt(11) = l11
        f.Controls.Add(l12)
        lt(12) = l12
        f.Controls.Add(l13)
        lt(13) = l13
        f.Controls.Add(l14)
        lt(14) = l14
        f.Controls.Add(l15)
        lt(15) = l15
        f.Controls.Add(l16)
        lt(16) = l16
        f.Controls.Add(l17)
        lt(17) = l17
        f.Controls.Add(l18)
        lt(18) = l18
        f.Controls.Add(l19)
        lt(19) = l19
        f.Controls.Add(l20)
        ' Each Controls.Add raises f's ControlAdded event once for that label, so a single call
        ' raises it seventy times, in order from l1 to l70.
        lt(20) = l20
        f.Controls.Add(l21)
        lt(21) = l21
        f.Controls.Add(l22)
        lt(22) = l22
        f.Controls.Add(l23)
        lt(23) = l23
        f.Controls.Add(l24)
        lt(24) = l24
        f.Controls.Add(l25)
        lt(25) = l25
        f.Controls.Add(l26)
        lt(26) = l26
        f.Controls.Add(l27)
        lt(27) = l27
        f.Controls.Add(l28)
        lt(28) = l28
        f.Controls.Add(l29)
        lt(29) = l29
        f.Controls.Add(l30)
        ' Each call adds seventy more labels to f.Controls and none are removed. After two calls,
        ' f holds 140 labels from this method, and only the second set can be reached through lt.
        lt(30) = l30
        f.Controls.Add(l31)
        lt(31) = l31
        f.Controls.Add(l32)
        lt(32) = l32
        f.Controls.Add(l33)
        lt(33) = l33
        f.Controls.Add(l34)
        lt(34) = l34
        f.Controls.Add(l35)
        lt(35) = l35
        f.Controls.Add(l36)
        lt(36) = l36
        f.Controls.Add(l37)
        lt(37) = l37
        f.Controls.Add(l38)
        lt(38) = l38
        f.Controls.Add(l39)
        lt(39) = l39
        f.Controls.Add(l40)
        ' Text, Size and Location are never set here, so every label keeps the Label defaults
        ' until other code reaches it through lt(n). Visible, set in the loop below, is the only
        ' property this method changes.
        lt(40) = l40
        f.Controls.Add(l41)
        lt(41) = l41
        f.Controls.Add(l42)
        lt(42) = l42
        f.Controls.Add(l43)
        lt(43) = l43
        f.Controls.Add(l44)
        lt(44) = l44
        f.Controls.Add(l45)
        lt(45) = l45
        f.Controls.Add(l46)
        lt(46) = l46
        f.Controls.Add(l47)
        lt(47) = l47
        f.Controls.Add(l48)
        lt(48) = l48
        f.Controls.Add(l49)
        lt(49) = l49
        f.Controls.Add(l50)
        ' Because every label is stored in lt before any handler is attached, other code can
        ' already reach all seventy labels through lt when the wiring below begins.
        lt(50) = l50
        f.Controls.Add(l51)
        lt(51) = l51
        f.Controls.Add(l52)
        lt(52) = l52
        f.Controls.Add(l53)
        lt(53) = l53
        f.Controls.Add(l54)
        lt(54) = l54
        f.Controls.Add(l55)
        lt(55) = l55
        f.Controls.Add(l56)
        lt(56) = l56
        f.Controls.Add(l57)
        lt(57) = l57
        f.Controls.Add(l58)
        lt(58) = l58
        f.Controls.Add(l59)
        lt(59) = l59
        f.Controls.Add(l60)
        lt(60) = l60
        ' Labels 61 to 70 are added and stored in exactly the same way as 1 to 60. lt(61) to
        ' lt(70) therefore point to real controls that other code can place, fill and show. Only
        ' the event wiring at the end of this method treats them differently.
        f.Controls.Add(l61)
        lt(61) = l61
        f.Controls.Add(l62)
        lt(62) = l62
        f.Controls.Add(l63)
        lt(63) = l63
        f.Controls.Add(l64)
        lt(64) = l64
        f.Controls.Add(l65)
        lt(65) = l65
        f.Controls.Add(l66)
        lt(66) = l66
        f.Controls.Add(l67)
        lt(67) = l67
        f.Controls.Add(l68)
        lt(68) = l68
        f.Controls.Add(l69)
        lt(69) = l69
        ' l70 is added last, so it lies behind every other label created in this call.
        f.Controls.Add(l70)
        ' Every slot from 1 to 70 must be filled before the loop below, because the loop reads
        ' lt(a) for each of those indices.
        lt(70) = l70
        ' The variable a is not declared in this method, so the value it ends with (71) stays
        ' visible to any other code that reads it.
        a = 1
        ' The test comes after the body, so the body runs at least once. With a starting at 1 it
        ' runs exactly seventy times, for a = 1 to 70, and stops when a reaches 71.
        Do
            ' A label whose Visible is False gets no mouse events. None of the handlers wired
            ' below can fire until other code makes the label visible.
            lt(a).visible = False
            ' The increment comes after the hide, so the first pass hides lt(1) and the last pass
            ' hides lt(70). When a is 70, lt(70) is hidden, a becomes 71 and the Until test ends
            ' the loop. Starting a at 0 instead would make the first pass touch lt(0), a slot this
            ' method leaves alone.
            a = a + 1
        Loop Until a > 70


        ' Each label gets its own handler, and the number inside the handler name must match the
        ' label. The handler passes that number on as a fixed literal, and nothing derives it from
        ' sender.
        AddHandler l1.MouseDown, AddressOf puls_l1_mousedown
        ' Each label is new in this call, so each gets exactly one MouseDown handler from this
        ' method. Attaching the same handler twice to one label would make a single press call
        ' memorizza and ritorno twice and store two identical records.
        AddHandler l2.MouseDown, AddressOf puls_l2_mousedown
        AddHandler l3.MouseDown, AddressOf puls_l3_mousedown
        AddHandler l4.MouseDown, AddressOf puls_l4_mousedown
        AddHandler l5.MouseDown, AddressOf puls_l5_mousedown
        AddHandler l6.MouseDown, AddressOf puls_l6_mousedown
        AddHandler l7.MouseDown, AddressOf puls_l7_mousedown
        AddHandler l8.MouseDown, AddressOf puls_l8_mousedown
        AddHandler l9.MouseDown, AddressOf puls_l9_mousedown
        AddHandler l10.MouseDown, AddressOf puls_l10_mousedown
        AddHandler l11.MouseDown, AddressOf puls_l11_mousedown
        AddHandler l12.MouseDown, AddressOf puls_l12_mousedown
        ' The label and its handler must carry the same number. If this line attached
        ' puls_l13_mousedown to l12, a press on label 12 would be recorded as label 13. The
        ' coordinates, read from sender, would still be those of label 12.
        AddHandler l13.MouseDown, AddressOf puls_l13_mousedown
        AddHandler l14.MouseDown, AddressOf puls_l14_mousedown
        AddHandler l15.MouseDown, AddressOf puls_l15_mousedown
        AddHandler l16.MouseDown, AddressOf puls_l16_mousedown
        AddHandler l17.MouseDown, AddressOf puls_l17_mousedown
        AddHandler l18.MouseDown, AddressOf puls_l18_mousedown
        AddHandler l19.MouseDown, AddressOf puls_l19_mousedown
        AddHandler l20.MouseDown, AddressOf puls_l20_mousedown
        AddHandler l21.MouseDown, AddressOf puls_l21_mousedown
        ' Mouse events arrive through the form's message loop, which does not run while this
        ' method is executing. No handler can fire before the wiring is complete.
        AddHandler l22.MouseDown, AddressOf puls_l22_mousedown
        AddHandler l23.MouseDown, AddressOf puls_l23_mousedown
        AddHandler l24.MouseDown, AddressOf puls_l24_mousedown
        AddHandler l25.MouseDown, AddressOf puls_l25_mousedown
        AddHandler l26.MouseDown, AddressOf puls_l26_mousedown
        AddHandler l27.MouseDown, AddressOf puls_l27_mousedown
        AddHandler l28.MouseDown, AddressOf puls_l28_mousedown
        AddHandler l29.MouseDown, AddressOf puls_l29_mousedown
        AddHandler l30.MouseDown, AddressOf puls_l30_mousedown
        AddHandler l31.MouseDown, AddressOf puls_l31_mousedown
        AddHandler l32.MouseDown, AddressOf puls_l32_mousedown
        AddHandler l33.MouseDown, AddressOf puls_l33_mousedown
        AddHandler l34.MouseDown, AddressOf puls_l34_mousedown
        AddHandler l35.MouseDown, AddressOf puls_l35_mousedown
        AddHandler l36.MouseDown, AddressOf puls_l36_mousedown
        AddHandler l37.MouseDown, AddressOf puls_l37_mousedown
        AddHandler l38.MouseDown, AddressOf puls_l38_mousedown
        AddHandler l39.MouseDown, AddressOf puls_l39_mousedown
        AddHandler l40.MouseDown, AddressOf puls_l40_mousedown
        AddHandler l41.MouseDown, AddressOf puls_l41_mousedown
        ' All sixty MouseDown handlers are Private members of this module, so no other module can
        ' refer to them. The AddHandler lines here are the only route by which they are ever
        ' called.
        AddHandler l42.MouseDown, AddressOf puls_l42_mousedown
        AddHandler l43.MouseDown, AddressOf puls_l43_mousedown
        AddHandler l44.MouseDown, AddressOf puls_l44_mousedown
        AddHandler l45.MouseDown, AddressOf puls_l45_mousedown
        AddHandler l46.MouseDown, AddressOf puls_l46_mousedown
        AddHandler l47.MouseDown, AddressOf puls_l47_mousedown
        AddHandler l48.MouseDown, AddressOf puls_l48_mousedown
        AddHandler l49.MouseDown, AddressOf puls_l49_mousedown
        AddHandler l50.MouseDown, AddressOf puls_l50_mousedown
        AddHandler l51.MouseDown, AddressOf puls_l51_mousedown
        AddHandler l52.MouseDown, AddressOf puls_l52_mousedown
        AddHandler l53.MouseDown, AddressOf puls_l53_mousedown
        AddHandler l54.MouseDown, AddressOf puls_l54_mousedown
        AddHandler l55.MouseDown, AddressOf puls_l55_mousedown
        AddHandler l56.MouseDown, AddressOf puls_l56_mousedown
        AddHandler l57.MouseDown, AddressOf puls_l57_mousedown
        AddHandler l58.MouseDown, AddressOf puls_l58_mousedown
        AddHandler l59.MouseDown, AddressOf puls_l59_mousedown
        ' Label 60 is the last one with a MouseDown handler. Labels 61 to 70 are created and
        ' hidden, but clicks on them are never recorded.
        AddHandler l60.MouseDown, AddressOf puls_l60_mousedown


        ' Release handlers are wired for the same sixty labels. In Windows Forms, the control that
        ' received MouseDown captures the mouse, so the matching MouseUp fires on the same label
        ' even if the button is released over a different one.
        AddHandler l1.MouseUp, AddressOf puls_l1_mouseup
        ' MouseUp wiring follows the same one-to-one rule as MouseDown, with handler n on label n.
        ' A label that had a MouseDown handler but no MouseUp handler would leave a "mousedown"
        ' record with no matching "mouseup" record.
        AddHandler l2.MouseUp, AddressOf puls_l2_mouseup
        AddHandler l3.MouseUp, AddressOf puls_l3_mouseup
        AddHandler l4.MouseUp, AddressOf puls_l4_mouseup
        AddHandler l5.MouseUp, AddressOf puls_l5_mouseup
        AddHandler l6.MouseUp, AddressOf puls_l6_mouseup
        AddHandler l7.MouseUp, AddressOf puls_l7_mouseup
        AddHandler l8.MouseUp, AddressOf puls_l8_mouseup
        AddHandler l9.MouseUp, AddressOf puls_l9_mouseup
        AddHandler l10.MouseUp, AddressOf puls_l10_mouseup
        AddHandler l11.MouseUp, AddressOf puls_l11_mouseup
        AddHandler l12.MouseUp, AddressOf puls_l12_mouseup
        AddHandler l13.MouseUp, AddressOf puls_l13_mouseup
        AddHandler l14.MouseUp, AddressOf puls_l14_mouseup
        AddHandler l15.MouseUp, AddressOf puls_l15_mouseup
        AddHandler l16.MouseUp, AddressOf puls_l16_mouseup
        AddHandler l17.MouseUp, AddressOf puls_l17_mouseup
        AddHandler l18.MouseUp, AddressOf puls_l18_mouseup
        AddHandler l19.MouseUp, AddressOf puls_l19_mouseup
        AddHandler l20.MouseUp, AddressOf puls_l20_mouseup
        AddHandler l21.MouseUp, AddressOf puls_l21_mouseup
        AddHandler l22.MouseUp, AddressOf puls_l22_mouseup
        AddHandler l23.MouseUp, AddressOf puls_l23_mouseup
        AddHandler l24.MouseUp, AddressOf puls_l24_mouseup
        ' For one press and release on label 25, MouseDown is raised before MouseUp.
        ' puls_l25_mousedown therefore finishes, including its ritorno call, before
        ' puls_l25_mouseup starts.
        AddHandler l25.MouseUp, AddressOf puls_l25_mouseup
        AddHandler l26.MouseUp, AddressOf puls_l26_mouseup
        AddHandler l27.MouseUp, AddressOf puls_l27_mouseup
        AddHandler l28.MouseUp, AddressOf puls_l28_mouseup
        AddHandler l29.MouseUp, AddressOf puls_l29_mouseup
        AddHandler l30.MouseUp, AddressOf puls_l30_mouseup
        AddHandler l31.MouseUp, AddressOf puls_l31_mouseup
        AddHandler l32.MouseUp, AddressOf puls_l32_mouseup
        AddHandler l33.MouseUp, AddressOf puls_l33_mouseup
        AddHandler l34.MouseUp, AddressOf puls_l34_mouseup
        AddHandler l35.MouseUp, AddressOf puls_l35_mouseup
        AddHandler l36.MouseUp, AddressOf puls_l36_mouseup
        AddHandler l37.MouseUp, AddressOf puls_l37_mouseup
        AddHandler l38.MouseUp, AddressOf puls_l38_mouseup
        AddHandler l39.MouseUp, AddressOf puls_l39_mouseup
        AddHandler l40.MouseUp, AddressOf puls_l40_mouseup
        AddHandler l41.MouseUp, AddressOf puls_l41_mouseup
        AddHandler l42.MouseUp, AddressOf puls_l42_mouseup
        AddHandler l43.MouseUp, AddressOf puls_l43_mouseup
        AddHandler l44.MouseUp, AddressOf puls_l44_mouseup
        ' Windows Forms also raises Click and MouseClick after a press and release, but nothing
        ' here handles them. A complete click on a wired label yields exactly the two records made
        ' by the MouseDown and MouseUp handlers.
        AddHandler l45.MouseUp, AddressOf puls_l45_mouseup
        AddHandler l46.MouseUp, AddressOf puls_l46_mouseup
        AddHandler l47.MouseUp, AddressOf puls_l47_mouseup
        AddHandler l48.MouseUp, AddressOf puls_l48_mouseup
        AddHandler l49.MouseUp, AddressOf puls_l49_mouseup
        AddHandler l50.MouseUp, AddressOf puls_l50_mouseup
        AddHandler l51.MouseUp, AddressOf puls_l51_mouseup
        AddHandler l52.MouseUp, AddressOf puls_l52_mouseup
        AddHandler l53.MouseUp, AddressOf puls_l53_mouseup
        AddHandler l54.MouseUp, AddressOf puls_l54_mouseup
        AddHandler l55.MouseUp, AddressOf puls_l55_mouseup
        AddHandler l56.MouseUp, AddressOf puls_l56_mouseup
        AddHandler l57.MouseUp, AddressOf puls_l57_mouseup
        AddHandler l58.MouseUp, AddressOf puls_l58_mouseup
        AddHandler l59.MouseUp, AddressOf puls_l59_mouseup
        ' As with MouseDown, labels 61 to 70 get no MouseUp handler.
        AddHandler l60.MouseUp, AddressOf puls_l60_mouseup
    End Sub
#Region "cliccato lt"
    ''' <summary>
    ''' MouseDown handler for label 1. All sixty MouseDown handlers have the same body and differ
    ''' only in the literal label number.
    ''' </summary>
    Private Sub puls_l1_mousedown(sender As Object, e As MouseEventArgs)
        ' An Integer starts at 0, so any button other than plain Left or Right leaves buto at 0.
        ' That includes Middle, XButton1 and XButton2.
        Dim buto As Integer
        ' e.Button is a flags value. If Left and Right are pressed together, neither equality test
        ' matches, and buto stays 0.
        If e.Button = MouseButtons.Left Then buto = 1
        ' The two tests never both succeed, so the order of the two lines does not change the
        ' result.
        If e.Button = MouseButtons.Right Then buto = 2
        ' The coordinates recorded are the label's own Left and Top, relative to its parent, not
        ' the mouse position inside the label (e.X and e.Y are never read). For example, a right
        ' press on label 7 placed at Left 120 and Top 45 leads to memorizza(True, 2, "l", 7, 120,
        ' 45, ..., "mousedown").
        memorizza(True, buto, "l", 1, sender.left, sender.top, , , , , , , "mousedown")
        ' The event is stored before ritorno is called. ritorno is the last step of every handler
        ' in this module.
        ritorno()
    End Sub
    ''' <summary>
    ''' Same body as puls_l1_mousedown apart from the literal 2. When a handler is copied for
    ''' another label, the number in its name, the fourth argument to memorizza and the matching
    ''' AddHandler line must all change together.
    ''' </summary>
    Private Sub puls_l2_mousedown(sender As Object, e As MouseEventArgs)
        ' buto is a local, so it starts at 0 on every event. A 2 left by an earlier right press
        ' can never carry into the next call.
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' sender is declared As Object, so sender.left and sender.top are resolved at run time by
        ' late binding, which Visual Basic allows only with Option Strict Off. VB names ignore
        ' case, so left and top reach the Label's Left and Top properties.
        memorizza(True, buto, "l", 2, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l3_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' An argument can be left out only if memorizza declares that parameter Optional, and then
        ' its default value is used. There are six empty slots between sender.top and the final
        ' string, which makes "mousedown" the thirteenth argument. Adding or dropping one comma
        ' would pass it to a different parameter.
        memorizza(True, buto, "l", 3, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l4_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 4, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l5_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' Left and Top are read when the event fires, not when the label is created. The record
        ' shows wherever other code has moved label 5 by then. A label still at its starting place
        ' records 0 and 0.
        memorizza(True, buto, "l", 5, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l6_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 6, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l7_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 7, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l8_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' A left press on label 8 placed at Left 200 and Top 30 sets buto to 1 on the first test,
        ' and the second test leaves it unchanged. The call is then memorizza(True, 1, "l", 8,
        ' 200, 30, ..., "mousedown").
        memorizza(True, buto, "l", 8, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l9_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 9, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l10_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' From label 10 on, the literal has two digits but is still a plain Integer argument. It
        ' has to match the 10 in the handler name and in lt(10).
        memorizza(True, buto, "l", 10, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l11_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' If memorizza throws, ritorno is skipped and the exception propagates out of the
        ' MouseDown event, because nothing in the handler catches it.
        memorizza(True, buto, "l", 11, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l12_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 12, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l13_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 13, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l14_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' The leading True and the literal "l" are the same in all 120 handlers of this module.
        ' Between records, only buto, the label number, the two coordinates and the final string
        ' can differ.
        memorizza(True, buto, "l", 14, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l15_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 15, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l16_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 16, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l17_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' A middle-button press on label 17 leaves buto at 0, so the call becomes memorizza(True,
        ' 0, "l", 17, ...). The event is still stored, and ritorno still runs.
        memorizza(True, buto, "l", 17, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l18_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 18, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l19_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 19, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l20_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' ritorno takes no arguments, so this handler passes it nothing about the event. Anything
        ' it acts on comes from state outside this method.
        memorizza(True, buto, "l", 20, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l21_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 21, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l22_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 22, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l23_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 23, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l24_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 24, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l25_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 25, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l26_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 26, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l27_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 27, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l28_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 28, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l29_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' sender is the control that raised the event. As long as handler n is attached only to
        ' label n, sender is either lt(n) from the latest call or the label n of an earlier set
        ' that still has its handlers.
        memorizza(True, buto, "l", 29, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l30_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 30, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l31_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 31, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l32_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' A right press on label 32 placed at Left 64 and Top 128 produces memorizza(True, 2, "l",
        ' 32, 64, 128, ..., "mousedown").
        memorizza(True, buto, "l", 32, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l33_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 33, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l34_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 34, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l35_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 35, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l36_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 36, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l37_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 37, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l38_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 38, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l39_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 39, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l40_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' Left and Top are measured from the label's parent, which is f because carica_70label
        ' added it there. If other code moves label 40 into another container, the recorded values
        ' become relative to that container.
        memorizza(True, buto, "l", 40, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l41_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 41, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l42_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 42, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l43_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 43, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l44_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 44, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l45_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 45, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l46_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 46, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l47_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 47, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l48_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 48, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l49_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 49, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l50_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' The handler knows nothing about how many labels exist. The limit of sixty exists only in
        ' the AddHandler lists of carica_70label.
        memorizza(True, buto, "l", 50, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l51_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 51, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l52_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 52, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l53_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 53, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l54_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 54, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l55_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 55, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l56_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 56, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l57_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 57, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l58_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 58, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    Private Sub puls_l59_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 59, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub
    ''' <summary>
    ''' Label 60 has the highest number that records a press.
    ''' </summary>
    Private Sub puls_l60_mousedown(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' The call for label 60 follows the same argument layout as every other MouseDown handler,
        ' with "mousedown" again in the thirteenth position.
        memorizza(True, buto, "l", 60, sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub

    ''' <summary>
    ''' MouseUp handler for label 1. It passes the same arguments as the MouseDown handler for label
    ''' 1, except for the final string, so "mouseup" is the only thing telling the two records apart
    ''' in this call.
    ''' </summary>
    Private Sub puls_l1_mouseup(sender As Object, e As MouseEventArgs)
        ' As in the MouseDown handlers, buto restarts at 0 on each call. A release records its own
        ' button and never inherits the value from the preceding press.
        Dim buto As Integer
        ' For MouseUp, e.Button reports the button being released. Releasing the left button after
        ' a left press gives buto 1 in both records for that click.
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' Because of mouse capture, the label number and position here belong to the label that
        ' was pressed. This holds even when the pointer is elsewhere at release. If no recognised
        ' button is involved, buto is 0, just as in the MouseDown handlers.
        memorizza(True, buto, "l", 1, sender.left, sender.top, , , , , , , "mouseup")
        ' A press followed by a release on one label produces two separate memorizza calls, each
        ' followed by its own ritorno call: first for "mousedown", then for "mouseup".
        ritorno()
    End Sub
    ''' <summary>
    ''' Same body as puls_l1_mouseup with the literal 2. The press and release records for label 2
    ''' differ only in the final string, and also in the coordinates if label 2 was moved between
    ''' the two events.
    ''' </summary>
    Private Sub puls_l2_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 2, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l3_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 3, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l4_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' A left release on label 4 placed at Left 16 and Top 8 produces memorizza(True, 1, "l",
        ' 4, 16, 8, ..., "mouseup").
        memorizza(True, buto, "l", 4, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l5_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 5, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l6_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 6, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l7_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 7, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l8_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 8, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l9_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 9, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l10_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' The number here must match the AddHandler line. If puls_l10_mouseup were attached to
        ' l11, presses on label 11 would be recorded as 11 and releases as 10, so the two records
        ' of one click would not share a label number.
        memorizza(True, buto, "l", 10, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l11_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 11, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l12_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 12, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l13_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 13, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l14_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 14, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l15_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 15, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l16_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' As in the MouseDown handlers, sender.left and sender.top are late-bound reads that need
        ' Option Strict Off to compile.
        memorizza(True, buto, "l", 16, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l17_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 17, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l18_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 18, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l19_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 19, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l20_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' Because of mouse capture, pressing on label 20, dragging and releasing over label 21
        ' produces two records for label 20 and none for label 21.
        memorizza(True, buto, "l", 20, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l21_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 21, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l22_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 22, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l23_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 23, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l24_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' A right press and release on label 24 at Left 48 and Top 96 first calls memorizza(True,
        ' 2, "l", 24, 48, 96, ..., "mousedown") and then memorizza(True, 2, "l", 24, 48, 96, ...,
        ' "mouseup").
        memorizza(True, buto, "l", 24, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l25_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 25, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l26_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 26, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l27_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 27, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l28_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 28, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l29_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 29, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l30_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' The coordinates here are the capturing label's position at the moment of release, not
        ' the pointer's position.
        memorizza(True, buto, "l", 30, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l31_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 31, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l32_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 32, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l33_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 33, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l34_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 34, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l35_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 35, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l36_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 36, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l37_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 37, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l38_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 38, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l39_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 39, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l40_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' If ritorno raises an exception, memorizza has already run for this release, because it
        ' comes first in the handler.
        memorizza(True, buto, "l", 40, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l41_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 41, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l42_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 42, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l43_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 43, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l44_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' Like its MouseDown partner, this handler never reads e.X, e.Y, e.Clicks or e.Delta. Only
        ' e.Button affects the call.
        memorizza(True, buto, "l", 44, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l45_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 45, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l46_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 46, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l47_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 47, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l48_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 48, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l49_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' The 49 here, in the handler name, in lt(49) and in AddHandler l49.MouseUp must stay
        ' equal. The handler has no other way to know which label it serves.
        memorizza(True, buto, "l", 49, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l50_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 50, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l51_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 51, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l52_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 52, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l53_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 53, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l54_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' A release with no left or right button involved, such as a middle-button release on
        ' label 54, is still stored, with buto 0.
        memorizza(True, buto, "l", 54, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l55_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 55, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l56_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 56, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l57_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 57, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l58_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 58, sender.left, sender.top, , , , , , , "mouseup")
        ritorno()
    End Sub
    Private Sub puls_l59_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "l", 59, sender.left, sender.top, , , , , , , "mouseup")
        ' puls_l1_mouseup to puls_l59_mouseup share this body and differ only in the literal.
        ritorno()
    End Sub
    ''' <summary>
    ''' Label 60 has the highest number that records a release. Its arguments match those of
    ''' puls_l60_mousedown except for the final string.
    ''' </summary>
    Private Sub puls_l60_mouseup(sender As Object, e As MouseEventArgs)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        ' After this call, both records of a complete click on label 60 have been stored, each
        ' with the same "l" and 60 as the other.
        memorizza(True, buto, "l", 60, sender.left, sender.top, , , , , , , "mouseup")
        ' ritorno runs at the end of every one of the 120 handlers here. Its work therefore
        ' happens once for each press and once for each release on labels 1 to 60.
        ritorno()
    End Sub

#End Region
End Module
End Namespace
