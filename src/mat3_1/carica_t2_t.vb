' Creates twenty TextBox controls at run time, adds each to the Controls collection of f, and
' keeps a reference in t2_t so other code can reach the boxes by position. Slots are filled in
' creation order: T2_0 goes to slot 1 and T2_19 to slot 20, and slot 0 is never written here. All
' twenty boxes end up hidden, so a caller must set Visible before any of them shows.
Option Strict Off
Option Explicit On
Namespace mat3_1
Module carica_t2_t
	Public Sub carica_textbox2()
		' Each box joins f before it is stored, so t2_t(n) always holds the control named
		' T2_(n-1), already placed on f.
		Dim T2_0 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_0)
		t2_t(1) = T2_0
		Dim T2_1 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_1)
		t2_t(2) = T2_1
		Dim T2_2 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_2)
		t2_t(3) = T2_2
		Dim T2_3 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_3)
		t2_t(4) = T2_3
		Dim T2_4 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_4)
		t2_t(5) = T2_4
		Dim T2_5 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_5)
		t2_t(6) = T2_5
		Dim T2_6 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_6)
		t2_t(7) = T2_6
		Dim T2_7 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_7)
		t2_t(8) = T2_7
		Dim T2_8 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_8)
		t2_t(9) = T2_8
		Dim T2_9 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_9)
		t2_t(10) = T2_9
		Dim T2_10 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_10)
		t2_t(11) = T2_10
		Dim T2_11 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_11)
		t2_t(12) = T2_11
		Dim T2_12 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_12)
		t2_t(13) = T2_12
		Dim T2_13 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_13)
		t2_t(14) = T2_13
		Dim T2_14 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_14)
		t2_t(15) = T2_14
		Dim T2_15 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_15)
		t2_t(16) = T2_15
		Dim T2_16 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_16)
		t2_t(17) = T2_16
		Dim T2_17 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_17)
		t2_t(18) = T2_17
		Dim T2_18 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_18)
		t2_t(19) = T2_18
		Dim T2_19 As New System.Windows.Forms.TextBox
		f.Controls.Add(T2_19)
		t2_t(20) = T2_19

		' The bound of 20 must match the boxes made above, and t2_t needs an upper index of at
		' least 20, or the stores into it fail.
		For a = 1 To 20
			t2_t(a).visible = False
		Next a
	End Sub
End Module
End Namespace
