Namespace mat3_1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f))
        Me.rtb = New System.Windows.Forms.RichTextBox()
        Me.rtbm = New System.Windows.Forms.RichTextBox()
        Me.rtbm2 = New System.Windows.Forms.RichTextBox()
        Me.inizio = New System.Windows.Forms.Button()
        Me.rit = New System.Windows.Forms.Button()
        Me.t = New System.Windows.Forms.TextBox()
        Me.t1 = New System.Windows.Forms.TextBox()
        Me.t2 = New System.Windows.Forms.TextBox()
        Me.t3 = New System.Windows.Forms.TextBox()
        Me.t4 = New System.Windows.Forms.TextBox()
        Me.t5 = New System.Windows.Forms.TextBox()
        Me.porta_cons = New System.Windows.Forms.Label()
        Me.t_spieg = New System.Windows.Forms.Label()
        Me.val = New System.Windows.Forms.Label()
        Me.esercit = New System.Windows.Forms.Label()
        Me.esatto = New System.Windows.Forms.Label()
        Me.conta_es = New System.Windows.Forms.Label()
        Me.punti = New System.Windows.Forms.Label()
        Me.op = New System.Windows.Forms.Label()
        Me.l = New System.Windows.Forms.Label()
        Me.spieg = New System.Windows.Forms.Label()
        Me.p = New System.Windows.Forms.PictureBox()
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.temporizz = New System.Windows.Forms.Timer(Me.components)
        Me.temporizz2 = New System.Windows.Forms.Timer(Me.components)
        Me.sfondo = New System.Windows.Forms.PictureBox()
        Me.c = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.l1 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.lin = New System.Windows.Forms.PictureBox()
        Me.curs = New System.Windows.Forms.PictureBox()
        Me.s1 = New System.Windows.Forms.PictureBox()
        Me.s = New System.Windows.Forms.PictureBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.stampa = New System.Windows.Forms.Button()
        Me.anteprima = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        CType(Me.p, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sfondo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.curs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.s1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.s, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtb
        '
        Me.rtb.Location = New System.Drawing.Point(20, 12)
        Me.rtb.Name = "rtb"
        Me.rtb.Size = New System.Drawing.Size(76, 40)
        Me.rtb.TabIndex = 0
        Me.rtb.Text = "rtb"
        Me.rtb.Visible = False
        '
        'rtbm
        '
        Me.rtbm.Location = New System.Drawing.Point(130, 12)
        Me.rtbm.Name = "rtbm"
        Me.rtbm.Size = New System.Drawing.Size(78, 37)
        Me.rtbm.TabIndex = 1
        Me.rtbm.Text = "rtbm"
        Me.rtbm.Visible = False
        '
        'rtbm2
        '
        Me.rtbm2.Location = New System.Drawing.Point(257, 12)
        Me.rtbm2.Name = "rtbm2"
        Me.rtbm2.Size = New System.Drawing.Size(66, 40)
        Me.rtbm2.TabIndex = 2
        Me.rtbm2.Text = "rtbm2"
        Me.rtbm2.Visible = False
        '
        'inizio
        '
        Me.inizio.Location = New System.Drawing.Point(99, 143)
        Me.inizio.Name = "inizio"
        Me.inizio.Size = New System.Drawing.Size(66, 38)
        Me.inizio.TabIndex = 4
        Me.inizio.Text = "inizio"
        Me.inizio.UseVisualStyleBackColor = True
        Me.inizio.Visible = False
        '
        'rit
        '
        Me.rit.Location = New System.Drawing.Point(171, 143)
        Me.rit.Name = "rit"
        Me.rit.Size = New System.Drawing.Size(66, 38)
        Me.rit.TabIndex = 5
        Me.rit.TabStop = False
        Me.rit.Text = "rit"
        Me.rit.UseVisualStyleBackColor = True
        Me.rit.Visible = False
        '
        't
        '
        Me.t.Location = New System.Drawing.Point(16, 65)
        Me.t.Name = "t"
        Me.t.Size = New System.Drawing.Size(66, 23)
        Me.t.TabIndex = 7
        Me.t.Text = "t"
        Me.t.Visible = False
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(99, 65)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(66, 23)
        Me.t1.TabIndex = 8
        Me.t1.Text = "t1"
        Me.t1.Visible = False
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(190, 65)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(66, 23)
        Me.t2.TabIndex = 9
        Me.t2.Text = "t2"
        Me.t2.Visible = False
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(278, 65)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(66, 23)
        Me.t3.TabIndex = 10
        Me.t3.Text = "t3"
        Me.t3.Visible = False
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(365, 65)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(66, 23)
        Me.t4.TabIndex = 11
        Me.t4.Text = "t4"
        Me.t4.Visible = False
        '
        't5
        '
        Me.t5.Location = New System.Drawing.Point(453, 65)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(66, 23)
        Me.t5.TabIndex = 12
        Me.t5.Text = "t5"
        Me.t5.Visible = False
        '
        'porta_cons
        '
        Me.porta_cons.BackColor = System.Drawing.Color.Transparent
        Me.porta_cons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.porta_cons.Location = New System.Drawing.Point(21, 214)
        Me.porta_cons.Name = "porta_cons"
        Me.porta_cons.Size = New System.Drawing.Size(62, 29)
        Me.porta_cons.TabIndex = 13
        Me.porta_cons.Text = "porta_cons"
        Me.porta_cons.Visible = False
        '
        't_spieg
        '
        Me.t_spieg.BackColor = System.Drawing.Color.Transparent
        Me.t_spieg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t_spieg.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.t_spieg.Location = New System.Drawing.Point(91, 214)
        Me.t_spieg.Name = "t_spieg"
        Me.t_spieg.Size = New System.Drawing.Size(41, 29)
        Me.t_spieg.TabIndex = 14
        Me.t_spieg.Text = "t-spieg"
        Me.t_spieg.Visible = False
        '
        'val
        '
        Me.val.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.val.Location = New System.Drawing.Point(186, 214)
        Me.val.Name = "val"
        Me.val.Size = New System.Drawing.Size(35, 29)
        Me.val.TabIndex = 15
        Me.val.Text = "val"
        Me.val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.val.Visible = False
        '
        'esercit
        '
        Me.esercit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.esercit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.esercit.Location = New System.Drawing.Point(227, 214)
        Me.esercit.Name = "esercit"
        Me.esercit.Size = New System.Drawing.Size(38, 29)
        Me.esercit.TabIndex = 16
        Me.esercit.Text = "esercit"
        Me.esercit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.esercit.Visible = False
        '
        'esatto
        '
        Me.esatto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.esatto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.esatto.Location = New System.Drawing.Point(284, 214)
        Me.esatto.Name = "esatto"
        Me.esatto.Size = New System.Drawing.Size(36, 29)
        Me.esatto.TabIndex = 17
        Me.esatto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.esatto.Visible = False
        '
        'conta_es
        '
        Me.conta_es.BackColor = System.Drawing.Color.Red
        Me.conta_es.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.conta_es.Location = New System.Drawing.Point(338, 214)
        Me.conta_es.Name = "conta_es"
        Me.conta_es.Size = New System.Drawing.Size(50, 29)
        Me.conta_es.TabIndex = 18
        Me.conta_es.Text = "conta_es"
        Me.conta_es.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.conta_es.Visible = False
        '
        'punti
        '
        Me.punti.BackColor = System.Drawing.Color.Fuchsia
        Me.punti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.punti.Location = New System.Drawing.Point(400, 214)
        Me.punti.Name = "punti"
        Me.punti.Size = New System.Drawing.Size(32, 29)
        Me.punti.TabIndex = 19
        Me.punti.Text = "120"
        Me.punti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.punti.Visible = False
        '
        'op
        '
        Me.op.BackColor = System.Drawing.Color.Lime
        Me.op.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.op.Location = New System.Drawing.Point(438, 214)
        Me.op.Name = "op"
        Me.op.Size = New System.Drawing.Size(29, 29)
        Me.op.TabIndex = 20
        Me.op.Text = "op"
        Me.op.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.op.Visible = False
        '
        'l
        '
        Me.l.BackColor = System.Drawing.Color.Yellow
        Me.l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.l.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.l.Location = New System.Drawing.Point(315, 147)
        Me.l.Name = "l"
        Me.l.Size = New System.Drawing.Size(49, 34)
        Me.l.TabIndex = 21
        Me.l.Text = "l"
        Me.l.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.l.Visible = False
        '
        'spieg
        '
        Me.spieg.BackColor = System.Drawing.Color.Transparent
        Me.spieg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spieg.Location = New System.Drawing.Point(141, 214)
        Me.spieg.Name = "spieg"
        Me.spieg.Size = New System.Drawing.Size(32, 29)
        Me.spieg.TabIndex = 24
        Me.spieg.Text = "spieg"
        Me.spieg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.spieg.Visible = False
        '
        'p
        '
        Me.p.Location = New System.Drawing.Point(21, 263)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(43, 33)
        Me.p.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.p.TabIndex = 25
        Me.p.TabStop = False
        Me.p.Visible = False
        '
        'timer
        '
        Me.timer.Interval = 500
        '
        'temporizz
        '
        '
        'temporizz2
        '
        Me.temporizz2.Interval = 2000
        '
        'sfondo
        '
        Me.sfondo.Location = New System.Drawing.Point(164, 263)
        Me.sfondo.Name = "sfondo"
        Me.sfondo.Size = New System.Drawing.Size(44, 33)
        Me.sfondo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.sfondo.TabIndex = 26
        Me.sfondo.TabStop = False
        Me.sfondo.Visible = False
        '
        'c
        '
        Me.c.Location = New System.Drawing.Point(243, 147)
        Me.c.Name = "c"
        Me.c.Size = New System.Drawing.Size(66, 38)
        Me.c.TabIndex = 27
        Me.c.Text = "c"
        Me.c.UseVisualStyleBackColor = True
        Me.c.Visible = False
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(29, 140)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(67, 43)
        Me.ok.TabIndex = 28
        Me.ok.Text = "ok"
        Me.ok.UseVisualStyleBackColor = True
        Me.ok.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel1.Location = New System.Drawing.Point(296, 263)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(82, 36)
        Me.Panel1.TabIndex = 29
        Me.Panel1.Visible = False
        '
        'Timer1
        '
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(61, 94)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 46)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'l1
        '
        Me.l1.AutoSize = True
        Me.l1.Location = New System.Drawing.Point(395, 147)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(16, 15)
        Me.l1.TabIndex = 31
        Me.l1.Text = "l1"
        Me.l1.Visible = False
        '
        'l2
        '
        Me.l2.AutoSize = True
        Me.l2.Location = New System.Drawing.Point(427, 149)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(16, 15)
        Me.l2.TabIndex = 32
        Me.l2.Text = "l2"
        Me.l2.Visible = False
        '
        'lin
        '
        Me.lin.Location = New System.Drawing.Point(85, 302)
        Me.lin.Name = "lin"
        Me.lin.Size = New System.Drawing.Size(47, 33)
        Me.lin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.lin.TabIndex = 33
        Me.lin.TabStop = False
        Me.lin.Visible = False
        '
        'curs
        '
        Me.curs.Location = New System.Drawing.Point(265, 302)
        Me.curs.Name = "curs"
        Me.curs.Size = New System.Drawing.Size(44, 33)
        Me.curs.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.curs.TabIndex = 34
        Me.curs.TabStop = False
        Me.curs.Visible = False
        '
        's1
        '
        Me.s1.Location = New System.Drawing.Point(209, 302)
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(47, 33)
        Me.s1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.s1.TabIndex = 35
        Me.s1.TabStop = False
        Me.s1.Visible = False
        '
        's
        '
        Me.s.Location = New System.Drawing.Point(141, 302)
        Me.s.Name = "s"
        Me.s.Size = New System.Drawing.Size(47, 33)
        Me.s.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.s.TabIndex = 36
        Me.s.TabStop = False
        Me.s.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'stampa
        '
        Me.stampa.Location = New System.Drawing.Point(130, 102)
        Me.stampa.Name = "stampa"
        Me.stampa.Size = New System.Drawing.Size(66, 38)
        Me.stampa.TabIndex = 37
        Me.stampa.Text = "stampa"
        Me.stampa.UseVisualStyleBackColor = True
        Me.stampa.Visible = False
        '
        'anteprima
        '
        Me.anteprima.Location = New System.Drawing.Point(209, 99)
        Me.anteprima.Name = "anteprima"
        Me.anteprima.Size = New System.Drawing.Size(83, 38)
        Me.anteprima.TabIndex = 38
        Me.anteprima.Text = "anteprima"
        Me.anteprima.UseVisualStyleBackColor = True
        Me.anteprima.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'f
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(552, 357)
        Me.Controls.Add(Me.anteprima)
        Me.Controls.Add(Me.stampa)
        Me.Controls.Add(Me.s)
        Me.Controls.Add(Me.s1)
        Me.Controls.Add(Me.curs)
        Me.Controls.Add(Me.lin)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.c)
        Me.Controls.Add(Me.sfondo)
        Me.Controls.Add(Me.p)
        Me.Controls.Add(Me.spieg)
        Me.Controls.Add(Me.l)
        Me.Controls.Add(Me.op)
        Me.Controls.Add(Me.punti)
        Me.Controls.Add(Me.conta_es)
        Me.Controls.Add(Me.esatto)
        Me.Controls.Add(Me.esercit)
        Me.Controls.Add(Me.val)
        Me.Controls.Add(Me.t_spieg)
        Me.Controls.Add(Me.porta_cons)
        Me.Controls.Add(Me.t5)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me.t3)
        Me.Controls.Add(Me.t2)
        Me.Controls.Add(Me.t1)
        Me.Controls.Add(Me.t)
        Me.Controls.Add(Me.rit)
        Me.Controls.Add(Me.inizio)
        Me.Controls.Add(Me.rtbm2)
        Me.Controls.Add(Me.rtbm)
        Me.Controls.Add(Me.rtb)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "f"
        Me.Text = "rtb"
        CType(Me.p, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sfondo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.curs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.s1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.s, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rtb As RichTextBox
    Friend WithEvents rtbm As RichTextBox
    Friend WithEvents rtbm2 As RichTextBox
    Friend WithEvents inizio As Button
    Friend WithEvents rit As Button
    Friend WithEvents t As TextBox
    Friend WithEvents t1 As TextBox
    Friend WithEvents t2 As TextBox
    Friend WithEvents t3 As TextBox
    Friend WithEvents t4 As TextBox
    Friend WithEvents t5 As TextBox
    Friend WithEvents porta_cons As Label
    Friend WithEvents t_spieg As Label
    Friend WithEvents val As Label
    Friend WithEvents esercit As Label
    Friend WithEvents esatto As Label
    Friend WithEvents conta_es As Label
    Friend WithEvents punti As Label
    Friend WithEvents op As Label
    Friend WithEvents l As Label
    Friend WithEvents spieg As Label
    Friend WithEvents p As PictureBox
    Friend WithEvents timer As System.Windows.Forms.Timer
    Friend WithEvents temporizz As System.Windows.Forms.Timer
    Friend WithEvents temporizz2 As System.Windows.Forms.Timer
    Friend WithEvents sfondo As PictureBox
    Friend WithEvents c As Button
    Friend WithEvents ok As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents l1 As Label
    Friend WithEvents l2 As Label
    Friend WithEvents lin As PictureBox
    Friend WithEvents curs As PictureBox
    Friend WithEvents s1 As PictureBox
    Friend WithEvents s As PictureBox
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents stampa As Button
    Friend WithEvents anteprima As Button
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
End Class
End Namespace
