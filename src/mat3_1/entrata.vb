' Sets up and routes the lessons of this mathematics program. partenza sets n_intervento to -1,
' builds the shared controls through the carica_ routines, and then calls comincia. comincia runs
' inizializza, which computes the screen scale factors, prepares texts and refills the contenuto
' descriptions, and then passes control to the prep_int of the module chosen by n_intervento.
' ritorno reads the same n_intervento and calls that module's ritorno_int without initializing
' again. n_intervento is the state shared by all three routines, so the two Select blocks have to
' list the same values for each prepared module to be returnable.
Namespace mat3_1
''' <summary>
''' Members of a Module are shared, so these routines are called directly by name without creating
''' an instance.
''' </summary>
Module entrata
    ''' <summary>
    ''' Fills contenuto with one Italian description per lesson number. inizializza calls it, so the
    ''' texts are rewritten on every comincia. Some texts repeat, such as 6 and 7, 41 and 42, and 53
    ''' and 54, so the same description can appear at different indices. Indices 0 and 91 to 97 are
    ''' not assigned here and keep whatever contenuto held before.
    ''' </summary>
    Public Sub definisci_contenuto()
        ' The index is the key into contenuto. Each lesson of this version has a matching case in
        ' comincia and ritorno; changing one side means changing the other.
        contenuto(1) = "Numeri interi Rappresentare con i blocchi aritmetici i numeri  oltre il 100."
        contenuto(2) = "Numeri interi - Rappresentare con l'abaco i numeri  oltre il 100."
        contenuto(3) = "Numeri interi - Numerare per 1, 10 in modo progressivo e regressivo superando il 100."
        contenuto(4) = "Scomposizioni - Scomporre  i numeri interi oltre il cento."
        contenuto(5) = "Insiemi -   Saper classificare oggetti in base ad un attributo."
        contenuto(6) = "Problemi - Risolvere problemi con un'operazione (addizione o sottrazione)."
        contenuto(7) = "Problemi - Risolvere problemi con un'operazione (addizione o sottrazione)."
        contenuto(8) = "Calcolo - Tabellina del 6 e del 7 in sequenza"
        contenuto(9) = "Confrontare grandezze - confrontare e ordinare lunghezze, capacità e pesi."
        contenuto(10) = "Misurare - Misurare lunghezze usando unità arbitrarie."
        contenuto(11) = "Addizioni - Rappresentare graficamente l'addizione."
        contenuto(12) = "Proprietà delle operazioni - Conoscere la proprietà commutativa dell'addizione."
        contenuto(13) = "Proprietà delle operazioni - Conoscere la proprietà associativa dell'addizione."
        contenuto(14) = "Addizioni - Eseguire addizioni con il cambio."
        contenuto(15) = "Tabelle. - Saper registrare dati in tabelle."
        contenuto(16) = "Problemi -  Risolvere problemi con una operazione(addizione o sottrazione)."
        contenuto(17) = "Problemi -  Risolvere problemi ad una operazione(addizione o sottrazione) con dati sovrabbondanti."
        contenuto(18) = "Caselline -  Memorizzare la casellina del 6  saltata."
        contenuto(19) = "Misura -  Effettuare misure di lunghezza usando unità di misura convenzionali (m -dm -cm)."
        contenuto(20) = "Misura -  Conoscere i sottomultipli del metro (dm cm) ed eseguire equivalenze."
        contenuto(21) = "Numeri interi - Confrontare e ordinare numeri entro il 1000."
        contenuto(22) = "Scomposizioni - Comporre e scomporre i numeri natuali entro il mille riconoscendo il valore posizionale delle cifre."
        contenuto(23) = "terminologia - Conoscere i termini dell'addizione e della sottrazione; riconoscere l'elemento neutro."
        contenuto(24) = "Numeri interi - Eseguire cambi tra unità decine e centinaia."
        contenuto(25) = "Ritmi - Scoprire, in una sequenza di mag_imm_pictureboxagini o di numeri, regolarità e ritmi."
        contenuto(26) = "Problemi -  Risolvere problemi con una operazione relativi a misure di lunghezza."
        contenuto(27) = "Problemi -  Risolvere problemi a due operazioni con l'aiuto della domanda intermedia."
        contenuto(28) = "Caselline -  Memorizzare la casellina del 7   saltata."
        contenuto(29) = "Confini e regioni -  Concetto di confine e regione."
        contenuto(30) = "Equivalenze -  Eseguire equivalenze tra metri decimetri e centimetri."
        contenuto(31) = "Sottrazione -  Rappresentare graficamente la sottrazione."
        contenuto(32) = "Sottrazioni -  Esprimere la sottrazione come ricerca della differenza."
        contenuto(33) = "Sottrazioni -  Saper calcolare la differenza tra quantità numeriche."
        contenuto(34) = "Sottrazioni -  Riconoscere che la sottrazione non è sempre possibile nei numeri naturali."
        contenuto(35) = "Insiemi - Saper classificare in base a due attributi dati, rappresentando la classificazione con i diagrammi di Venn"
        contenuto(36) = "Problemi -  Risolvere problemi con una operazione relativi al calcolo della differenza."
        contenuto(37) = "Problemi -  Risolvere problemi con una operazione relativi a misure di lunghezza."
        contenuto(38) = "Caselline -  Memorizzare le caselline dell 8 e del 9 in sequenza."
        contenuto(39) = "Angoli -  Saper rappresentare angoli ed acquisire il concetto di ampiezza."
        contenuto(40) = "Misura -  Conoscere i multipli del metro (dam hm) ed eseguire equivalenze."
        contenuto(41) = "Sottrazioni -  Eseguire sottrazioni con il cambio."
        contenuto(42) = "Sottrazioni -  Eseguire sottrazioni con il cambio."
        contenuto(43) = "Numeri -  Rappresentare con i blocchi aritmetici i numeri  oltre il 1000."
        contenuto(44) = "Numeri -  Rappresentare con l'abaco i numeri  oltre il 1000."
        contenuto(45) = "Probabilità - Usare correttamente le espressioni: è certo, è possibile, è impossibile ed effettuare previsioni sul risultato di eventi."
        contenuto(46) = "Problemi -  Risolvere problemi con un'operazione e una domanda relativi all'uso del denaro."
        contenuto(47) = "Problemi - Risolvere problemi con due operazioni e domanda intermedia relativi all'uso del denaro."
        contenuto(48) = "Caselline -  Memorizzare le caselline dell' 8  saltata."
        contenuto(49) = "Poligoni -  Riconoscere tra le varie figure piane i poligoni."
        contenuto(50) = "Misure di lunghezza - Conoscere i multipli e sottomultipli del metro (Km - mm)."
        contenuto(51) = "Numeri -  Numerare per 1, 10 100 in modo progressivo e regressivo superando il 1000."
        contenuto(52) = "Numeri -  Scomporre  i numeri interi oltre il mille."
        contenuto(53) = "Sottrazioni -  Eseguire sottrazioni con il doppio cambio."
        contenuto(54) = "Sottrazioni -  Eseguire sottrazioni con il doppio cambio."
        contenuto(55) = "I connettivi logici 'e' 'o'. - Usare correttamente i connettivi logici ‘e’ ed ‘o’. "
        contenuto(56) = "Problemi - Risolvere problemi con due operazioni e domanda intermedia relativi all'uso del denaro."
        contenuto(57) = "Problemi -  Risolvere problemi con due operazione e domanda intermedia, relativi a misure di lunghezza."
        contenuto(58) = "Caselline -  Memorizzare le caselline del 9 saltata."
        contenuto(59) = "Poligoni - Riconoscere i poligoni convessi e concavi ."
        contenuto(60) = "Misure di lunghezza - Conoscere i multipli e i sottomultipli del m."
        ' Entries 61 to 64 are still assigned, so any earlier text at those slots is replaced on
        ' each run, unlike 91 to 97, which are never touched.
        contenuto(61) = ""
        contenuto(62) = ""
        contenuto(63) = ""
        contenuto(64) = ""
        ' Entry 65 repeats the text of 55. Lookups go by index, so both slots exist independently.
        contenuto(65) = "I connettivi logici 'e' 'o'. - Usare correttamente i connettivi logici ‘e’ ed ‘o’. "
        contenuto(66) = "Problemi -  Risolvere problemi relativi a spesa, ricavo e guadagno."
        contenuto(67) = "Problemi -  Risolvere problemi relativi a spesa, ricavo e guadagno."
        contenuto(68) = "Caselline -  Memorizzare le caselline del 8 e 9."
        contenuto(69) = "Misure di peso - Eseguire equivalenze tra misure di peso."
        contenuto(70) = "Triangoli - Classificare i triangoli in base ai lati e agli angoli."
        contenuto(71) = "Divisioni - Eseguire la divisione per 10 di un numero intero o decimale."
        contenuto(72) = "Divisioni - Conoscere la proprietà distributiva della divisione."
        contenuto(73) = "Divisioni - Conoscere la proprietà invariantiva della divisione, saper dividere per 100 un numero intero o decimale."
        contenuto(74) = "Numeri - Saper rappresentare con l'abaco i numeri fino ai milioni."
        contenuto(75) = "Grafico cartesiano - Saper interpretare e tracciare un grafico cartesiano."
        contenuto(76) = "Problemi -  Risolvere problemi relativi al calcolo dei perimetri."
        contenuto(77) = "Problemi -  Risolvere problemi relativi al calcolo dei perimetri."
        contenuto(78) = "Caselline -  Memorizzare le caselline del 6 - 7 - 8 e 9."
        contenuto(79) = "Triangoli - Classificare i triangoli in base ai lati e agli angoli."
        contenuto(80) = "Superfici - Comprendere il significato di estensione, equiestensione, area."
        contenuto(81) = "Numeri - Saper leggere scrivere e scomporre i numeri interi fino al milione."
        contenuto(82) = "Addizioni/sottrazioni - Riconoscere l'addizione e la sottrazione come operazioni inverse."
        contenuto(83) = "Addizioni - Riconoscere lo zero come elemento neutro dell'addizione."
        contenuto(84) = "Calcolo - Saper applicare nel calcolo orale la proprietà distributiva della moltiplicazione."
        contenuto(85) = "Insiemi -   Rappresentare insiemi disgiunti e congiunti mediante i diagrammi di Venn."
        contenuto(86) = "Problemi -  Risolvere problemi a 3 operazioni relativi a peso netto, peso lordo e tara."
        contenuto(87) = "Problemi -  Risolvere problemi a 3 operazioni relativi a peso netto, peso lordo e tara."
        contenuto(88) = "Calcolo - Eseguire moltiplicazioni con 2 cifre nel moltiplicando."
        contenuto(89) = "Superfici - Acquisire il concetto di unità di misura di superficie e comprendere il significato di equivalenza e congruenza."
        contenuto(90) = "Poligoni regolari - Cogliere il rapporto tra poligoni regolari ed assi di simmetria."
        ' Entries 98 to 100 are above 60, the highest value that comincia dispatches. Their
        ' lessons have a description but no module reachable from this file.
        contenuto(98) = "Calcolo - Eseguire moltiplicazioni con 2 cifre nel moltiplicando."
        contenuto(99) = "Piano cartesiano - Individuare punti su un reticolato a coordinate intere positive e realizzare ingrandimenti e impicciolimenti in scala."
        contenuto(100) = "traslazioni e rotazioni - Realizzare traslazioni e rotazioni di figure geometriche in un piano."
    End Sub
    ''' <summary>
    ''' Prepares the lesson selected by n_intervento. inizializza runs first on every call, so the
    ''' scale factors and contenuto are recomputed before any prep_int runs, including when a screen
    ''' is opened a second time.
    ''' </summary>
    Public Sub comincia()
        inizializza()

        ' Negative values pick the special screens and 0 to 60 pick the numbered exercises. -4,
        ' the lessons with no module in this version, anything below -7 and anything above 60
        ' match no case, so after inizializza nothing is prepared and the call has no further
        ' effect.
        Select Case n_intervento
            ' Each case calls only prep_int; the matching ritorno_int call for the same value is
            ' in ritorno.
            Case -7
                int_schede.prep_int()
            Case -6
                int_istr.prep_int()

            Case -5
                int_codice.prep_int()

            Case -3
                int_ri_vis.prep_int()
            Case -2
                int_ob.prep_int()
            Case -1
                int_1.prep_int()
            Case 0
                int00.prep_int()
            ' For a value v from 0 to 60, the module called is int followed by v as two digits.
            ' For example, 5 goes to int05 and 45 goes to int45. Only values that have such a
            ' module have a case.
            Case 5
                int05.prep_int()
            Case 9
                int09.prep_int()
            Case 10
                int10.prep_int()
            Case 11
                int11.prep_int()
            Case 13
                int13.prep_int()
            Case 14
                int14.prep_int()
            Case 15
                int15.prep_int()
            Case 18
                int18.prep_int()
            Case 19
                int19.prep_int()
            Case 20
                int20.prep_int()
            Case 22
                int22.prep_int()
            Case 26
                int26.prep_int()
            Case 27
                int27.prep_int()
            Case 28
                int28.prep_int()
            Case 29
                int29.prep_int()
            Case 30
                int30.prep_int()

            Case 33
                int33.prep_int()
            Case 36
                int36.prep_int()
            Case 40
                int40.prep_int()
            Case 41
                int41.prep_int()
            Case 44
                int44.prep_int()
            Case 45
                int45.prep_int()
            Case 48
                int48.prep_int()
            Case 50
                int50.prep_int()
            Case 53
                int53.prep_int()
            Case 54
                int54.prep_int()
            Case 55
                int55.prep_int()
            Case 58
                int58.prep_int()
            Case 60
                int60.prep_int()
        End Select
    End Sub
    ''' <summary>
    ''' Derives the scale factors from the primary screen size relative to an 800 by 600 reference:
    ''' rs for width, rsh for height, and rst as their mean. For 1920 by 1080, rs is 2.4, rsh is 1.8
    ''' and rst is 2.1; at 800 by 600 all three are 1.
    ''' </summary>
    Public Sub inizializza()
        ' GetSystemMetrics returns the primary display size in pixels. In VB the / operator always
        ' gives a Double, so the ratio is not truncated by the division itself before it is
        ' assigned.
        rs = GetSystemMetrics(SM_CXSCREEN) / 800
        rsh = GetSystemMetrics(SM_CYSCREEN) / 600
        ' rst lies between rs and rsh. When the screen has the same 4:3 shape as 800 by 600, all
        ' three are equal; for example, 1024 by 768 gives 1.28 for each.
        rst = (rs + rsh) / 2
        ' pigreco is assigned here on every comincia, as a literal approximation of pi.
        pigreco = 3.14159265358979
        prep_testi()
        ' Runs after the scale factors are set, so by the time comincia reaches its Select,
        ' contenuto holds the texts of this version.
        definisci_contenuto()

    End Sub
    ''' <summary>
    ''' Starts the program's sequence. n_intervento is set before anything else, so the comincia at
    ''' the end opens the -1 screen, int_1. Every carica_ routine completes before comincia, so the
    ''' first prep_int runs only after all of them.
    ''' </summary>
    Public Sub partenza()
        ' -1 matches a case in both comincia and ritorno, so the opening screen can be prepared
        ' and later returned from.
        n_intervento = -1
        carica_80button()
        carica_70label()
        carica_10label1()
        carica_30label2()
        carica_30textbox()
        carica_10textbox1()
        carica_textbox5()
        carica_50picturebox()
        carica_10picturebox1()
        carica_10picturebox2()
        carica_10panel()
        carica_mag_imm()
        carica_sch_ar()
        carica_textbox2()
        carica_40_label_op()
        carica_10lin()
        carica_10elliss()
        carica_20s()
        carica_20s1()
        carica_textbox3()
        carica_textbox4()
        ' rs, rsh, rst and pigreco are first assigned inside this call, after all the carica_
        ' routines above have already run.
        comincia()

    End Sub
    ''' <summary>
    ''' Counterpart to comincia: sends control to ritorno_int of the module chosen by the current
    ''' n_intervento and does not call inizializza. The value is read when ritorno is called, so
    ''' changing n_intervento between comincia and ritorno routes the return to a different module
    ''' from the one prepared. Values with no case, including -4, do nothing.
    ''' </summary>
    Public Sub ritorno()
        Select Case n_intervento
            ' This case list mirrors the one in comincia value for value. A value added to only
            ' one block leaves a screen that can be prepared but not returned from, or returned
            ' from but never prepared.
            Case -7
                int_schede.ritorno_int()
            Case -6
                int_istr.ritorno_int()

            Case -5
                int_codice.ritorno_int()

            Case -3
                int_ri_vis.ritorno_int()
            Case -2
                int_ob.ritorno_int()
            Case -1
                int_1.ritorno_int()
            Case 0
                int00.ritorno_int()
            Case 5
                int05.ritorno_int()
            Case 9
                int09.ritorno_int()
            Case 10
                int10.ritorno_int()
            Case 11
                int11.ritorno_int()
            Case 13
                int13.ritorno_int()
            Case 14
                int14.ritorno_int()
            Case 15
                int15.ritorno_int()
            Case 18
                int18.ritorno_int()
            Case 19
                int19.ritorno_int()
            Case 20
                int20.ritorno_int()
            Case 22
                int22.ritorno_int()
            Case 26
                int26.ritorno_int()
            Case 27
                int27.ritorno_int()
            Case 28
                int28.ritorno_int()
            Case 29
                int29.ritorno_int()
            Case 30
                int30.ritorno_int()

            Case 33
                int33.ritorno_int()
            Case 36
                int36.ritorno_int()
            Case 40
                int40.ritorno_int()
            Case 41
                int41.ritorno_int()
            Case 44
                int44.ritorno_int()
            Case 45
                int45.ritorno_int()
            Case 48
                int48.ritorno_int()
            Case 50
                int50.ritorno_int()
            Case 53
                int53.ritorno_int()
            Case 54
                int54.ritorno_int()
            Case 55
                int55.ritorno_int()
            Case 58
                int58.ritorno_int()
            ' 60 is the highest value handled here, as in comincia. Lessons 61 to 100 have text in
            ' contenuto but no return routine.
            Case 60
                int60.ritorno_int()


        End Select
    End Sub

End Module
End Namespace
