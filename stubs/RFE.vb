' Stand-in for the outside library RFE: the data files' line encoding. Each line is XORed with a
' stream drawn from the key and written as one Base64 line; with Enabled False text passes unchanged.
Imports System.Text

Namespace RFE

    Public Class RFE
        Public Property Enabled As Boolean = True
        Public Property Activation_Key As String

        Public Function Encrypt(ByVal Text As String, ByVal Key As Object) As String
            If Text Is Nothing Then Return ""
            If Not Enabled Then Return Text
            Return Convert.ToBase64String(Mix(Encoding.UTF8.GetBytes(Text), Key))
        End Function

        Public Function Decrypt(ByVal Text As String, ByVal Key As Object) As String
            If Text Is Nothing Then Return ""
            If Not Enabled Then Return Text
            Try
                Return Encoding.UTF8.GetString(Mix(Convert.FromBase64String(Text), Key))
            Catch ex As FormatException
                Return Text
            End Try
        End Function

        Private Shared Function Mix(ByVal Data() As Byte, ByVal Key As Object) As Byte()
            Dim Seed As Integer = CInt(Key) * 131 + 17
            For i As Integer = 0 To Data.Length - 1
                Seed = (Seed * 1103 + 12345) And &HFFFF
                Data(i) = Data(i) Xor CByte(Seed And &HFF)
            Next
            Return Data
        End Function
    End Class

    Public Class Serializer
        Public Property Activation_Key As String
    End Class

    Public Module basMain
        Private ReadOnly rnd As New Random()

        ''' <summary>A random number of the given count of digits.</summary>
        Public Function Generate_RndNum(ByVal Digits As Integer) As String
            Dim s As String = CStr(rnd.Next(1, 10))
            For i As Integer = 2 To Digits
                s &= CStr(rnd.Next(0, 10))
            Next
            Return s
        End Function
    End Module

End Namespace
