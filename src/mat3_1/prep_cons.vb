' Loads a message into f.porta_cons, sets where it starts relative to the left edge and enables
' f.temporizz. p_cons1 and p_cons2 also set f.sfondo.Tag to False, and p_cons3 and p_cons8 fill
' f.t_spieg and store sba as text in f.val. p_cons8 and p_cons3_2 also resize the box and its font
' with the scale factors in variabili_public.
Option Explicit On
Option Infer On
Imports System.Math

Namespace mat3_1
Module prep_cons

    Public Sub p_cons1(cons As Object)

        With f.porta_cons
            .text = cons
            ' Left = -Width puts the right edge of the box at 0, so it starts wholly to the left
            ' of its container's origin.
            .Left = -.Width
        End With
        f.temporizz.Enabled = True
        f.sfondo.Tag = False
    End Sub

    Public Sub p_cons2(cons As Object, scroll As Object)
        'cons= messaggio, scroll= opzione scorrimento

        With f.porta_cons
            .text = cons
            ' Only True or 2 move the box; with 2 its centre lands at 0 (Width 400 gives Left
            ' -200), and any other value keeps the current Left.
            If scroll = True Then .Left = -.Width
            If scroll = 2 Then .Left = -.Width / 2

        End With

        f.temporizz.Enabled = True
        f.sfondo.Tag = False

    End Sub

    Public Sub p_cons3(cons As Object, spieg As Object, sba As Object)
        'con sfondo plain
        'cons= messaggio, sba = bandiera scambio altezza, 

        With f.porta_cons
            .text = cons
            .Left = -.Width
        End With

        With f.t_spieg
            .text = spieg
            f.temporizz.Enabled = True
        End With

        f.val.Text = CStr(sba)
    End Sub

    Public Sub p_cons8(cons As Object, alt As Object, car1 As Object, car2 As Object, sf As Object, scr As Object, spieg As Object, sba As Object)
        'con sfondo texture
        'alt= altezza reale, car1= car del titolo, car2= car testo,
        'sf= num sfondo, 
        'scr= scorrimento (0 = aderisce a sinistra ... 2 = aderisce al centro),
        'spieg= messaggio in basso, sba = bandiera scambio altezza 

        With f.porta_cons
            ' alt, car1 and car2 are unscaled and are multiplied by rsh here, while Width is left
            ' as it is for the Left shift below.
            .Height = alt * variabili_public.rsh
            .font = New Font("arial", CSng(car1 * variabili_public.rsh))
            .text = cons
            If scr = True Then .Left = -.Width
            If scr = 2 Then .Left = -.Width / 2
        End With

        With f.t_spieg
            .Font = New Font("arial", CSng(car2 * variabili_public.rsh))
            .text = spieg
        End With

        With f
            ' sf 0 clears the background, 1 to 9 take the image of the matching picture box in
            ' mag_imm, values above 10 go to sfondo_panel, and any other value leaves the
            ' background unchanged.
            If sf = 0 Then .backgroundimage = Nothing
            If sf = 1 Then .backgroundimage = mag_imm.PictureBox1.Image
            If sf = 2 Then .backgroundimage = mag_imm.PictureBox2.Image
            If sf = 3 Then .backgroundimage = mag_imm.PictureBox3.Image
            If sf = 4 Then .backgroundimage = mag_imm.PictureBox4.Image
            If sf = 5 Then .backgroundimage = mag_imm.PictureBox5.Image
            If sf = 6 Then .backgroundimage = mag_imm.PictureBox6.Image
            If sf = 7 Then .backgroundimage = mag_imm.PictureBox7.Image
            If sf = 8 Then .backgroundimage = mag_imm.PictureBox8.Image
            If sf = 9 Then .backgroundimage = mag_imm.PictureBox9.Image
            If sf > 10 Then Call sfondo_panel(sf)
        End With
        f.temporizz.Enabled = True
        f.val.Text = CStr(sba)
    End Sub

    Public Sub p_cons3_2(cons As Object, alt As Object, car1 As Object)
        'alt= pre calcolata, car= prima calcolata, 

        With f.porta_cons
            .Height = alt * variabili_public.rs
            ' Left uses the width the box has before the new font and text are applied.
            .Left = -.Width
            .Font = New Font("arial", CSng(car1 * variabili_public.rsh))
            .text = cons
        End With

        f.temporizz.Enabled = True

    End Sub


End Module
End Namespace
