' Does the same job as carica_textbox2 for a second set: twenty new TextBox controls are added to
' f and kept in t3_t at slots 1 to 20. T3_0 lands in slot 1 and T3_19 in slot 20, while slot 0
' stays as it was. The boxes are hidden before the routine returns. Running it twice adds a second
' set of twenty to f, and the new boxes replace the old ones in t3_t.
Option Strict Off
Option Explicit On
Namespace mat3_1
Module carica_t3_t
	Public Sub carica_textbox3()
		' Adding each box to f before storing it keeps the pairing simple: t3_t(n) refers to
		' T3_(n-1), a control already on f.
		Dim T3_0 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_0)
		t3_t(1) = T3_0
		Dim T3_1 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_1)
		t3_t(2) = T3_1
		Dim T3_2 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_2)
		t3_t(3) = T3_2
		Dim T3_3 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_3)
		t3_t(4) = T3_3
		Dim T3_4 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_4)
		t3_t(5) = T3_4
		Dim T3_5 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_5)
		t3_t(6) = T3_5
		Dim T3_6 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_6)
		t3_t(7) = T3_6
		Dim T3_7 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_7)
		t3_t(8) = T3_7
		Dim T3_8 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_8)
		t3_t(9) = T3_8
		Dim T3_9 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_9)
		t3_t(10) = T3_9
		Dim T3_10 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_10)
		t3_t(11) = T3_10
		Dim T3_11 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_11)
		t3_t(12) = T3_11
		Dim T3_12 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_12)
		t3_t(13) = T3_12
		Dim T3_13 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_13)
		t3_t(14) = T3_13
		Dim T3_14 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_14)
		t3_t(15) = T3_14
		Dim T3_15 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_15)
		t3_t(16) = T3_15
		Dim T3_16 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_16)
		t3_t(17) = T3_16
		Dim T3_17 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_17)
		t3_t(18) = T3_17
		Dim T3_18 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_18)
		t3_t(19) = T3_18
		Dim T3_19 As New System.Windows.Forms.TextBox
		f.Controls.Add(T3_19)
		t3_t(20) = T3_19

		' Hiding runs only after every box exists, and t3_t must accept index 20 for the last
		' store to succeed.
		For a = 1 To 20
			t3_t(a).visible = False
		Next a
	End Sub
End Module
End Namespace
