Namespace mat3_1
''' <summary>
''' The explanation texts: the side panel of the lessons (f.t_spieg, about 30 lines of 35
''' characters), the results screen and the worksheets screen. Each spieg_x tells the pupil how to
''' use the input that the att_ routine of the same name arms. entrata.inizializza calls prep_testi
''' on every screen change.
''' </summary>
Module prep_testo
    ''' <summary>
    ''' Every text is Nothing until the first prep_testi call, and each later call rebuilds it
    ''' whole. A value set elsewhere in these fields therefore lasts only until the next screen
    ''' change.
    ''' </summary>
    Public spieg_iniz, spieg_operaz, spieg_abaco, spieg_cal_vel, spieg_ass_vert_l2_12 As String
    Public spieg_scrivi_tab_mezzo_t_6, spieg_blocc_mod_ok, spieg_scrivi_etich_t_3b As String
    Public spieg_scrivi, spieg_abaco_mod_ok2, spieg_scrivi_tab_t_3, spieg_scrivi_tab_t5_3 As String
    Public spieg_ass_im, spieg_ri_vis2, spieg_stampa, spieg_spost_im_ins1_ok, spieg_ass As String
    Public spieg_scrivi_tab_t4_3 As String

    ''' <summary>
    ''' Each text is made of short literals joined with r, a CR-LF pair, so the line breaks are
    ''' fixed here, and r &amp; r gives a blank line. The copies below (spieg_ass, spieg_scrivi,
    ''' spieg_scrivi_tab_t5_3) read their source after it is built in the same call. Moving one
    ''' above its source would give it the previous call's text, or Nothing on the first call.
    ''' </summary>
    Public Sub prep_testi()
        Dim r = vbCrLf

        'schermo della lezione prima di 'Inizio' (prep.p_schermo)
        spieg_iniz = "Premi 'Inizio' per cominciare e" & r & "leggi la consegna scritta in alto." & r & r &
            "Parti con 100 punti: ogni errore" & r & "('Sbagliato') toglie dei punti." & r &
            "'Continua': domanda seguente." & r & "'Procedi': esercizio seguente." & r & r &
            "Aiuto: un clic sulla casella" & r & "'Esatto' salta la domanda: -5." & r &
            "La casella in basso a destra" & r & "salta l'esercizio: -20 punti." & r & r &
            "'Ritorno': esci dalla lezione."

        'operazioni in colonna (attiva.att_operaz, att_operaz_2): cifre da tastiera nel cursore
        spieg_operaz = "Scrivi con la tastiera una cifra" & r & "alla volta: va dove c'è il cursore." & r &
            "Il risultato si scrive da destra a" & r & "sinistra: unità, decine, centinaia." & r &
            "Il riporto si tiene a mente; il" & r & "cambio si scrive in alto, in rosso." & r &
            "Una cifra sbagliata non si scrive" & r & "e toglie punti."

        'abaco (attiva_blocch_abaco_carte.att_abaco_mod_ok e att_abaco_mod_ok2)
        spieg_abaco = "Per mettere una pallina su un'asta" & r & "fai clic con il tasto sinistro sul" & r &
            "suo cartellino bianco (u, da, h...)" & r & "o su una sua pallina." & r &
            "Per toglierla usa il tasto destro." & r &
            "Quando l'abaco è pronto premi 'ok'" & r & "o il tasto Invio."
        ' This text is its own literal, not built from spieg_abaco. It adds two lines about the
        ' empty rod, so the two texts can be edited apart.
        spieg_abaco_mod_ok2 = "Clic sinistro sul cartellino bianco" & r & "di un'asta o su una sua pallina:" & r &
            "metti una pallina." & r & "Clic destro: ne togli una." & r &
            "Se l'asta è vuota l'abaco fa da" & r & "solo il cambio: osserva bene." & r &
            "Alla fine premi 'ok' o Invio."

        'blocchi aritmetici (att_blocc_mod_ok)
        spieg_blocc_mod_ok = "Clic sinistro su un blocco o sul" & r & "suo riquadro: ne metti uno uguale." & r &
            "Clic destro: ne togli uno." & r &
            "Dieci unità diventano una decina," & r & "dieci decine un centinaio." & r &
            "Alla fine premi 'ok' o Invio."

        'tabelline a tempo (attiva.att_calc_vel su prep.p_calc_vel)
        spieg_cal_vel = "Scrivi i risultati nelle caselle" & r & "gialle, dall'alto in basso, con la" & r &
            "tastiera o con i tasti delle cifre." & r &
            "Una cifra sbagliata non si scrive" & r & "e toglie punti." & r &
            "Il cronometro conta i secondi:" & r & "finisci prima che scada il tempo."

        'cartellini da accoppiare (attiva.att_ass_l2 su prep_ass.p_ass_vert_l2_12)
        spieg_ass_vert_l2_12 = "Trascina con il mouse ogni" & r & "cartellino di destra nello spazio" & r &
            "grigio accanto al cartellino giallo" & r & "giusto." & r &
            "Se è sbagliato torna al suo posto" & r & "e perdi punti."
        ' spieg_ass takes the string already built for spieg_ass_vert_l2_12, so both show the same
        ' sentences. To give spieg_ass its own words, assign a literal here instead.
        spieg_ass = spieg_ass_vert_l2_12

        'immagini da mettere in ordine (attiva.att_ass_im su prep_ass.p_ass_vert_im_11)
        spieg_ass_im = "Trascina con il mouse ogni" & r & "immagine nello spazio grigio" & r &
            "accanto al numero giusto." & r &
            "Se è sbagliato torna al suo posto" & r & "e perdi punti."

        'sottoinsieme (attiva.att_spost_im_ins1_ok)
        spieg_spost_im_ins1_ok = "Trascina con il mouse i blocchi" & r & "giusti dentro il sottoinsieme e" & r &
            "lascia fuori gli altri." & r &
            "Quando hai finito premi 'ok'" & r & "o il tasto Invio."

        'caselle da scrivere (attiva_scrivi)
        spieg_scrivi_tab_t_3 = "Scrivi ogni risposta con la" & r & "tastiera nella casella dove" & r &
            "lampeggia il cursore." & r & "Un tasto sbagliato non scrive" & r & "e toglie punti." & r &
            "Finita la risposta premi 'ok' o" & r & "Invio e passa alla seguente."
        ' This is the typing text plus one line on capital letters. spieg_scrivi_tab_t_3 has seven
        ' lines, so this one has eight, and any edit to that text changes both.
        spieg_scrivi = spieg_scrivi_tab_t_3 & r & "Attento alle lettere maiuscole."
        ' It has the same shape as spieg_scrivi_tab_t_3 but speaks of filling in the missing part
        ' of a card. Being a separate literal, it does not follow edits to that text.
        spieg_scrivi_tab_mezzo_t_6 = "Scrivi con la tastiera quello che" & r & "manca nel cartellino dove" & r &
            "lampeggia il cursore." & r & "Un tasto sbagliato non scrive" & r & "e toglie punti." & r &
            "Finito il cartellino premi 'ok' o" & r & "Invio e passa al seguente."
        ' Only four lines here, and none says to move on to the next answer, since this text
        ' speaks of a single result.
        spieg_scrivi_etich_t_3b = "Scrivi il risultato nel cartellino" & r & "con la tastiera." & r &
            "Un tasto sbagliato toglie punti." & r & "Poi premi 'ok' o il tasto Invio."
        ' The first two lines ask for mental arithmetic on the abacus without touching it, which
        ' sets this text apart from the other typing texts.
        spieg_scrivi_tab_t4_3 = "Guarda l'abaco senza toccarlo e" & r & "fai il conto a mente." & r &
            "Scrivi ogni risposta nella casella" & r & "dove lampeggia il cursore." & r &
            "Un tasto sbagliato toglie punti." & r &
            "Poi premi 'ok' o Invio e passa" & r & "alla domanda seguente."
        ' This shares the text of spieg_scrivi_tab_t4_3 built just above. A different text for
        ' this one needs its own literal, because editing the source changes both.
        spieg_scrivi_tab_t5_3 = spieg_scrivi_tab_t4_3

        'schermo degli esiti (int_ri_vis), sopra i 60 voti
        spieg_ri_vis2 = "ESITI DELLE ESERCITAZIONI" & r &
            "Ogni casella è il voto di una lezione: dalla 1 alla 60, dieci per riga." & r &
            "Tieni premuto il tasto sinistro su un voto: vedi l'obiettivo della lezione." & r &
            "Tieni premuto il tasto destro: vedi il numero della lezione." & r &
            "Giallo: più di 95.  Arancione: da 86 a 95.  Verde-giallo: da 66 a 85." & r &
            "Azzurro scuro: da 31 a 65.  Rosso: meno di 31.  Bianco: lezione non svolta." & r &
            "Premi 'Ritorno' per tornare al menu."

        'schede da stampare (int_schede)
        spieg_stampa = "'successiva': pagina dopo." & r & "'precedente': pagina prima." & r &
            "'stampa': stampa la pagina." & r &
            "Clic sulla pagina: la ingrandisci" & r & "o la rimpicciolisci." & r &
            "Verde: la pagina che vedi." & r & "Giallo: quante pagine ci sono." & r &
            "'Ritorno': torna indietro."
    End Sub
End Module
End Namespace
