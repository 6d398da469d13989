' Handlers on the form f that pass clicks, mouse and key events to memorizza and then call
' ritorno. memorizza gets a source name, a button code, coordinates, an event name and key codes
' in fixed argument positions. A few handlers change the score in punti and the labels directly.
' Other handlers print, or show a preview of, the image or text chosen by n_intervento. Two timers
' animate porta_cons and blink t_spieg.
Imports System.Drawing.Printing

Namespace mat3_1
Public Class f
    ''' <summary>
    ''' A tick of timer is recorded exactly like a click on esercit, under the source and event name
    ''' "timer".
    ''' </summary>
    Private Sub esercit_Click(sender As Object, e As EventArgs) Handles esercit.Click, timer.Tick
        memorizza(True, , "timer", , , , , , , , , , "timer")
        ritorno()
    End Sub

    Private Sub inizio_Click(sender As Object, e As EventArgs) Handles inizio.Click
        memorizza(True, , "inizio")
        ritorno()
    End Sub

    Private Sub conta_es_Click(sender As Object, e As EventArgs) Handles conta_es.Click
        memorizza(True, , "inizio")
        ' conta_es.Text is compared with 0 as a number, so text such as "0" or "00" counts as
        ' zero.
        If conta_es.Text = 0 Then
            ne = eserc(esercx)
            inizio.Text = "Fine"
            p_inizio(0, False)
        End If
        ' This second test reads conta_es.Text again after p_inizio, so it sees any change
        ' p_inizio made.
        If Not conta_es.Text = 0 Then
            inizio.Text = "Procedi"
            ' Text-to-number arithmetic: a score of "100" becomes 80.
            punti.Text = punti.Text - 20
        End If
        fine()
    End Sub

    Private Sub f_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Dim tasto As Integer
        ' The middle and other buttons leave tasto at 0.
        If e.Button = MouseButtons.Left Then tasto = 1
        If e.Button = MouseButtons.Right Then tasto = 2
        ' Control.MousePosition is in screen coordinates, unlike e.X and e.Y in p_MouseDown, which
        ' are relative to p.
        memorizza(True, tasto, "form", , Control.MousePosition.X, Control.MousePosition.Y, , , , , , , "mouseup")
        ritorno()
    End Sub

    Private Sub l_GotFocus(sender As Object, e As EventArgs) Handles l.GotFocus

    End Sub

    Private Sub l_MouseDown(sender As Object, e As MouseEventArgs) Handles l.MouseDown

    End Sub

    Private Sub punti_MouseDown(sender As Object, e As MouseEventArgs) Handles punti.MouseDown

    End Sub

    Private Sub l_MouseUp(sender As Object, e As MouseEventArgs) Handles l.MouseUp

    End Sub

    Private Sub Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Button1.MouseDown


    End Sub

    Private Sub rtb_Click(sender As Object, e As EventArgs) Handles rtb.Click

    End Sub

    Private Sub f_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        partenza()
    End Sub

    Private Sub rit_Click(sender As Object, e As EventArgs) Handles rit.Click
        chiudi()
    End Sub

    Private Sub c_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub esatto_Click(sender As Object, e As EventArgs) Handles esatto.Click
        memorizza(True, , "inizio")
        ' The 5-point penalty is taken only while the count in conta_es is not zero.
        If Not conta_es.Text = 0 Then
            punti.Text = punti.Text - 5
        End If
        p_inizio(0, False)
        fine()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        memorizza(True, , "ok")
        ritorno()
    End Sub

    ''' <summary>
    ''' Enter presses the AcceptButton and leaves the focus in the box, as on Windows; Mono's own
    ''' makes the button the active control first, and the next keys would go to ok.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        ' Any key other than Enter goes to the base handling. So does Enter when there is no
        ' AcceptButton, or when a button already has focus and Enter clicks that button itself.
        If keyData <> Keys.Enter Or AcceptButton Is Nothing Or TypeOf ActiveControl Is IButtonControl Then Return MyBase.ProcessDialogKey(keyData)
        AcceptButton.PerformClick()
        ' True marks Enter as handled, so the base class does not move the focus.
        Return True
    End Function

    Private Sub temporizz_Tick(sender As Object, e As EventArgs) Handles temporizz.Tick
        ' Moves right by a thirtieth of the width. The Double result is rounded into Left: with
        ' width 100 and Left -200, Left becomes -196.67 and is stored as -197.
        porta_cons.Left = porta_cons.Left + porta_cons.Width / 30
        ' Once Left reaches -30 * rs, the slide stops and the control snaps to 0.
        If porta_cons.Left >= -30 * rs Then
            temporizz.Enabled = False
            porta_cons.Left = 0
        End If
    End Sub


    Private Sub temporizz2_Tick(sender As Object, e As EventArgs) Handles temporizz2.Tick
        ' The timer is one-shot. It shows how far eserc(esercx) has moved from the ne stored in
        ' conta_es_Click.
        temporizz2.Enabled = False
        esatto.Text = eserc(esercx) - ne
    End Sub


    Private Sub t_KeyPress(sender As Object, e As KeyPressEventArgs) Handles t.KeyPress
        Dim car = Asc(e.KeyChar)
        memorizza(True, , "t", 1, , , , , , , , , "keypress", , , , car)
        ' Clearing KeyChar keeps the character out of t, so the typed input reaches the program
        ' only through memorizza. Asc gives the ANSI code, while ok_KeyPress uses AscW.
        e.KeyChar = Chr(0)
        ritorno()
    End Sub

    Private Sub f_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        Dim tasto = 0
        If e.Button = MouseButtons.Left Then tasto = 1
        If e.Button = MouseButtons.Right Then tasto = 2
        ' sender is the form here, so these are the form's own position, not the click point.
        memorizza(True, tasto, "form", , sender.left, sender.top, , , , , , , "mousedown")
        ritorno()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Odd ticks turn t_spieg yellow and even ticks clear it, giving three blinks. Tick 7 stops
        ' the timer. Values above 7 match no case, so Cont1 must be back at 0 for another blink.
        Cont1 = Cont1 + 1
        Select Case Cont1
            Case 1, 3, 5
                t_spieg.BackColor = Color.Yellow
            Case 2, 4, 6
                t_spieg.BackColor = Color.Transparent
            Case 7
                Timer1.Enabled = False
        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub c_MouseUp(sender As Object, e As MouseEventArgs) Handles c.MouseUp
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub p_MouseDown(sender As Object, e As MouseEventArgs) Handles p.MouseDown
        Dim tasto = 0
        If e.Button = MouseButtons.Left Then tasto = 1
        If e.Button = MouseButtons.Right Then tasto = 2
        memorizza(True, tasto, "p", , e.X, e.Y, , , , , , , "mousedown")
        ritorno()
    End Sub

    Private Sub p_MouseHover(sender As Object, e As EventArgs) Handles p.MouseHover
    End Sub

    Private Sub p_KeyPress(sender As Object, e As KeyPressEventArgs) Handles p.KeyPress
        Dim car = Asc(e.KeyChar)
        memorizza(True, , "p", , , , , , , , , , "keypress", , , , car)
        e.KeyChar = Chr(0)
        ritorno()
    End Sub

    Private Sub p_KeyDown(sender As Object, e As KeyEventArgs) Handles p.KeyDown
        Dim cod_tasto = e.KeyCode
        memorizza(True, , "p", , , , , , , , , , "keydown", , cod_tasto)
        ritorno()
    End Sub

    Private Sub ok_KeyDown(sender As Object, e As KeyEventArgs) Handles ok.KeyDown
        Dim cod_tasto = e.KeyCode
        memorizza(True, , "ok", , , , , , , , , , "keydown", , cod_tasto)
        ritorno()
    End Sub

    Private Sub ok_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ok.KeyPress
        ' The typed character, for the column operations, under its own source: no check takes it
        ' for a press of ok.
        memorizza(True, , "ok_car", , , , , , , , , , "keypress", , , , AscW(e.KeyChar))
        ritorno()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' n_intervento picks the content: -7 prints pt(1)'s image and -2 prints rtb's text. Any
        ' other value gives a blank page, and HasMorePages is left False, so the document is one
        ' page.
        If n_intervento = -7 Then e.Graphics.DrawImage(pt(1).Image, 0, 0)
        If n_intervento = -2 Then e.Graphics.DrawString(rtb.Text, rtb.Font, Brushes.Black, 0, 0)
    End Sub

    Private Sub c_Click_1(sender As Object, e As EventArgs) Handles c.Click

    End Sub

    Private Sub stampa_MouseUp(sender As Object, e As MouseEventArgs) Handles stampa.MouseUp

    End Sub

    Private Sub stampa_Click(sender As Object, e As EventArgs) Handles stampa.Click
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub anteprima_Click(sender As Object, e As EventArgs) Handles anteprima.Click
        ' Mono leaves the preview's controller on the document, and stampa would print into a
        ' preview again: the document gets its own back. After a stampa that one is the print
        ' dialog's, which Mono's preview keeps and prints through: the preview gets a plain one.
        Dim controllo = PrintDocument1.PrintController
        PrintDocument1.PrintController = New StandardPrintController
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = controllo
    End Sub
End Class
End Namespace
