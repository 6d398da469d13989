' Holds module-level state shared across mat3_1, such as the ct array whose entries v.vb colours
' and enables by index, sotto_es, and native Windows declarations.
Namespace mat3_1
Module variabili_public
    Public a As Integer
    Public b As Integer
    Public c As Integer
    Public d As Integer
    Public rs, rsh, rst, pigreco As Object
    ''' <summary>
    ''' FloodFill from gdi32 and GetSystemDirectoryA from kernel32 are bound through Declare, so
    ''' these calls need the Windows system libraries at run time.
    ''' </summary>
    Public Declare Function FloodFill Lib "gdi32" (ByVal hdc As Long, ByVal x As Long, ByVal y As Long, ByVal crColor As Long) As Long
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Public n_intervento As Integer
    Public salva_int, blocca1, blocca2, ne, sotto_es, esercx, ult_eserc, modo_reg As Object
    Public salva_voto As Integer
    Public salva_n_int, lg, lgv As Object
    ''' <summary>
    ''' Each bound is an upper index, so ct(80) gives 81 slots numbered 0 to 80; the same holds for
    ''' every array here.
    ''' </summary>
    Public ct(80), lt(70), l1_t(10), l2_t(30), op_t(40), l3_t(20) As Object
    Public codice_si, identificativo_si As Object
    Public n_identificativo As Integer
    Public n_identificativo_vero, Cont1, cont2, cont3 As Object
    Public num, numi As Integer
    Public sotto_sotto_es, fin_sotto_es, conteggio, graf As Object
    Public pt(50), p1_t(10), p2_t(10) As Object
    Public tt(30), t1_t(10), t2_t(20), t3_t(20), t4_t(40), t5_t(10) As Object
    Public pat(10), lin_t(10), elliss_t(10) As Object
    Public s1_t(20), st(20) As Object
    Public mag_imm_picturebox(200), sch_ar_picturebox(200) As Object
    Public iniz(12), fin(12), eserc(15) As Integer
    Public contenuto(100) As Object
    Public N_PUNTI As Object
    Public nomial(9) As String
    ''' <summary>
    ''' pagella is a 10 by 100 grid of integers, with indices 0 to 9 and 0 to 99.
    ''' </summary>
    Public pagella(9, 99) As Integer
    Public pagella2(59) As String

    Public CLICCX(99) As Object
    Public CLICCY(99) As Object
End Module
End Namespace
