' Fills a run of controls from the ct list with data from parallel arrays. p_c counts the controls
' already visible and starts its run just after that count, then sets size, position, colour, font
' and text, scaling vertical values by rsh and horizontal ones by rs. p_c_6 builds a single font
' and colour and passes them to p_c. Both use the public variabili_public.a as their loop index,
' so its value changes on every call.
Option Explicit On
Option Infer On
Imports System.Drawing.Drawing2D

Namespace mat3_1
Module prep_cb
    'significato delle variabili usate samesub p_c:
    'alt: elenco delle altezze
    'larg: elenco delle larghezze
    'dati: elenco dei testi da visualizzare
    'x: elenco delle coordinate iniziali left 
    'y: elenco delle coordinate iniziali top
    'colorito: elenco colori, eventuali superflui vengono tagliati
    'font: elenco font, eventuali superflui vengono tagliati

    Public Sub p_c(alt As Object, larg As Object, dati As Object, x As Object, y As Object, colorito As Object, font As Object)

        Dim primo, ult As Object, cnt As Object = 0

        ' cnt counts the visible controls among ct(1) to ct(80), and the new run begins right
        ' after that count.
        For variabili_public.a = 1 To 80
            If variabili_public.ct(variabili_public.a).visible = True Then cnt += 1
        Next

        ' Example: x is zero-based with three items and four controls are visible, so primo =
        ' 0+1+4 = 5 and ult = 5+2 = 7, and ct(5) to ct(7) receive x(0) to x(2).
        primo = LBound(x) + 1 + cnt
        ult = primo + UBound(x)

        ' Each property array is read item by item, offset by primo, only when it has as many
        ' items as x; otherwise its first item goes to every control in the run.
        If UBound(alt) = UBound(x) Then
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Height = alt(variabili_public.a - primo) * variabili_public.rsh : Next
        Else
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Height = alt(0) * variabili_public.rsh : Next
        End If

        If UBound(larg) = UBound(x) Then
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Width = larg(variabili_public.a - primo) * variabili_public.rs : Next
        Else
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Width = larg(0) * variabili_public.rs : Next
        End If

        ' Left has no fallback, so x must supply one value per control.
        For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Left = x(variabili_public.a - primo) * variabili_public.rs : Next

        If UBound(y) = UBound(x) Then
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Top = y(variabili_public.a - primo) * variabili_public.rsh : Next
        Else
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Top = y(0) * variabili_public.rsh : Next
        End If

        If UBound(colorito) = UBound(x) Then
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).BackColor = colorito(variabili_public.a - primo) : Next
        Else
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).BackColor = colorito(0) : Next
        End If

        If UBound(font) = UBound(x) Then
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Font = font(variabili_public.a - primo) : Next
        Else
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Font = font(0) : Next
        End If

        If UBound(dati) = UBound(x) Then
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).text = dati(variabili_public.a - primo) : Next
        Else
            For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).text = dati(0) : Next
        End If

        'ZOrder nei controlli dati è impostato durante il preload
        'quindi serve impostare la visibilità successivamente e tutti assieme
        For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Visible = True : Next
        ' The run stays visible and enabled after the call, so the next p_c call counts these
        ' controls and places its own run after them.
        For variabili_public.a = CInt(primo) To CInt(ult) : variabili_public.ct(variabili_public.a).Enabled = True : Next

    End Sub

    ''' <summary>
    ''' The argument order differs from p_c: here dati comes last, after x, y and the size car.
    ''' </summary>
    Public Sub p_c_6(alt As Object, larg As Object, x As Object, y As Object, car As Object, dati As Object)
        ' A one-item array has UBound 0, so unless x also has one item, p_c falls back to item 0
        ' and every control gets this font and the grey colour below.
        Dim font1 As Object = New Font() {New Font("arial", CSng(car * variabili_public.rsh), FontStyle.Bold)}
        Dim color1 As Object = New Color() {Color.DarkGray}

        p_c(alt, larg, dati, x, y, color1, font1)

    End Sub

End Module
End Namespace
