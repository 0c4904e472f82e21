' Stand-in for the outside library Tools (string helpers, random numbers, images, registry keys,
' array helpers). Written from the program's calls: only the members it calls.
Imports System.Drawing
Imports System.IO
Imports Microsoft.Win32

Namespace Tools.String_Manip

    ''' <summary>Fixes a value to exactly n characters: pads (right, or left when blnLeft) or cuts.</summary>
    Public Class Inflate
        Public Function Inflate(ByVal Value As Object, ByVal Length As Integer, Optional ByVal blnLeft As Boolean = False, Optional ByVal chrPad As Char = " "c) As String
            Dim s As String = If(Value Is Nothing, "", CStr(Value))
            If s.Length > Length Then Return s.Substring(0, Length)
            Return If(blnLeft, s.PadLeft(Length, chrPad), s.PadRight(Length, chrPad))
        End Function

        Public Function get_Inflate(ByVal Value As Object, ByVal Length As Integer, Optional ByVal blnLeft As Boolean = False, Optional ByVal chrPad As Char = " "c) As String
            Return Inflate(Value, Length, blnLeft, chrPad)
        End Function

        Default Public ReadOnly Property Fixed(ByVal Source As Object, ByVal Length As Integer, Optional ByVal blnLeft As Boolean = False, Optional ByVal chrPad As Char = " "c) As String
            Get
                Return Inflate(Source, Length, blnLeft, chrPad)
            End Get
        End Property
    End Class

    ''' <summary>Pads on the right to at least n characters; never cuts.</summary>
    Public Class PadRight
        Public Function Pad(ByVal Value As Object, ByVal Length As Integer) As String
            Return If(Value Is Nothing, "", CStr(Value)).PadRight(Length)
        End Function

        Public Function get_Pad(ByVal Value As Object, ByVal Length As Integer) As String
            Return Pad(Value, Length)
        End Function
    End Class

    ''' <summary>Right-aligns to at least n characters; never cuts.</summary>
    Public Class PadLeft
        Public Function Pad(ByVal Value As Object, ByVal Length As Integer) As String
            Return If(Value Is Nothing, "", CStr(Value)).PadLeft(Length)
        End Function
    End Class

    ''' <summary>The first n characters, no padding.</summary>
    Public Class Truncate
        Public Function Truncate(ByVal Value As Object, ByVal Length As Integer) As String
            Dim s As String = If(Value Is Nothing, "", CStr(Value))
            Return If(s.Length > Length, s.Substring(0, Length), s)
        End Function
    End Class

    ''' <summary>Turns line breaks into the literal \n (blnEncode) and back into vbCrLf.</summary>
    Public Class Multiline_Converter
        Public Function Converter(ByVal Text As String, ByVal blnEncode As Boolean, Optional ByVal blnOption As Boolean = False) As String
            If Text Is Nothing Then Return ""
            If blnEncode Then Return Text.Replace(vbCrLf, "\n").Replace(vbCr, "\n").Replace(vbLf, "\n")
            Return Text.Replace("\n", vbCrLf)
        End Function
    End Class

End Namespace

Namespace Tools.Generators

    ''' <summary>Random numbers between inclusive bounds, rounded to a number of decimals.</summary>
    Public Class RandomNumber
        Private Shared ReadOnly rnd As New Random()

        Public Function Generate(ByVal Minimum As Double, ByVal Maximum As Double, Optional ByVal Decimals As Integer = 0) As Double
            SyncLock rnd
                If Decimals = 0 Then Return rnd.Next(CInt(Math.Ceiling(Minimum)), CInt(Math.Floor(Maximum)) + 1)
                Return Math.Round(Minimum + rnd.NextDouble() * (Maximum - Minimum), Decimals)
            End SyncLock
        End Function
    End Class

End Namespace

Namespace Tools

    ''' <summary>Tells whether a value occurs inside a text.</summary>
    Public Class Embedded_Value
        Public Function HAS_Embedded_Value(ByVal Source As String, ByVal Find As String, Optional ByVal blnOption As Boolean = False) As Boolean
            If Source Is Nothing OrElse Find Is Nothing Then Return False
            Return Source.Contains(Find)
        End Function

        Default Public ReadOnly Property Found(ByVal Source As String, ByVal Find As String, Optional ByVal blnOption As Boolean = False) As Boolean
            Get
                Return HAS_Embedded_Value(Source, Find, blnOption)
            End Get
        End Property
    End Class

    ''' <summary>Loads a picture from a path that may use backslashes; Nothing when it can't be read.</summary>
    Public Class Load_Image
        Public Function Load(ByVal Path As String) As Image
            Try
                Dim strPath As String = Path.Replace("\"c, IO.Path.DirectorySeparatorChar)
                If Not File.Exists(strPath) Then Return Nothing
                Using ms As New MemoryStream(File.ReadAllBytes(strPath))
                    Return New Bitmap(Image.FromStream(ms))
                End Using
            Catch
                Return Nothing
            End Try
        End Function
    End Class

    Public Module Tools
        Private Const REG_PATH As String = "Software\Mission Designer"

        ''' <summary>A value of the program's own registry key; "" when absent.</summary>
        Public Function Return_Reg_Key(ByVal Name As String) As String
            Try
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(REG_PATH)
                    If key Is Nothing Then Return ""
                    Return CStr(key.GetValue(Name, ""))
                End Using
            Catch
                Return ""
            End Try
        End Function

        Public Sub Create_Reg_Key(ByVal Name As String, ByVal Value As String)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(REG_PATH)
                key.SetValue(Name, Value)
            End Using
        End Sub

        ''' <summary>Splits a text on a literal delimiter into the caller's array; False when the
        ''' delimiter is absent or the pieces do not fit.</summary>
        Public Function Parse_to_Array(ByVal Text As String, ByRef Values() As String, ByVal Delimiter As String) As Boolean
            If Text Is Nothing OrElse Not Text.Contains(Delimiter) Then Return False
            Dim Pieces() As String = Text.Split(New String() {Delimiter}, StringSplitOptions.None)
            If Pieces.Length > Values.Length Then Return False
            Array.Copy(Pieces, Values, Pieces.Length)
            Return True
        End Function

        ''' <summary>True when the value equals an element of the array, ignoring case.</summary>
        Public Function Scan_For(ByVal Value As String, ByVal Values() As String, Optional ByVal blnOption As Boolean = False) As Boolean
            For Each s As String In Values
                If s IsNot Nothing AndAlso String.Equals(s, Value, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>Sorts in place; with blnRemove_Duplicates repeats are emptied.</summary>
        Public Sub Sort_Strings(ByRef Values() As String, ByVal blnRemove_Duplicates As Boolean)
            Array.Sort(Values, StringComparer.Ordinal)
            If blnRemove_Duplicates Then
                For i As Integer = Values.Length - 1 To 1 Step -1
                    If Values(i) IsNot Nothing AndAlso Values(i) = Values(i - 1) Then Values(i) = Nothing
                Next
            End If
        End Sub

        ''' <summary>Sorts the values (descending when blnDescending) and gives the companion the same order.</summary>
        Public Sub Sort_Numbers(ByRef Values() As Short, ByRef Companion() As Short, ByVal blnDescending As Boolean)
            Array.Sort(Values, Companion)
            If blnDescending Then Array.Reverse(Values) : Array.Reverse(Companion)
        End Sub
    End Module

End Namespace
