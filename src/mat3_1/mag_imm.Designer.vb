Namespace mat3_1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mag_imm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mag_imm))
        picturebox1 = New PictureBox()
        PictureBox2 = New PictureBox()
        PictureBox3 = New PictureBox()
        PictureBox4 = New PictureBox()
        PictureBox5 = New PictureBox()
        PictureBox6 = New PictureBox()
        PictureBox7 = New PictureBox()
        PictureBox8 = New PictureBox()
        PictureBox9 = New PictureBox()
        PictureBox10 = New PictureBox()
        PictureBox11 = New PictureBox()
        PictureBox12 = New PictureBox()
        PictureBox13 = New PictureBox()
        PictureBox14 = New PictureBox()
        PictureBox15 = New PictureBox()
        PictureBox16 = New PictureBox()
        PictureBox17 = New PictureBox()
        PictureBox18 = New PictureBox()
        PictureBox19 = New PictureBox()
        PictureBox20 = New PictureBox()
        PictureBox21 = New PictureBox()
        PictureBox22 = New PictureBox()
        PictureBox23 = New PictureBox()
        PictureBox24 = New PictureBox()
        PictureBox25 = New PictureBox()
        PictureBox26 = New PictureBox()
        PictureBox27 = New PictureBox()
        PictureBox28 = New PictureBox()
        PictureBox29 = New PictureBox()
        PictureBox30 = New PictureBox()
        PictureBox31 = New PictureBox()
        PictureBox32 = New PictureBox()
        PictureBox33 = New PictureBox()
        PictureBox34 = New PictureBox()
        PictureBox35 = New PictureBox()
        PictureBox36 = New PictureBox()
        PictureBox37 = New PictureBox()
        PictureBox38 = New PictureBox()
        PictureBox39 = New PictureBox()
        PictureBox40 = New PictureBox()
        PictureBox41 = New PictureBox()
        PictureBox42 = New PictureBox()
        PictureBox43 = New PictureBox()
        PictureBox44 = New PictureBox()
        PictureBox45 = New PictureBox()
        PictureBox46 = New PictureBox()
        PictureBox47 = New PictureBox()
        PictureBox48 = New PictureBox()
        PictureBox49 = New PictureBox()
        PictureBox50 = New PictureBox()
        PictureBox51 = New PictureBox()
        PictureBox52 = New PictureBox()
        PictureBox53 = New PictureBox()
        PictureBox54 = New PictureBox()
        PictureBox55 = New PictureBox()
        PictureBox56 = New PictureBox()
        PictureBox57 = New PictureBox()
        PictureBox58 = New PictureBox()
        PictureBox59 = New PictureBox()
        PictureBox60 = New PictureBox()
        PictureBox61 = New PictureBox()
        PictureBox62 = New PictureBox()
        PictureBox63 = New PictureBox()
        PictureBox64 = New PictureBox()
        PictureBox65 = New PictureBox()
        PictureBox66 = New PictureBox()
        PictureBox67 = New PictureBox()
        PictureBox68 = New PictureBox()
        PictureBox69 = New PictureBox()
        PictureBox70 = New PictureBox()
        PictureBox71 = New PictureBox()
        PictureBox72 = New PictureBox()
        PictureBox73 = New PictureBox()
        PictureBox74 = New PictureBox()
        PictureBox75 = New PictureBox()
        PictureBox76 = New PictureBox()
        PictureBox77 = New PictureBox()
        PictureBox78 = New PictureBox()
        PictureBox79 = New PictureBox()
        PictureBox80 = New PictureBox()
        PictureBox81 = New PictureBox()
        PictureBox82 = New PictureBox()
        PictureBox83 = New PictureBox()
        PictureBox84 = New PictureBox()
        PictureBox85 = New PictureBox()
        PictureBox86 = New PictureBox()
        PictureBox87 = New PictureBox()
        PictureBox88 = New PictureBox()
        PictureBox89 = New PictureBox()
        PictureBox90 = New PictureBox()
        PictureBox91 = New PictureBox()
        PictureBox92 = New PictureBox()
        PictureBox93 = New PictureBox()
        PictureBox94 = New PictureBox()
        PictureBox95 = New PictureBox()
        PictureBox96 = New PictureBox()
        PictureBox97 = New PictureBox()
        PictureBox98 = New PictureBox()
        PictureBox99 = New PictureBox()
        PictureBox100 = New PictureBox()
        CType(picturebox1, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox3, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox4, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox5, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox6, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox7, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox8, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox9, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox10, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox11, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox12, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox13, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox14, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox15, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox16, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox17, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox18, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox19, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox20, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox21, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox22, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox23, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox24, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox25, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox26, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox27, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox28, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox29, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox30, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox31, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox32, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox33, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox34, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox35, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox36, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox37, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox38, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox39, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox40, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox41, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox42, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox43, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox44, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox45, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox46, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox47, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox48, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox49, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox50, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox51, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox52, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox53, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox54, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox55, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox56, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox57, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox58, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox59, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox60, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox61, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox62, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox63, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox64, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox65, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox66, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox67, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox68, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox69, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox70, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox71, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox72, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox73, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox74, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox75, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox76, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox77, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox78, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox79, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox80, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox81, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox82, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox83, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox84, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox85, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox86, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox87, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox88, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox89, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox90, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox91, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox92, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox93, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox94, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox95, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox96, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox97, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox98, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox99, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox100, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' picturebox1
        ' 
        picturebox1.BackColor = Color.Transparent
        picturebox1.Image = CType(resources.GetObject("picturebox1.Image"), Image)
        picturebox1.Location = New Point(36, 31)
        picturebox1.Name = "picturebox1"
        picturebox1.Size = New Size(67, 49)
        picturebox1.SizeMode = PictureBoxSizeMode.StretchImage
        picturebox1.TabIndex = 0
        picturebox1.TabStop = False
        ' 
        ' PictureBox2
        ' 
        PictureBox2.BackColor = Color.Transparent
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), Image)
        PictureBox2.Location = New Point(109, 31)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(67, 49)
        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox2.TabIndex = 1
        PictureBox2.TabStop = False
        ' 
        ' PictureBox3
        ' 
        PictureBox3.BackColor = Color.Transparent
        PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), Image)
        PictureBox3.Location = New Point(182, 31)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New Size(67, 49)
        PictureBox3.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox3.TabIndex = 2
        PictureBox3.TabStop = False
        ' 
        ' PictureBox4
        ' 
        PictureBox4.BackColor = Color.Transparent
        PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), Image)
        PictureBox4.Location = New Point(255, 31)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New Size(67, 49)
        PictureBox4.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox4.TabIndex = 3
        PictureBox4.TabStop = False
        ' 
        ' PictureBox5
        ' 
        PictureBox5.BackColor = Color.Transparent
        PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), Image)
        PictureBox5.Location = New Point(328, 31)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New Size(67, 49)
        PictureBox5.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox5.TabIndex = 4
        PictureBox5.TabStop = False
        ' 
        ' PictureBox6
        ' 
        PictureBox6.BackColor = Color.Transparent
        PictureBox6.Location = New Point(401, 31)
        PictureBox6.Name = "PictureBox6"
        PictureBox6.Size = New Size(67, 49)
        PictureBox6.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox6.TabIndex = 5
        PictureBox6.TabStop = False
        ' 
        ' PictureBox7
        ' 
        PictureBox7.BackColor = Color.Transparent
        PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), Image)
        PictureBox7.Location = New Point(474, 31)
        PictureBox7.Name = "PictureBox7"
        PictureBox7.Size = New Size(67, 49)
        PictureBox7.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox7.TabIndex = 6
        PictureBox7.TabStop = False
        ' 
        ' PictureBox8
        ' 
        PictureBox8.BackColor = Color.Transparent
        PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), Image)
        PictureBox8.Location = New Point(547, 31)
        PictureBox8.Name = "PictureBox8"
        PictureBox8.Size = New Size(67, 49)
        PictureBox8.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox8.TabIndex = 7
        PictureBox8.TabStop = False
        ' 
        ' PictureBox9
        ' 
        PictureBox9.BackColor = Color.Transparent
        PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), Image)
        PictureBox9.Location = New Point(620, 31)
        PictureBox9.Name = "PictureBox9"
        PictureBox9.Size = New Size(67, 49)
        PictureBox9.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox9.TabIndex = 8
        PictureBox9.TabStop = False
        ' 
        ' PictureBox10
        ' 
        PictureBox10.BackColor = Color.Transparent
        PictureBox10.Location = New Point(693, 31)
        PictureBox10.Name = "PictureBox10"
        PictureBox10.Size = New Size(67, 49)
        PictureBox10.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox10.TabIndex = 9
        PictureBox10.TabStop = False
        ' 
        ' PictureBox11
        ' 
        PictureBox11.BackColor = Color.Transparent
        PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), Image)
        PictureBox11.Location = New Point(36, 95)
        PictureBox11.Name = "PictureBox11"
        PictureBox11.Size = New Size(67, 49)
        PictureBox11.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox11.TabIndex = 10
        PictureBox11.TabStop = False
        ' 
        ' PictureBox12
        ' 
        PictureBox12.BackColor = Color.Transparent
        PictureBox12.Location = New Point(109, 95)
        PictureBox12.Name = "PictureBox12"
        PictureBox12.Size = New Size(67, 49)
        PictureBox12.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox12.TabIndex = 11
        PictureBox12.TabStop = False
        ' 
        ' PictureBox13
        ' 
        PictureBox13.BackColor = Color.Transparent
        PictureBox13.Location = New Point(182, 95)
        PictureBox13.Name = "PictureBox13"
        PictureBox13.Size = New Size(67, 49)
        PictureBox13.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox13.TabIndex = 12
        PictureBox13.TabStop = False
        ' 
        ' PictureBox14
        ' 
        PictureBox14.BackColor = Color.Transparent
        PictureBox14.Location = New Point(255, 95)
        PictureBox14.Name = "PictureBox14"
        PictureBox14.Size = New Size(67, 49)
        PictureBox14.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox14.TabIndex = 13
        PictureBox14.TabStop = False
        ' 
        ' PictureBox15
        ' 
        PictureBox15.BackColor = Color.Transparent
        PictureBox15.Location = New Point(328, 95)
        PictureBox15.Name = "PictureBox15"
        PictureBox15.Size = New Size(67, 49)
        PictureBox15.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox15.TabIndex = 14
        PictureBox15.TabStop = False
        ' 
        ' PictureBox16
        ' 
        PictureBox16.BackColor = Color.Transparent
        PictureBox16.Location = New Point(401, 95)
        PictureBox16.Name = "PictureBox16"
        PictureBox16.Size = New Size(67, 49)
        PictureBox16.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox16.TabIndex = 15
        PictureBox16.TabStop = False
        ' 
        ' PictureBox17
        ' 
        PictureBox17.BackColor = Color.Transparent
        PictureBox17.Location = New Point(474, 95)
        PictureBox17.Name = "PictureBox17"
        PictureBox17.Size = New Size(67, 49)
        PictureBox17.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox17.TabIndex = 16
        PictureBox17.TabStop = False
        ' 
        ' PictureBox18
        ' 
        PictureBox18.BackColor = Color.Transparent
        PictureBox18.Location = New Point(547, 95)
        PictureBox18.Name = "PictureBox18"
        PictureBox18.Size = New Size(67, 49)
        PictureBox18.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox18.TabIndex = 17
        PictureBox18.TabStop = False
        ' 
        ' PictureBox19
        ' 
        PictureBox19.BackColor = Color.Transparent
        PictureBox19.Location = New Point(620, 95)
        PictureBox19.Name = "PictureBox19"
        PictureBox19.Size = New Size(67, 49)
        PictureBox19.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox19.TabIndex = 18
        PictureBox19.TabStop = False
        ' 
        ' PictureBox20
        ' 
        PictureBox20.BackColor = Color.Transparent
        PictureBox20.Location = New Point(693, 95)
        PictureBox20.Name = "PictureBox20"
        PictureBox20.Size = New Size(67, 49)
        PictureBox20.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox20.TabIndex = 19
        PictureBox20.TabStop = False
        ' 
        ' PictureBox21
        ' 
        PictureBox21.BackColor = Color.Transparent
        PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), Image)
        PictureBox21.Location = New Point(36, 160)
        PictureBox21.Name = "PictureBox21"
        PictureBox21.Size = New Size(67, 49)
        PictureBox21.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox21.TabIndex = 20
        PictureBox21.TabStop = False
        ' 
        ' PictureBox22
        ' 
        PictureBox22.BackColor = Color.Transparent
        PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), Image)
        PictureBox22.Location = New Point(109, 157)
        PictureBox22.Name = "PictureBox22"
        PictureBox22.Size = New Size(67, 49)
        PictureBox22.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox22.TabIndex = 21
        PictureBox22.TabStop = False
        ' 
        ' PictureBox23
        ' 
        PictureBox23.BackColor = Color.Transparent
        PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), Image)
        PictureBox23.Location = New Point(182, 160)
        PictureBox23.Name = "PictureBox23"
        PictureBox23.Size = New Size(67, 49)
        PictureBox23.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox23.TabIndex = 22
        PictureBox23.TabStop = False
        ' 
        ' PictureBox24
        ' 
        PictureBox24.BackColor = Color.Transparent
        PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), Image)
        PictureBox24.Location = New Point(255, 160)
        PictureBox24.Name = "PictureBox24"
        PictureBox24.Size = New Size(67, 49)
        PictureBox24.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox24.TabIndex = 23
        PictureBox24.TabStop = False
        ' 
        ' PictureBox25
        ' 
        PictureBox25.BackColor = Color.Transparent
        PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), Image)
        PictureBox25.Location = New Point(335, 160)
        PictureBox25.Name = "PictureBox25"
        PictureBox25.Size = New Size(60, 46)
        PictureBox25.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox25.TabIndex = 24
        PictureBox25.TabStop = False
        ' 
        ' PictureBox26
        ' 
        PictureBox26.BackColor = Color.Transparent
        PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), Image)
        PictureBox26.Location = New Point(408, 160)
        PictureBox26.Name = "PictureBox26"
        PictureBox26.Size = New Size(60, 46)
        PictureBox26.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox26.TabIndex = 25
        PictureBox26.TabStop = False
        ' 
        ' PictureBox27
        ' 
        PictureBox27.BackColor = Color.Transparent
        PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), Image)
        PictureBox27.Location = New Point(481, 160)
        PictureBox27.Name = "PictureBox27"
        PictureBox27.Size = New Size(60, 46)
        PictureBox27.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox27.TabIndex = 26
        PictureBox27.TabStop = False
        ' 
        ' PictureBox28
        ' 
        PictureBox28.BackColor = Color.Transparent
        PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), Image)
        PictureBox28.Location = New Point(547, 160)
        PictureBox28.Name = "PictureBox28"
        PictureBox28.Size = New Size(60, 46)
        PictureBox28.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox28.TabIndex = 27
        PictureBox28.TabStop = False
        ' 
        ' PictureBox29
        ' 
        PictureBox29.BackColor = Color.Transparent
        PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), Image)
        PictureBox29.Location = New Point(620, 160)
        PictureBox29.Name = "PictureBox29"
        PictureBox29.Size = New Size(60, 46)
        PictureBox29.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox29.TabIndex = 28
        PictureBox29.TabStop = False
        ' 
        ' PictureBox30
        ' 
        PictureBox30.BackColor = Color.Transparent
        PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), Image)
        PictureBox30.Location = New Point(693, 160)
        PictureBox30.Name = "PictureBox30"
        PictureBox30.Size = New Size(60, 46)
        PictureBox30.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox30.TabIndex = 29
        PictureBox30.TabStop = False
        ' 
        ' PictureBox31
        ' 
        PictureBox31.BackColor = Color.Transparent
        PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), Image)
        PictureBox31.Location = New Point(36, 215)
        PictureBox31.Name = "PictureBox31"
        PictureBox31.Size = New Size(60, 46)
        PictureBox31.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox31.TabIndex = 30
        PictureBox31.TabStop = False
        ' 
        ' PictureBox32
        ' 
        PictureBox32.BackColor = Color.Transparent
        PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), Image)
        PictureBox32.Location = New Point(116, 215)
        PictureBox32.Name = "PictureBox32"
        PictureBox32.Size = New Size(60, 46)
        PictureBox32.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox32.TabIndex = 31
        PictureBox32.TabStop = False
        ' 
        ' PictureBox33
        ' 
        PictureBox33.BackColor = Color.Transparent
        PictureBox33.Image = CType(resources.GetObject("PictureBox33.Image"), Image)
        PictureBox33.Location = New Point(182, 215)
        PictureBox33.Name = "PictureBox33"
        PictureBox33.Size = New Size(60, 46)
        PictureBox33.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox33.TabIndex = 32
        PictureBox33.TabStop = False
        ' 
        ' PictureBox34
        ' 
        PictureBox34.BackColor = Color.Transparent
        PictureBox34.Image = CType(resources.GetObject("PictureBox34.Image"), Image)
        PictureBox34.Location = New Point(255, 215)
        PictureBox34.Name = "PictureBox34"
        PictureBox34.Size = New Size(60, 46)
        PictureBox34.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox34.TabIndex = 33
        PictureBox34.TabStop = False
        ' 
        ' PictureBox35
        ' 
        PictureBox35.BackColor = Color.Transparent
        PictureBox35.Image = CType(resources.GetObject("PictureBox35.Image"), Image)
        PictureBox35.Location = New Point(335, 215)
        PictureBox35.Name = "PictureBox35"
        PictureBox35.Size = New Size(60, 46)
        PictureBox35.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox35.TabIndex = 34
        PictureBox35.TabStop = False
        ' 
        ' PictureBox36
        ' 
        PictureBox36.BackColor = Color.Transparent
        PictureBox36.Image = CType(resources.GetObject("PictureBox36.Image"), Image)
        PictureBox36.Location = New Point(408, 215)
        PictureBox36.Name = "PictureBox36"
        PictureBox36.Size = New Size(60, 46)
        PictureBox36.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox36.TabIndex = 35
        PictureBox36.TabStop = False
        ' 
        ' PictureBox37
        ' 
        PictureBox37.BackColor = Color.Transparent
        PictureBox37.Image = CType(resources.GetObject("PictureBox37.Image"), Image)
        PictureBox37.Location = New Point(481, 215)
        PictureBox37.Name = "PictureBox37"
        PictureBox37.Size = New Size(60, 46)
        PictureBox37.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox37.TabIndex = 36
        PictureBox37.TabStop = False
        ' 
        ' PictureBox38
        ' 
        PictureBox38.BackColor = Color.Transparent
        PictureBox38.Image = CType(resources.GetObject("PictureBox38.Image"), Image)
        PictureBox38.Location = New Point(547, 215)
        PictureBox38.Name = "PictureBox38"
        PictureBox38.Size = New Size(60, 46)
        PictureBox38.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox38.TabIndex = 37
        PictureBox38.TabStop = False
        ' 
        ' PictureBox39
        ' 
        PictureBox39.BackColor = Color.Transparent
        PictureBox39.Image = CType(resources.GetObject("PictureBox39.Image"), Image)
        PictureBox39.Location = New Point(627, 212)
        PictureBox39.Name = "PictureBox39"
        PictureBox39.Size = New Size(60, 46)
        PictureBox39.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox39.TabIndex = 38
        PictureBox39.TabStop = False
        ' 
        ' PictureBox40
        ' 
        PictureBox40.BackColor = Color.Transparent
        PictureBox40.Image = CType(resources.GetObject("PictureBox40.Image"), Image)
        PictureBox40.Location = New Point(693, 212)
        PictureBox40.Name = "PictureBox40"
        PictureBox40.Size = New Size(60, 46)
        PictureBox40.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox40.TabIndex = 39
        PictureBox40.TabStop = False
        ' 
        ' PictureBox41
        ' 
        PictureBox41.BackColor = Color.Transparent
        PictureBox41.Image = CType(resources.GetObject("PictureBox41.Image"), Image)
        PictureBox41.Location = New Point(36, 267)
        PictureBox41.Name = "PictureBox41"
        PictureBox41.Size = New Size(60, 46)
        PictureBox41.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox41.TabIndex = 40
        PictureBox41.TabStop = False
        ' 
        ' PictureBox42
        ' 
        PictureBox42.BackColor = Color.Transparent
        PictureBox42.Image = CType(resources.GetObject("PictureBox42.Image"), Image)
        PictureBox42.Location = New Point(116, 267)
        PictureBox42.Name = "PictureBox42"
        PictureBox42.Size = New Size(60, 46)
        PictureBox42.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox42.TabIndex = 41
        PictureBox42.TabStop = False
        ' 
        ' PictureBox43
        ' 
        PictureBox43.BackColor = Color.Transparent
        PictureBox43.Image = CType(resources.GetObject("PictureBox43.Image"), Image)
        PictureBox43.Location = New Point(182, 267)
        PictureBox43.Name = "PictureBox43"
        PictureBox43.Size = New Size(60, 46)
        PictureBox43.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox43.TabIndex = 42
        PictureBox43.TabStop = False
        ' 
        ' PictureBox44
        ' 
        PictureBox44.BackColor = Color.Transparent
        PictureBox44.Image = CType(resources.GetObject("PictureBox44.Image"), Image)
        PictureBox44.Location = New Point(255, 267)
        PictureBox44.Name = "PictureBox44"
        PictureBox44.Size = New Size(60, 46)
        PictureBox44.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox44.TabIndex = 43
        PictureBox44.TabStop = False
        ' 
        ' PictureBox45
        ' 
        PictureBox45.BackColor = Color.Transparent
        PictureBox45.Image = CType(resources.GetObject("PictureBox45.Image"), Image)
        PictureBox45.Location = New Point(335, 267)
        PictureBox45.Name = "PictureBox45"
        PictureBox45.Size = New Size(60, 46)
        PictureBox45.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox45.TabIndex = 44
        PictureBox45.TabStop = False
        ' 
        ' PictureBox46
        ' 
        PictureBox46.BackColor = Color.Transparent
        PictureBox46.Image = CType(resources.GetObject("PictureBox46.Image"), Image)
        PictureBox46.Location = New Point(408, 267)
        PictureBox46.Name = "PictureBox46"
        PictureBox46.Size = New Size(60, 46)
        PictureBox46.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox46.TabIndex = 45
        PictureBox46.TabStop = False
        ' 
        ' PictureBox47
        ' 
        PictureBox47.BackColor = Color.Transparent
        PictureBox47.Image = CType(resources.GetObject("PictureBox47.Image"), Image)
        PictureBox47.Location = New Point(481, 267)
        PictureBox47.Name = "PictureBox47"
        PictureBox47.Size = New Size(60, 46)
        PictureBox47.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox47.TabIndex = 46
        PictureBox47.TabStop = False
        ' 
        ' PictureBox48
        ' 
        PictureBox48.BackColor = Color.Transparent
        PictureBox48.Image = CType(resources.GetObject("PictureBox48.Image"), Image)
        PictureBox48.Location = New Point(547, 267)
        PictureBox48.Name = "PictureBox48"
        PictureBox48.Size = New Size(60, 46)
        PictureBox48.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox48.TabIndex = 47
        PictureBox48.TabStop = False
        ' 
        ' PictureBox49
        ' 
        PictureBox49.BackColor = Color.Transparent
        PictureBox49.Image = CType(resources.GetObject("PictureBox49.Image"), Image)
        PictureBox49.Location = New Point(627, 267)
        PictureBox49.Name = "PictureBox49"
        PictureBox49.Size = New Size(60, 46)
        PictureBox49.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox49.TabIndex = 48
        PictureBox49.TabStop = False
        ' 
        ' PictureBox50
        ' 
        PictureBox50.BackColor = Color.Transparent
        PictureBox50.Image = CType(resources.GetObject("PictureBox50.Image"), Image)
        PictureBox50.Location = New Point(693, 264)
        PictureBox50.Name = "PictureBox50"
        PictureBox50.Size = New Size(60, 46)
        PictureBox50.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox50.TabIndex = 49
        PictureBox50.TabStop = False
        ' 
        ' PictureBox51
        ' 
        PictureBox51.BackColor = Color.Transparent
        PictureBox51.Image = CType(resources.GetObject("PictureBox51.Image"), Image)
        PictureBox51.Location = New Point(36, 319)
        PictureBox51.Name = "PictureBox51"
        PictureBox51.Size = New Size(60, 46)
        PictureBox51.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox51.TabIndex = 50
        PictureBox51.TabStop = False
        ' 
        ' PictureBox52
        ' 
        PictureBox52.BackColor = Color.Transparent
        PictureBox52.Image = CType(resources.GetObject("PictureBox52.Image"), Image)
        PictureBox52.Location = New Point(116, 319)
        PictureBox52.Name = "PictureBox52"
        PictureBox52.Size = New Size(60, 46)
        PictureBox52.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox52.TabIndex = 51
        PictureBox52.TabStop = False
        ' 
        ' PictureBox53
        ' 
        PictureBox53.BackColor = Color.Transparent
        PictureBox53.Image = CType(resources.GetObject("PictureBox53.Image"), Image)
        PictureBox53.Location = New Point(182, 319)
        PictureBox53.Name = "PictureBox53"
        PictureBox53.Size = New Size(60, 46)
        PictureBox53.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox53.TabIndex = 52
        PictureBox53.TabStop = False
        ' 
        ' PictureBox54
        ' 
        PictureBox54.BackColor = Color.Transparent
        PictureBox54.Image = CType(resources.GetObject("PictureBox54.Image"), Image)
        PictureBox54.Location = New Point(255, 319)
        PictureBox54.Name = "PictureBox54"
        PictureBox54.Size = New Size(60, 46)
        PictureBox54.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox54.TabIndex = 53
        PictureBox54.TabStop = False
        ' 
        ' PictureBox55
        ' 
        PictureBox55.BackColor = Color.Transparent
        PictureBox55.Image = CType(resources.GetObject("PictureBox55.Image"), Image)
        PictureBox55.Location = New Point(335, 319)
        PictureBox55.Name = "PictureBox55"
        PictureBox55.Size = New Size(60, 46)
        PictureBox55.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox55.TabIndex = 54
        PictureBox55.TabStop = False
        ' 
        ' PictureBox56
        ' 
        PictureBox56.BackColor = Color.Transparent
        PictureBox56.Image = CType(resources.GetObject("PictureBox56.Image"), Image)
        PictureBox56.Location = New Point(408, 319)
        PictureBox56.Name = "PictureBox56"
        PictureBox56.Size = New Size(60, 46)
        PictureBox56.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox56.TabIndex = 55
        PictureBox56.TabStop = False
        ' 
        ' PictureBox57
        ' 
        PictureBox57.BackColor = Color.Transparent
        PictureBox57.Image = CType(resources.GetObject("PictureBox57.Image"), Image)
        PictureBox57.Location = New Point(481, 319)
        PictureBox57.Name = "PictureBox57"
        PictureBox57.Size = New Size(46, 42)
        PictureBox57.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox57.TabIndex = 56
        PictureBox57.TabStop = False
        ' 
        ' PictureBox58
        ' 
        PictureBox58.BackColor = Color.Transparent
        PictureBox58.Image = CType(resources.GetObject("PictureBox58.Image"), Image)
        PictureBox58.Location = New Point(547, 319)
        PictureBox58.Name = "PictureBox58"
        PictureBox58.Size = New Size(60, 46)
        PictureBox58.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox58.TabIndex = 57
        PictureBox58.TabStop = False
        ' 
        ' PictureBox59
        ' 
        PictureBox59.BackColor = Color.Transparent
        PictureBox59.Image = CType(resources.GetObject("PictureBox59.Image"), Image)
        PictureBox59.Location = New Point(627, 319)
        PictureBox59.Name = "PictureBox59"
        PictureBox59.Size = New Size(60, 46)
        PictureBox59.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox59.TabIndex = 58
        PictureBox59.TabStop = False
        ' 
        ' PictureBox60
        ' 
        PictureBox60.BackColor = Color.Transparent
        PictureBox60.Image = CType(resources.GetObject("PictureBox60.Image"), Image)
        PictureBox60.Location = New Point(693, 319)
        PictureBox60.Name = "PictureBox60"
        PictureBox60.Size = New Size(60, 46)
        PictureBox60.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox60.TabIndex = 59
        PictureBox60.TabStop = False
        ' 
        ' PictureBox61
        ' 
        PictureBox61.BackColor = Color.Transparent
        PictureBox61.Image = CType(resources.GetObject("PictureBox61.Image"), Image)
        PictureBox61.Location = New Point(36, 371)
        PictureBox61.Name = "PictureBox61"
        PictureBox61.Size = New Size(60, 46)
        PictureBox61.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox61.TabIndex = 60
        PictureBox61.TabStop = False
        ' 
        ' PictureBox62
        ' 
        PictureBox62.BackColor = Color.Transparent
        PictureBox62.Image = CType(resources.GetObject("PictureBox62.Image"), Image)
        PictureBox62.Location = New Point(116, 371)
        PictureBox62.Name = "PictureBox62"
        PictureBox62.Size = New Size(60, 46)
        PictureBox62.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox62.TabIndex = 61
        PictureBox62.TabStop = False
        ' 
        ' PictureBox63
        ' 
        PictureBox63.BackColor = Color.Transparent
        PictureBox63.Image = CType(resources.GetObject("PictureBox63.Image"), Image)
        PictureBox63.Location = New Point(182, 371)
        PictureBox63.Name = "PictureBox63"
        PictureBox63.Size = New Size(60, 46)
        PictureBox63.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox63.TabIndex = 62
        PictureBox63.TabStop = False
        ' 
        ' PictureBox64
        ' 
        PictureBox64.BackColor = Color.Transparent
        PictureBox64.Image = CType(resources.GetObject("PictureBox64.Image"), Image)
        PictureBox64.Location = New Point(255, 371)
        PictureBox64.Name = "PictureBox64"
        PictureBox64.Size = New Size(60, 46)
        PictureBox64.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox64.TabIndex = 63
        PictureBox64.TabStop = False
        ' 
        ' PictureBox65
        ' 
        PictureBox65.BackColor = Color.Transparent
        PictureBox65.Image = CType(resources.GetObject("PictureBox65.Image"), Image)
        PictureBox65.Location = New Point(335, 371)
        PictureBox65.Name = "PictureBox65"
        PictureBox65.Size = New Size(60, 46)
        PictureBox65.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox65.TabIndex = 64
        PictureBox65.TabStop = False
        ' 
        ' PictureBox66
        ' 
        PictureBox66.BackColor = Color.Transparent
        PictureBox66.Image = CType(resources.GetObject("PictureBox66.Image"), Image)
        PictureBox66.Location = New Point(408, 371)
        PictureBox66.Name = "PictureBox66"
        PictureBox66.Size = New Size(60, 46)
        PictureBox66.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox66.TabIndex = 65
        PictureBox66.TabStop = False
        ' 
        ' PictureBox67
        ' 
        PictureBox67.BackColor = Color.Transparent
        PictureBox67.Image = CType(resources.GetObject("PictureBox67.Image"), Image)
        PictureBox67.Location = New Point(481, 371)
        PictureBox67.Name = "PictureBox67"
        PictureBox67.Size = New Size(60, 46)
        PictureBox67.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox67.TabIndex = 66
        PictureBox67.TabStop = False
        ' 
        ' PictureBox68
        ' 
        PictureBox68.BackColor = Color.Transparent
        PictureBox68.Image = CType(resources.GetObject("PictureBox68.Image"), Image)
        PictureBox68.Location = New Point(547, 371)
        PictureBox68.Name = "PictureBox68"
        PictureBox68.Size = New Size(60, 46)
        PictureBox68.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox68.TabIndex = 67
        PictureBox68.TabStop = False
        ' 
        ' PictureBox69
        ' 
        PictureBox69.BackColor = Color.Transparent
        PictureBox69.Image = CType(resources.GetObject("PictureBox69.Image"), Image)
        PictureBox69.Location = New Point(627, 371)
        PictureBox69.Name = "PictureBox69"
        PictureBox69.Size = New Size(60, 46)
        PictureBox69.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox69.TabIndex = 68
        PictureBox69.TabStop = False
        ' 
        ' PictureBox70
        ' 
        PictureBox70.BackColor = Color.Transparent
        PictureBox70.Image = CType(resources.GetObject("PictureBox70.Image"), Image)
        PictureBox70.Location = New Point(693, 371)
        PictureBox70.Name = "PictureBox70"
        PictureBox70.Size = New Size(60, 46)
        PictureBox70.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox70.TabIndex = 69
        PictureBox70.TabStop = False
        ' 
        ' PictureBox71
        ' 
        PictureBox71.BackColor = Color.Transparent
        PictureBox71.Image = CType(resources.GetObject("PictureBox71.Image"), Image)
        PictureBox71.Location = New Point(36, 423)
        PictureBox71.Name = "PictureBox71"
        PictureBox71.Size = New Size(60, 46)
        PictureBox71.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox71.TabIndex = 70
        PictureBox71.TabStop = False
        ' 
        ' PictureBox72
        ' 
        PictureBox72.BackColor = Color.Transparent
        PictureBox72.Image = CType(resources.GetObject("PictureBox72.Image"), Image)
        PictureBox72.Location = New Point(116, 423)
        PictureBox72.Name = "PictureBox72"
        PictureBox72.Size = New Size(60, 46)
        PictureBox72.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox72.TabIndex = 71
        PictureBox72.TabStop = False
        ' 
        ' PictureBox73
        ' 
        PictureBox73.BackColor = Color.Transparent
        PictureBox73.Image = CType(resources.GetObject("PictureBox73.Image"), Image)
        PictureBox73.Location = New Point(182, 423)
        PictureBox73.Name = "PictureBox73"
        PictureBox73.Size = New Size(60, 46)
        PictureBox73.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox73.TabIndex = 72
        PictureBox73.TabStop = False
        ' 
        ' PictureBox74
        ' 
        PictureBox74.BackColor = Color.Transparent
        PictureBox74.Image = CType(resources.GetObject("PictureBox74.Image"), Image)
        PictureBox74.Location = New Point(255, 423)
        PictureBox74.Name = "PictureBox74"
        PictureBox74.Size = New Size(60, 46)
        PictureBox74.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox74.TabIndex = 73
        PictureBox74.TabStop = False
        ' 
        ' PictureBox75
        ' 
        PictureBox75.BackColor = Color.Transparent
        PictureBox75.Image = CType(resources.GetObject("PictureBox75.Image"), Image)
        PictureBox75.Location = New Point(335, 423)
        PictureBox75.Name = "PictureBox75"
        PictureBox75.Size = New Size(60, 46)
        PictureBox75.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox75.TabIndex = 74
        PictureBox75.TabStop = False
        ' 
        ' PictureBox76
        ' 
        PictureBox76.BackColor = Color.Transparent
        PictureBox76.Image = CType(resources.GetObject("PictureBox76.Image"), Image)
        PictureBox76.Location = New Point(408, 423)
        PictureBox76.Name = "PictureBox76"
        PictureBox76.Size = New Size(60, 46)
        PictureBox76.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox76.TabIndex = 75
        PictureBox76.TabStop = False
        ' 
        ' PictureBox77
        ' 
        PictureBox77.BackColor = Color.Transparent
        PictureBox77.Image = CType(resources.GetObject("PictureBox77.Image"), Image)
        PictureBox77.Location = New Point(481, 423)
        PictureBox77.Name = "PictureBox77"
        PictureBox77.Size = New Size(60, 46)
        PictureBox77.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox77.TabIndex = 76
        PictureBox77.TabStop = False
        ' 
        ' PictureBox78
        ' 
        PictureBox78.BackColor = Color.Transparent
        PictureBox78.Image = CType(resources.GetObject("PictureBox78.Image"), Image)
        PictureBox78.Location = New Point(547, 423)
        PictureBox78.Name = "PictureBox78"
        PictureBox78.Size = New Size(60, 46)
        PictureBox78.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox78.TabIndex = 77
        PictureBox78.TabStop = False
        ' 
        ' PictureBox79
        ' 
        PictureBox79.BackColor = Color.Transparent
        PictureBox79.Location = New Point(627, 423)
        PictureBox79.Name = "PictureBox79"
        PictureBox79.Size = New Size(60, 46)
        PictureBox79.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox79.TabIndex = 78
        PictureBox79.TabStop = False
        ' 
        ' PictureBox80
        ' 
        PictureBox80.BackColor = Color.Transparent
        PictureBox80.Location = New Point(693, 423)
        PictureBox80.Name = "PictureBox80"
        PictureBox80.Size = New Size(60, 46)
        PictureBox80.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox80.TabIndex = 79
        PictureBox80.TabStop = False
        ' 
        ' PictureBox81
        ' 
        PictureBox81.BackColor = Color.Transparent
        PictureBox81.Image = CType(resources.GetObject("PictureBox81.Image"), Image)
        PictureBox81.Location = New Point(36, 475)
        PictureBox81.Name = "PictureBox81"
        PictureBox81.Size = New Size(60, 46)
        PictureBox81.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox81.TabIndex = 80
        PictureBox81.TabStop = False
        ' 
        ' PictureBox82
        ' 
        PictureBox82.BackColor = Color.Transparent
        PictureBox82.Image = CType(resources.GetObject("PictureBox82.Image"), Image)
        PictureBox82.Location = New Point(116, 475)
        PictureBox82.Name = "PictureBox82"
        PictureBox82.Size = New Size(60, 46)
        PictureBox82.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox82.TabIndex = 81
        PictureBox82.TabStop = False
        ' 
        ' PictureBox83
        ' 
        PictureBox83.BackColor = Color.Transparent
        PictureBox83.Image = CType(resources.GetObject("PictureBox83.Image"), Image)
        PictureBox83.Location = New Point(182, 475)
        PictureBox83.Name = "PictureBox83"
        PictureBox83.Size = New Size(60, 46)
        PictureBox83.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox83.TabIndex = 82
        PictureBox83.TabStop = False
        ' 
        ' PictureBox84
        ' 
        PictureBox84.BackColor = Color.Transparent
        PictureBox84.Image = CType(resources.GetObject("PictureBox84.Image"), Image)
        PictureBox84.Location = New Point(255, 475)
        PictureBox84.Name = "PictureBox84"
        PictureBox84.Size = New Size(60, 46)
        PictureBox84.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox84.TabIndex = 83
        PictureBox84.TabStop = False
        ' 
        ' PictureBox85
        ' 
        PictureBox85.BackColor = Color.Transparent
        PictureBox85.Image = CType(resources.GetObject("PictureBox85.Image"), Image)
        PictureBox85.Location = New Point(335, 475)
        PictureBox85.Name = "PictureBox85"
        PictureBox85.Size = New Size(60, 46)
        PictureBox85.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox85.TabIndex = 84
        PictureBox85.TabStop = False
        ' 
        ' PictureBox86
        ' 
        PictureBox86.BackColor = Color.Transparent
        PictureBox86.Image = CType(resources.GetObject("PictureBox86.Image"), Image)
        PictureBox86.Location = New Point(408, 475)
        PictureBox86.Name = "PictureBox86"
        PictureBox86.Size = New Size(60, 46)
        PictureBox86.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox86.TabIndex = 85
        PictureBox86.TabStop = False
        ' 
        ' PictureBox87
        ' 
        PictureBox87.BackColor = Color.Transparent
        PictureBox87.Image = CType(resources.GetObject("PictureBox87.Image"), Image)
        PictureBox87.Location = New Point(481, 475)
        PictureBox87.Name = "PictureBox87"
        PictureBox87.Size = New Size(60, 46)
        PictureBox87.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox87.TabIndex = 86
        PictureBox87.TabStop = False
        ' 
        ' PictureBox88
        ' 
        PictureBox88.BackColor = Color.Transparent
        PictureBox88.Image = CType(resources.GetObject("PictureBox88.Image"), Image)
        PictureBox88.Location = New Point(547, 475)
        PictureBox88.Name = "PictureBox88"
        PictureBox88.Size = New Size(60, 46)
        PictureBox88.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox88.TabIndex = 87
        PictureBox88.TabStop = False
        ' 
        ' PictureBox89
        ' 
        PictureBox89.BackColor = Color.Transparent
        PictureBox89.Image = CType(resources.GetObject("PictureBox89.Image"), Image)
        PictureBox89.Location = New Point(627, 475)
        PictureBox89.Name = "PictureBox89"
        PictureBox89.Size = New Size(60, 46)
        PictureBox89.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox89.TabIndex = 88
        PictureBox89.TabStop = False
        ' 
        ' PictureBox90
        ' 
        PictureBox90.BackColor = Color.Transparent
        PictureBox90.Image = CType(resources.GetObject("PictureBox90.Image"), Image)
        PictureBox90.Location = New Point(693, 475)
        PictureBox90.Name = "PictureBox90"
        PictureBox90.Size = New Size(60, 46)
        PictureBox90.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox90.TabIndex = 89
        PictureBox90.TabStop = False
        ' 
        ' PictureBox91
        ' 
        PictureBox91.BackColor = Color.Transparent
        PictureBox91.Image = CType(resources.GetObject("PictureBox91.Image"), Image)
        PictureBox91.Location = New Point(36, 527)
        PictureBox91.Name = "PictureBox91"
        PictureBox91.Size = New Size(60, 46)
        PictureBox91.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox91.TabIndex = 90
        PictureBox91.TabStop = False
        ' 
        ' PictureBox92
        ' 
        PictureBox92.BackColor = Color.Transparent
        PictureBox92.Image = CType(resources.GetObject("PictureBox92.Image"), Image)
        PictureBox92.Location = New Point(116, 527)
        PictureBox92.Name = "PictureBox92"
        PictureBox92.Size = New Size(60, 46)
        PictureBox92.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox92.TabIndex = 91
        PictureBox92.TabStop = False
        ' 
        ' PictureBox93
        ' 
        PictureBox93.BackColor = Color.Transparent
        PictureBox93.Image = CType(resources.GetObject("PictureBox93.Image"), Image)
        PictureBox93.Location = New Point(182, 527)
        PictureBox93.Name = "PictureBox93"
        PictureBox93.Size = New Size(60, 46)
        PictureBox93.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox93.TabIndex = 92
        PictureBox93.TabStop = False
        ' 
        ' PictureBox94
        ' 
        PictureBox94.BackColor = Color.Transparent
        PictureBox94.Image = CType(resources.GetObject("PictureBox94.Image"), Image)
        PictureBox94.Location = New Point(255, 527)
        PictureBox94.Name = "PictureBox94"
        PictureBox94.Size = New Size(60, 46)
        PictureBox94.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox94.TabIndex = 93
        PictureBox94.TabStop = False
        ' 
        ' PictureBox95
        ' 
        PictureBox95.BackColor = Color.Transparent
        PictureBox95.Location = New Point(335, 527)
        PictureBox95.Name = "PictureBox95"
        PictureBox95.Size = New Size(60, 46)
        PictureBox95.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox95.TabIndex = 94
        PictureBox95.TabStop = False
        ' 
        ' PictureBox96
        ' 
        PictureBox96.BackColor = Color.Transparent
        PictureBox96.Location = New Point(408, 527)
        PictureBox96.Name = "PictureBox96"
        PictureBox96.Size = New Size(60, 46)
        PictureBox96.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox96.TabIndex = 95
        PictureBox96.TabStop = False
        ' 
        ' PictureBox97
        ' 
        PictureBox97.BackColor = Color.Transparent
        PictureBox97.Location = New Point(481, 527)
        PictureBox97.Name = "PictureBox97"
        PictureBox97.Size = New Size(60, 46)
        PictureBox97.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox97.TabIndex = 96
        PictureBox97.TabStop = False
        ' 
        ' PictureBox98
        ' 
        PictureBox98.BackColor = Color.Transparent
        PictureBox98.Location = New Point(547, 527)
        PictureBox98.Name = "PictureBox98"
        PictureBox98.Size = New Size(60, 46)
        PictureBox98.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox98.TabIndex = 97
        PictureBox98.TabStop = False
        ' 
        ' PictureBox99
        ' 
        PictureBox99.BackColor = Color.Transparent
        PictureBox99.Location = New Point(627, 527)
        PictureBox99.Name = "PictureBox99"
        PictureBox99.Size = New Size(60, 46)
        PictureBox99.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox99.TabIndex = 98
        PictureBox99.TabStop = False
        ' 
        ' PictureBox100
        ' 
        PictureBox100.BackColor = Color.Transparent
        PictureBox100.Location = New Point(693, 527)
        PictureBox100.Name = "PictureBox100"
        PictureBox100.Size = New Size(60, 46)
        PictureBox100.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox100.TabIndex = 99
        PictureBox100.TabStop = False
        ' 
        ' mag_imm
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), Image)
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(931, 616)
        Controls.Add(PictureBox100)
        Controls.Add(PictureBox99)
        Controls.Add(PictureBox98)
        Controls.Add(PictureBox97)
        Controls.Add(PictureBox96)
        Controls.Add(PictureBox95)
        Controls.Add(PictureBox94)
        Controls.Add(PictureBox93)
        Controls.Add(PictureBox92)
        Controls.Add(PictureBox91)
        Controls.Add(PictureBox69)
        Controls.Add(PictureBox70)
        Controls.Add(PictureBox58)
        Controls.Add(PictureBox86)
        Controls.Add(PictureBox77)
        Controls.Add(PictureBox90)
        Controls.Add(PictureBox89)
        Controls.Add(PictureBox88)
        Controls.Add(PictureBox87)
        Controls.Add(PictureBox85)
        Controls.Add(PictureBox84)
        Controls.Add(PictureBox83)
        Controls.Add(PictureBox82)
        Controls.Add(PictureBox81)
        Controls.Add(PictureBox80)
        Controls.Add(PictureBox79)
        Controls.Add(PictureBox78)
        Controls.Add(PictureBox76)
        Controls.Add(PictureBox75)
        Controls.Add(PictureBox74)
        Controls.Add(PictureBox73)
        Controls.Add(PictureBox72)
        Controls.Add(PictureBox71)
        Controls.Add(PictureBox68)
        Controls.Add(PictureBox67)
        Controls.Add(PictureBox66)
        Controls.Add(PictureBox65)
        Controls.Add(PictureBox64)
        Controls.Add(PictureBox63)
        Controls.Add(PictureBox62)
        Controls.Add(PictureBox61)
        Controls.Add(PictureBox60)
        Controls.Add(PictureBox59)
        Controls.Add(PictureBox57)
        Controls.Add(PictureBox56)
        Controls.Add(PictureBox55)
        Controls.Add(PictureBox54)
        Controls.Add(PictureBox53)
        Controls.Add(PictureBox52)
        Controls.Add(PictureBox51)
        Controls.Add(PictureBox50)
        Controls.Add(PictureBox49)
        Controls.Add(PictureBox48)
        Controls.Add(PictureBox47)
        Controls.Add(PictureBox46)
        Controls.Add(PictureBox45)
        Controls.Add(PictureBox44)
        Controls.Add(PictureBox43)
        Controls.Add(PictureBox42)
        Controls.Add(PictureBox41)
        Controls.Add(PictureBox40)
        Controls.Add(PictureBox39)
        Controls.Add(PictureBox38)
        Controls.Add(PictureBox37)
        Controls.Add(PictureBox36)
        Controls.Add(PictureBox35)
        Controls.Add(PictureBox34)
        Controls.Add(PictureBox33)
        Controls.Add(PictureBox32)
        Controls.Add(PictureBox31)
        Controls.Add(PictureBox30)
        Controls.Add(PictureBox29)
        Controls.Add(PictureBox28)
        Controls.Add(PictureBox27)
        Controls.Add(PictureBox26)
        Controls.Add(PictureBox25)
        Controls.Add(PictureBox24)
        Controls.Add(PictureBox23)
        Controls.Add(PictureBox22)
        Controls.Add(PictureBox21)
        Controls.Add(PictureBox20)
        Controls.Add(PictureBox19)
        Controls.Add(PictureBox18)
        Controls.Add(PictureBox17)
        Controls.Add(PictureBox16)
        Controls.Add(PictureBox15)
        Controls.Add(PictureBox14)
        Controls.Add(PictureBox13)
        Controls.Add(PictureBox12)
        Controls.Add(PictureBox11)
        Controls.Add(PictureBox10)
        Controls.Add(PictureBox9)
        Controls.Add(PictureBox8)
        Controls.Add(PictureBox7)
        Controls.Add(PictureBox6)
        Controls.Add(PictureBox5)
        Controls.Add(PictureBox4)
        Controls.Add(PictureBox3)
        Controls.Add(PictureBox2)
        Controls.Add(picturebox1)
        DoubleBuffered = True
        Name = "mag_imm"
        Text = "Form1"
        CType(picturebox1, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox3, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox4, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox5, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox6, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox7, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox8, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox9, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox10, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox11, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox12, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox13, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox14, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox15, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox16, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox17, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox18, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox19, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox20, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox21, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox22, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox23, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox24, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox25, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox26, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox27, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox28, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox29, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox30, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox31, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox32, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox33, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox34, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox35, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox36, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox37, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox38, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox39, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox40, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox41, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox42, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox43, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox44, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox45, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox46, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox47, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox48, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox49, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox50, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox51, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox52, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox53, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox54, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox55, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox56, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox57, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox58, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox59, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox60, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox61, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox62, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox63, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox64, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox65, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox66, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox67, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox68, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox69, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox70, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox71, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox72, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox73, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox74, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox75, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox76, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox77, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox78, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox79, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox80, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox81, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox82, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox83, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox84, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox85, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox86, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox87, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox88, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox89, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox90, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox91, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox92, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox93, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox94, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox95, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox96, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox97, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox98, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox99, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox100, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents picturebox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents PictureBox13 As PictureBox
    Friend WithEvents PictureBox14 As PictureBox
    Friend WithEvents PictureBox15 As PictureBox
    Friend WithEvents PictureBox16 As PictureBox
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents PictureBox18 As PictureBox
    Friend WithEvents PictureBox19 As PictureBox
    Friend WithEvents PictureBox20 As PictureBox
    Friend WithEvents PictureBox21 As PictureBox
    Friend WithEvents PictureBox22 As PictureBox
    Friend WithEvents PictureBox23 As PictureBox
    Friend WithEvents PictureBox24 As PictureBox
    Friend WithEvents PictureBox25 As PictureBox
    Friend WithEvents PictureBox26 As PictureBox
    Friend WithEvents PictureBox27 As PictureBox
    Friend WithEvents PictureBox28 As PictureBox
    Friend WithEvents PictureBox29 As PictureBox
    Friend WithEvents PictureBox30 As PictureBox
    Friend WithEvents PictureBox31 As PictureBox
    Friend WithEvents PictureBox32 As PictureBox
    Friend WithEvents PictureBox33 As PictureBox
    Friend WithEvents PictureBox34 As PictureBox
    Friend WithEvents PictureBox35 As PictureBox
    Friend WithEvents PictureBox36 As PictureBox
    Friend WithEvents PictureBox37 As PictureBox
    Friend WithEvents PictureBox38 As PictureBox
    Friend WithEvents PictureBox39 As PictureBox
    Friend WithEvents PictureBox40 As PictureBox
    Friend WithEvents PictureBox41 As PictureBox
    Friend WithEvents PictureBox42 As PictureBox
    Friend WithEvents PictureBox43 As PictureBox
    Friend WithEvents PictureBox44 As PictureBox
    Friend WithEvents PictureBox45 As PictureBox
    Friend WithEvents PictureBox46 As PictureBox
    Friend WithEvents PictureBox47 As PictureBox
    Friend WithEvents PictureBox48 As PictureBox
    Friend WithEvents PictureBox49 As PictureBox
    Friend WithEvents PictureBox50 As PictureBox
    Friend WithEvents PictureBox51 As PictureBox
    Friend WithEvents PictureBox52 As PictureBox
    Friend WithEvents PictureBox53 As PictureBox
    Friend WithEvents PictureBox54 As PictureBox
    Friend WithEvents PictureBox55 As PictureBox
    Friend WithEvents PictureBox56 As PictureBox
    Friend WithEvents PictureBox57 As PictureBox
    Friend WithEvents PictureBox58 As PictureBox
    Friend WithEvents PictureBox59 As PictureBox
    Friend WithEvents PictureBox60 As PictureBox
    Friend WithEvents PictureBox61 As PictureBox
    Friend WithEvents PictureBox62 As PictureBox
    Friend WithEvents PictureBox63 As PictureBox
    Friend WithEvents PictureBox64 As PictureBox
    Friend WithEvents PictureBox65 As PictureBox
    Friend WithEvents PictureBox66 As PictureBox
    Friend WithEvents PictureBox67 As PictureBox
    Friend WithEvents PictureBox68 As PictureBox
    Friend WithEvents PictureBox69 As PictureBox
    Friend WithEvents PictureBox70 As PictureBox
    Friend WithEvents PictureBox71 As PictureBox
    Friend WithEvents PictureBox72 As PictureBox
    Friend WithEvents PictureBox73 As PictureBox
    Friend WithEvents PictureBox74 As PictureBox
    Friend WithEvents PictureBox75 As PictureBox
    Friend WithEvents PictureBox76 As PictureBox
    Friend WithEvents PictureBox77 As PictureBox
    Friend WithEvents PictureBox78 As PictureBox
    Friend WithEvents PictureBox79 As PictureBox
    Friend WithEvents PictureBox80 As PictureBox
    Friend WithEvents PictureBox81 As PictureBox
    Friend WithEvents PictureBox82 As PictureBox
    Friend WithEvents PictureBox83 As PictureBox
    Friend WithEvents PictureBox84 As PictureBox
    Friend WithEvents PictureBox85 As PictureBox
    Friend WithEvents PictureBox86 As PictureBox
    Friend WithEvents PictureBox87 As PictureBox
    Friend WithEvents PictureBox88 As PictureBox
    Friend WithEvents PictureBox89 As PictureBox
    Friend WithEvents PictureBox90 As PictureBox
    Friend WithEvents PictureBox91 As PictureBox
    Friend WithEvents PictureBox92 As PictureBox
    Friend WithEvents PictureBox93 As PictureBox
    Friend WithEvents PictureBox94 As PictureBox
    Friend WithEvents PictureBox95 As PictureBox
    Friend WithEvents PictureBox96 As PictureBox
    Friend WithEvents PictureBox97 As PictureBox
    Friend WithEvents PictureBox98 As PictureBox
    Friend WithEvents PictureBox99 As PictureBox
    Friend WithEvents PictureBox100 As PictureBox
End Class
End Namespace
