' Declares an empty public class with no members, state or behavior.
Namespace mat3_1
Public Class mag_imm

End Class
End Namespace
