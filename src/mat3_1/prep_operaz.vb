' Lays out a grid of digit cells with arrow lines over it, then sizes the cursor to one cell.
' Positions become row-major linear indices, digits fill a text array covering every cell, and
' p_op builds the cells. The line coordinates are then read back from the op_t cells, so p_op must
' run before them.
Namespace mat3_1
Module prep_operaz
    Public Sub p_operaz(x, y, larg, alt, col, rig, cifr, posx, posy, posx_l, posy_l, lung_l, car, l_v)

        Dim pos(UBound(posx)) 'tutte le posizioni occupate

        For a = 0 To UBound(pos)

            ' This is a 1-based row-major index. With col = 5, posx 3 and posy 2 give 5*1+3 = 8,
            ' which is stored at tut(7).
            pos(a) = (col * (posy(a) - 1)) + posx(a)

        Next

        Dim tut(col * rig - 1)
        For a = 0 To UBound(tut)
            tut(a) = ""
        Next
        ' Each digit goes to the position with the same index, so cifr must not have more entries
        ' than posx and posy.
        For a = 0 To UBound(cifr)
            tut(pos(a) - 1) = cifr(a)
        Next

        Dim larg_c(0)

        larg_c(0) = larg

        Dim alt_c(0)

        alt_c(0) = alt

        Dim px
        Dim py

        px = calc_posx(x, larg - 1, rig, col)
        py = calc_posy(y, alt - 1, rig, col)


        Dim f(0) As Font
        f(0) = New Font("arial", car * rsh, FontStyle.Bold) 'font dei caratteri
        Dim align As Integer() = {2} 'allineamento del testo
        Dim bordo As Integer() = {1}
        Dim c1(0) As Color 'colore del testo
        Dim c2(0) As Color 'colore di sfondo
        c1(0) = Color.Black
        c2(0) = Color.Transparent
        p_op(alt_c, larg_c, tut, px, py, f, align, bordo, c1, c2)

        'LINEE

        Dim px_l(UBound(posx_l))
        Dim py_l(UBound(posy_l))
        Dim posi_l(UBound(posx_l)) 'posizioni linee 
        Dim lun_l(UBound(lung_l))

        For a = 0 To UBound(posi_l)

            posi_l(a) = (col * (posy_l(a) - 1)) + posx_l(a)

        Next
        For a = 0 To UBound(posi_l)

            px_l(a) = op_t(posi_l(a)).Left / rs 'posizione left linea
        Next
        For a = 0 To UBound(posi_l)

            py_l(a) = op_t(posi_l(a)).Top / rsh 'posizione top linea
        Next
        For a = 0 To UBound(lun_l)

            ' Line length is a count of cells times the width of one cell, so a lung_l of 2 spans
            ' two cells.
            lun_l(a) = (op_t(1).Width / rs) * lung_l(a)

        Next

        'immagine di sfondo (freccia)

        'prova mod 20-10-2015
        Dim pr(0) As Integer
        p_sh({3}, lun_l, px_l, py_l, {mag_imm_picturebox(88).image}, {PictureBoxSizeMode.StretchImage}, pr)

        ' Every line is hidden first, so only the first l_v stay visible after the next loop.
        For a = 0 To UBound(posx_l) 'nasconde linee predefinite
            lin_t(a + 1).Visible = False
        Next

        For a = 1 To l_v 'mostra linee
            lin_t(a).Visible = True
        Next

        For a = 1 To l_v
            lin_t(a).BringToFront()
        Next

        With My.Forms.f.curs
            .Width = op_t(1).Width
            .Height = op_t(1).Height
            .BackColor = Color.Cyan
            .BringToFront()
        End With

    End Sub
End Module
End Namespace
