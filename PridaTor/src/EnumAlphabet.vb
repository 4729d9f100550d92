''' <summary>
''' Nests an enumeration of the 26 capital letters A through Z, valued from zero in declaration
''' order.
''' </summary>
Public Class EnumAlphabet

    Public Enum Alphabet

        A
        B
        C
        D
        E
        F
        G
        H
        I
        J
        K
        L
        M
        N
        O
        P
        Q
        R
        S
        T
        U
        V
        W
        X
        Y
        Z

    End Enum

End Class
