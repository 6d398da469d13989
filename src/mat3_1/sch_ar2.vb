Namespace mat3_1
''' <summary>
''' An image store like mag_imm: only the Image of each box is read. The art is missing, so
''' every box holds a blank placeholder picture (mag_imm2.blank).
''' </summary>
Public Class sch_ar2
    Inherits Form
    Friend WithEvents PictureBox1, PictureBox2, PictureBox3, PictureBox4, PictureBox5, PictureBox6,
        PictureBox7, PictureBox8, PictureBox9, PictureBox10, PictureBox11, PictureBox12,
        PictureBox13, PictureBox14, PictureBox15, PictureBox16, PictureBox17, PictureBox18,
        PictureBox19, PictureBox20, PictureBox21, PictureBox22, PictureBox23, PictureBox24,
        PictureBox25, PictureBox26, PictureBox27, PictureBox28, PictureBox29, PictureBox30,
        PictureBox31, PictureBox32, PictureBox33, PictureBox34, PictureBox35, PictureBox36,
        PictureBox37, PictureBox38,
        PictureBox39, PictureBox40 As New PictureBox With {.Image = mag_imm2.blank()}
End Class
End Namespace
