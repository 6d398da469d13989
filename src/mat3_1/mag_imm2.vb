Namespace mat3_1
''' <summary>
''' An image store like mag_imm: only the Image of each box is read. The art is missing, so
''' every box holds a blank placeholder picture (mag_imm2.blank).
''' </summary>
Public Class mag_imm2
    Inherits Form
    Friend WithEvents picturebox1, PictureBox2, PictureBox3, PictureBox4, PictureBox5, PictureBox6,
        PictureBox7, PictureBox8, PictureBox9, PictureBox10, PictureBox11, PictureBox12,
        PictureBox13, PictureBox14, PictureBox15, PictureBox16, PictureBox17, PictureBox18,
        PictureBox19, PictureBox20, PictureBox21, PictureBox22, PictureBox23, PictureBox24,
        PictureBox25, PictureBox26, PictureBox27, PictureBox28, PictureBox29, PictureBox30,
        PictureBox31, PictureBox32, PictureBox33, PictureBox34, PictureBox35, PictureBox36,
        PictureBox37, PictureBox38, PictureBox39, PictureBox40, PictureBox41, PictureBox42,
        PictureBox43, PictureBox44, PictureBox45, PictureBox46, PictureBox47, PictureBox48,
        PictureBox49, PictureBox50, PictureBox51, PictureBox52, PictureBox53, PictureBox54,
        PictureBox55, PictureBox56, PictureBox57, PictureBox58, PictureBox59, PictureBox60,
        PictureBox61, PictureBox62, PictureBox63, PictureBox64, PictureBox65, PictureBox66,
        PictureBox67, PictureBox68, PictureBox69, PictureBox70, PictureBox71, PictureBox72,
        PictureBox73, PictureBox74, PictureBox75, PictureBox76, PictureBox77, PictureBox78,
        PictureBox79, PictureBox80, PictureBox81, PictureBox82, PictureBox83, PictureBox84,
        PictureBox85, PictureBox86, PictureBox87, PictureBox88, PictureBox89, PictureBox90,
        PictureBox91, PictureBox92, PictureBox93, PictureBox94, PictureBox95, PictureBox96,
        PictureBox97, PictureBox98,
        PictureBox99, PictureBox100 As New PictureBox With {.Image = blank()}
    ''' <summary>
    ''' A new white picture of 100 by 50, the size of a new PictureBox and of
    ''' Resources/blank.png: the blank placeholder of every store box.
    ''' </summary>
    Friend Shared Function blank() As Image
        Dim b As New Bitmap(100, 50)
        Graphics.FromImage(b).Clear(Color.White)
        Return b
    End Function
End Class
End Namespace
