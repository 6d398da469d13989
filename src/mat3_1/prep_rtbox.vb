' Sizes and places f.rtb, then fills it with the RTF that spieg.rtf holds between the markers
' testo and fine_testo, loading it through f.rtbm.
Namespace mat3_1
Module prep_rtbox

    Public Sub p_rtb(alt, larg, x, y, back_color, testo, fine_testo)
        With f.rtb
            .Enabled = True
            .Height = alt * rsh
            .Width = larg * rs
            .Left = x * rs
            .Top = y * rsh

            .BackColor = back_color
        End With

        Dim pos_sx
        Dim pos_fin As Object
        Dim t1 As Object
        Dim t2 As Object

        t1 = testo
        t2 = fine_testo
        f.rtbm.LoadFile("spieg.rtf")
        ' Skips the marker plus two more characters, so a marker found at 10 with length 5 gives a
        ' start of 17.
        pos_sx = f.rtbm.Find(t1) + Len(t1) + 2
        pos_fin = f.rtbm.Find(t2)

        f.rtbm.SelectionLength = 0 ' Mono keeps the last length on SelectionStart
        f.rtbm.SelectionStart = pos_sx
        ' The selection stops just before fine_testo.
        f.rtbm.SelectionLength = pos_fin - pos_sx

        With f.rtb

            .RTF = f.rtbm.SelectedRtf
            .Visible = True
            .Enabled = True
        End With
    End Sub
End Module
End Namespace
