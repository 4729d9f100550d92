' Evaluates an arithmetic expression given as text and returns its value as a Double, or 0 when
' any step throws. Evaluate normalizes the text, swaps "PI" for its digits and passes it to
' PEMDAS. PEMDAS calls one operator helper per step. Each helper finds the first occurrence of its
' operator, scans outward for the operand text, computes the value through a small arithmetic
' function and splices the result back in as text. NormalizeOperators runs between every step to
' collapse sign pairs, write out exponent notation and insert implied multiplication. Brackets and
' the sin, cos, tan and log prefixes are resolved by Parentheses, which recurses into PEMDAS for
' the inside text, while the angle mode lives in a shared field that Evaluate sets and the trig
' helpers read.
Imports System.Runtime.InteropServices
<ComVisible(False)> _
Public Class BriteroMath
    ''' <summary>
    ''' Shared by every call and overwritten at the start of each Evaluate. Sine, Cosine and Tangent
    ''' read it while the expression is reduced, so the mode of the latest Evaluate call applies.
    ''' True means angles are radians; False makes the trig helpers convert from degrees first.
    ''' </summary>
    Private Shared _Radians As Boolean = True
    ''' <summary>
    ''' Returns the reduced value, or 0 when any step throws. Example: "2+3*4" becomes "2+12",
    ''' Addition turns that into "+14", NormalizeOperators drops the "+", and 14 is returned.
    ''' </summary>
    Public Shared Function Evaluate(ByVal input As String, Optional radians As Boolean = True) As Double
        _Radians = radians
        Try
            ' Empty input skips the body; the function then ends without a Return and yields the
            ' Double default, 0.
            If input <> "" Then
                input = NormalizeOperators(input)
                ' Replace is case-sensitive, so only upper-case "PI" is substituted. Its digits
                ' then take part like any other number, so "2*PI" is reduced by Multiplication.
                input = input.Replace("PI", Math.PI.ToString)
                input = PEMDAS(input)
                ' CDbl throws if the reduced text is still not a number, and the Catch below turns
                ' that into 0.
                Return CDbl(input)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reduces the string one operation at a time in this order: brackets, powers,
    ''' multiplications and divisions from left to right, all additions, then subtractions. Each
    ''' result is written back as text, so operators are always re-read from the updated string.
    ''' </summary>
    Private Shared Function PEMDAS(ByVal input As String) As String
        input = NormalizeOperators(input)
        ' Each pass resolves the first top-level bracket group, with any function name in front of
        ' it, and then renormalizes. A substituted result can form a new sign pair: "5-(-2)"
        ' becomes "5--2" and then "5+2".
        Do While input.Contains("(") And input.Contains(")")
            input = Parentheses(input)
            input = NormalizeOperators(input)
        Loop
        Do While input.Contains("^")
            input = Exponents(input)
            input = NormalizeOperators(input)
        Loop
        Do While input.Contains("*")
            ' A division before the first "*" goes first, so "8/2*2" is 8.
            If input.Contains("/") AndAlso input.IndexOf("/") < input.IndexOf("*") Then input = Division(input) Else input = Multiplication(input)
            input = NormalizeOperators(input)
        Loop
        ' Divisions left after the "*" loop run left to right: "2*6/3" first becomes "12/3" and
        ' then "4".
        Do While input.Contains("/")
            input = Division(input)
            input = NormalizeOperators(input)
        Loop
        Do While input.Contains("+")
            input = Addition(input)
            input = NormalizeOperators(input)
        Loop
        ' A lone negative result such as "-8" still contains "-", so the IsNumeric test is what
        ' ends this loop.
        Do While input.Contains("-") And Not IsNumeric(input)
            input = Subtraction(input)
            input = NormalizeOperators(input)
        Loop
        Return input
    End Function
    ''' <summary>
    ''' Rewrites only the first bracket group. Its start is the first "(", and its end is the first
    ''' ")" at which the count of ")" equals the count of "(" seen so far. In "(1+(2*3))*2" that end
    ''' is index 8, so "1+(2*3)" goes to PEMDAS, which resolves the inner group, and the string
    ''' becomes "7*2".
    ''' </summary>
    Private Shared Function Parentheses(ByVal input As String) As String
        Dim RawInput As String = input
        Dim StartParentheses As Integer = -1
        Dim EndParentheses As Integer = -1
        Dim NumberOfParenthesesStarts As Integer = 0
        Dim NumberOfParenthesesEnds As Integer = 0
        If RawInput.Length <> 0 Then
            For a As Integer = 0 To RawInput.Length - 1
                If RawInput.Chars(a) = "(" Then
                    NumberOfParenthesesStarts += 1
                    If StartParentheses = -1 Then StartParentheses = a
                ElseIf RawInput.Chars(a) = ")" Then
                    NumberOfParenthesesEnds += 1
                    If EndParentheses = -1 And NumberOfParenthesesEnds = NumberOfParenthesesStarts Then EndParentheses = a
                End If
                If (StartParentheses <> -1) And (EndParentheses <> -1) Then Exit For
            Next
            ' RawInput now holds the group with its brackets, the exact text the later Replace
            ' looks for; CleanInput below becomes its inside.
            RawInput = RawInput.Substring(StartParentheses, EndParentheses - StartParentheses + 1)
            Dim CleanInput As String = RawInput
            CleanInput = CleanInput.Remove(0, 1)
            CleanInput = CleanInput.Remove(CleanInput.Length - 1, 1)
            ' Three characters must precede the "(" for a function name to fit. When they are none
            ' of sin, cos, tan or log, RawInput and CleanInput stay the bare group and its inside
            ' text, just as in the Else branch.
            If StartParentheses > 2 Then
                Dim FunctionName As String = input.Substring(StartParentheses - 3, 3)
                Select Case FunctionName
                    Case "sin"
                        ' RawInput is widened to cover the name, so the later Replace removes
                        ' "sin(...)" as a whole. Sine itself reduces an inside expression that is
                        ' not yet a number.
                        RawInput = input.Substring(StartParentheses - 3, EndParentheses - (StartParentheses - 3) + 1)
                        CleanInput = Sine(CleanInput)
                    Case "cos"
                        RawInput = input.Substring(StartParentheses - 3, EndParentheses - (StartParentheses - 3) + 1)
                        CleanInput = Cosine(CleanInput)
                    Case "tan"
                        RawInput = input.Substring(StartParentheses - 3, EndParentheses - (StartParentheses - 3) + 1)
                        CleanInput = Tangent(CleanInput)
                    ' Logarithm takes Math.Log, the natural logarithm, of the absolute value, so
                    ' "log(" here is base e.
                    Case "log"
                        RawInput = input.Substring(StartParentheses - 3, EndParentheses - (StartParentheses - 3) + 1)
                        CleanInput = Logarithm(CleanInput)
                End Select
                ' A function result is already numeric and is substituted directly. A bare inside
                ' expression is first reduced by a recursive PEMDAS call.
                If IsNumeric(CleanInput) Then
                    input = input.Replace(RawInput, CleanInput)
                Else
                    CleanInput = PEMDAS(CleanInput)
                End If
                ' String.Replace substitutes every occurrence of the group text, so identical
                ' groups are resolved together: "(1+1)*(1+1)" becomes "2*2" in one pass.
                input = input.Replace(RawInput, CleanInput)
            Else
                If IsNumeric(CleanInput) Then
                    input = input.Replace(RawInput, CleanInput)
                Else
                    CleanInput = PEMDAS(CleanInput)
                End If
                input = input.Replace(RawInput, CleanInput)
            End If
        End If
        Return input
    End Function
    ''' <summary>
    ''' Reduces an argument that is not yet a number through PEMDAS before taking the logarithm. The
    ''' result goes back as text for splicing into the expression.
    ''' </summary>
    Private Shared Function Logarithm(ByVal input As String) As String
        If IsNumeric(input) Then
            input = Math.Log(Math.Abs(CDbl(input))).ToString
        Else
            input = Math.Log(Math.Abs(CDbl(PEMDAS(input)))).ToString
        End If
        Return input
    End Function
    Private Shared Function LogarithmBase10(ByVal input As String) As String
        If IsNumeric(input) Then
            input = Math.Log10(CDbl(input)).ToString
        Else
            input = Math.Log10(CDbl(PEMDAS(input))).ToString
        End If
        Return input
    End Function
    ''' <summary>
    ''' In degree mode (_Radians False) the argument is converted first, so sin(90) becomes Math.Sin
    ''' of pi/2, which is 1. The inside text goes through PEMDAS when it is not already a number.
    ''' </summary>
    Private Shared Function Sine(ByVal input As String) As String
        If IsNumeric(input) Then
            If _Radians = False Then
                input = Math.Sin(CDbl(ConvertDegreestoRadians(input))).ToString
            Else
                input = Math.Sin(CDbl(input)).ToString
            End If
        Else
            If _Radians = False Then
                input = Math.Sin(CDbl(ConvertDegreestoRadians(PEMDAS(input)))).ToString
            Else
                input = Math.Sin(CDbl(PEMDAS(input))).ToString
            End If
        End If
        Return input
    End Function
    ''' <summary>
    ''' Same pattern as Sine: degree conversion when _Radians is False, and PEMDAS for an argument
    ''' that is not yet reduced.
    ''' </summary>
    Private Shared Function Cosine(ByVal input As String) As String
        If IsNumeric(input) Then
            If _Radians = False Then
                input = Math.Cos(CDbl(ConvertDegreestoRadians(input))).ToString
            Else
                input = Math.Cos(CDbl(input)).ToString
            End If
        Else
            If _Radians = False Then
                input = Math.Cos(CDbl(ConvertDegreestoRadians(PEMDAS(input)))).ToString
            Else
                input = Math.Cos(CDbl(PEMDAS(input))).ToString
            End If
        End If
        Return input
    End Function
    ''' <summary>
    ''' Follows Sine's pattern with Math.Tan; in degree mode tan(45) is computed as Math.Tan of
    ''' pi/4.
    ''' </summary>
    Private Shared Function Tangent(ByVal input As String) As String
        If IsNumeric(input) Then
            If _Radians = False Then
                input = Math.Tan(CDbl(ConvertDegreestoRadians(input))).ToString
            Else
                input = Math.Tan(CDbl(input)).ToString
            End If
        Else
            If _Radians = False Then
                input = Math.Tan(CDbl(ConvertDegreestoRadians(PEMDAS(input)))).ToString
            Else
                input = Math.Tan(CDbl(PEMDAS(input))).ToString
            End If
        End If
        Return input
    End Function
    Private Shared Function SineInverse(ByVal input As String) As String
        Return input
    End Function
    Private Shared Function CosineInverse(ByVal input As String) As String
        Return input
    End Function
    Private Shared Function TangentInverse(ByVal input As String) As String
        Return input
    End Function
    ''' <summary>
    ''' Resolves only the first "^", so chained powers go left to right: "2^3^2" becomes "8^2" and
    ''' then 64.
    ''' </summary>
    Private Shared Function Exponents(ByVal input As String) As String
        Dim StartIndex As Integer = 0
        ' When the right scan finds no other character, the operand runs to the end of the string.
        Dim EndIndex As Integer = input.Length
        Dim Operator_ As Integer = -1
        Dim Number1 As String = ""
        Dim Number2 As String = ""
        If input.Length <> 0 Then
            Operator_ = input.IndexOf("^")
            ' The left operand runs back to the first character that is neither a digit nor ".",
            ' and takes a "-" that opens the expression or follows an operator as its sign. The right
            ' operand may begin with one "-" directly after the operator. In "2*3^2" the operands are
            ' "3" and "2", and the string becomes "2*9"; "-2^2" becomes "4".
            For i As Integer = Operator_ - 1 To 0 Step -1
                If Not IsNumeric(input.Chars(i)) AndAlso input.Chars(i) <> "." Then
                    StartIndex = i + 1
                    If input.Chars(i) = "-" AndAlso (i = 0 OrElse Not IsNumeric(input.Chars(i - 1))) Then StartIndex = i
                    Exit For
                End If
            Next
            For j As Integer = Operator_ + 1 To input.Length - 1
                ' A "-" straight after "^" is the right operand's sign: "2^-1*4" reads "-1", stops
                ' at "*", and becomes "0.5*4".
                If Not IsNumeric(input.Chars(j)) AndAlso input.Chars(j) <> "." AndAlso Not (j = Operator_ + 1 And input.Chars(j) = "-") Then
                    EndIndex = j
                    Exit For
                End If
            Next
            If StartIndex = -1 Then StartIndex = 0
            Number1 = input.Substring(StartIndex, Operator_ - StartIndex)
            Number2 = input.Substring(Operator_ + 1, EndIndex - Operator_ - 1)
            ' Only this power is rewritten, in place; the "2^2" inside "12^2" is not.
            input = input.Remove(StartIndex, EndIndex - StartIndex).Insert(StartIndex, Exponent(CDbl(Number1), CDbl(Number2)))
        End If
        Return input
    End Function
    ''' <summary>
    ''' Takes the first "*" and splices the product in place of both operands. A "-" right after "*"
    ''' belongs to the right operand, so "3*-2" becomes "-6".
    ''' </summary>
    Private Shared Function Multiplication(ByVal input As String) As String
        Dim StartIndex As Integer = 0
        Dim EndIndex As Integer = input.Length
        Dim Operator_ As Integer = -1
        Dim Number1 As String = ""
        Dim Number2 As String = ""
        If input.Length <> 0 Then
            Operator_ = input.IndexOf("*")
            For i As Integer = Operator_ - 1 To 0 Step -1
                ' A "-" that opens the expression or follows an operator is the sign of the left
                ' operand, so in "-2*3" it is "-2"; after a digit it is a subtraction.
                If Not IsNumeric(input.Chars(i)) AndAlso input.Chars(i) <> "." Then
                    StartIndex = i + 1
                    If input.Chars(i) = "-" AndAlso (i = 0 OrElse Not IsNumeric(input.Chars(i - 1))) Then StartIndex = i
                    Exit For
                End If
            Next
            For j As Integer = Operator_ + 1 To input.Length - 1
                If Not IsNumeric(input.Chars(j)) AndAlso input.Chars(j) <> "." AndAlso Not (j = Operator_ + 1 And input.Chars(j) = "-") Then
                    EndIndex = j
                    Exit For
                End If
            Next
            If StartIndex = -1 Then StartIndex = 0
            Number1 = input.Substring(StartIndex, Operator_ - StartIndex)
            Number2 = input.Substring(Operator_ + 1, EndIndex - Operator_ - 1)
            input = input.Remove(StartIndex, EndIndex - StartIndex).Insert(StartIndex, Multiply(CDbl(Number1), CDbl(Number2)))
        End If
        Return input
    End Function
    ''' <summary>
    ''' Unlike Multiplication, the left scan stops at any "-", which then stays in the string ahead
    ''' of the quotient: "-6/2" reads 6 and 2 and becomes "-3". A "-" straight after "/" is the
    ''' divisor's sign.
    ''' </summary>
    Private Shared Function Division(ByVal input As String) As String
        Dim StartIndex As Integer = 0
        Dim EndIndex As Integer = input.Length
        Dim Operator_ As Integer = -1
        Dim Number1 As String = ""
        Dim Number2 As String = ""
        If input.Length <> 0 Then
            Operator_ = input.IndexOf("/")
            For i As Integer = Operator_ - 1 To 0 Step -1
                If Not IsNumeric(input.Chars(i)) AndAlso input.Chars(i) <> "." Then
                    StartIndex = i + 1
                    Exit For
                End If
            Next
            For j As Integer = Operator_ + 1 To input.Length - 1
                If Not IsNumeric(input.Chars(j)) AndAlso input.Chars(j) <> "." AndAlso Not (j = Operator_ + 1 And input.Chars(j) = "-") Then
                    EndIndex = j
                    Exit For
                End If
            Next
            If StartIndex = -1 Then StartIndex = 0
            Number1 = input.Substring(StartIndex, Operator_ - StartIndex)
            Number2 = input.Substring(Operator_ + 1, EndIndex - Operator_ - 1)
            input = input.Remove(StartIndex, EndIndex - StartIndex).Insert(StartIndex, Divide(CDbl(Number1), CDbl(Number2)))
        End If
        Return input
    End Function
    ''' <summary>
    ''' Takes the first "+". The left scan stops at the first character that is neither a digit nor
    ''' ".", and a "-" there joins the left operand whatever precedes it.
    ''' </summary>
    Private Shared Function Addition(ByVal input As String) As String
        Dim StartIndex As Integer = 0
        Dim EndIndex As Integer = input.Length
        Dim Operator_ As Integer = -1
        Dim Number1 As String = ""
        Dim Number2 As String = ""
        If input.Length <> 0 Then
            Operator_ = input.IndexOf("+")
            For i As Integer = Operator_ - 1 To 0 Step -1
                If Not IsNumeric(input.Chars(i)) AndAlso input.Chars(i) <> "." Then
                    StartIndex = i + 1
                    If input.Chars(i) = "-" Then StartIndex = i
                    Exit For
                End If
            Next
            For j As Integer = Operator_ + 1 To input.Length - 1
                If Not IsNumeric(input.Chars(j)) AndAlso input.Chars(j) <> "." AndAlso Not (j = Operator_ + 1 And input.Chars(j) = "-") Then
                    EndIndex = j
                    Exit For
                End If
            Next
            If StartIndex = -1 Then StartIndex = 0
            Number1 = input.Substring(StartIndex, Operator_ - StartIndex)
            Number2 = input.Substring(Operator_ + 1, EndIndex - Operator_ - 1)
            Dim Answer As String = Add(CDbl(Number1), CDbl(Number2))
            ' The left operand takes the "-" of a subtraction before it, so a sum that is not
            ' negative keeps a "+" to stay apart from the digit there: "1-2+3" becomes "1+1".
            If Not Answer.StartsWith("-") Then Answer = "+" & Answer
            input = input.Remove(StartIndex, EndIndex - StartIndex).Insert(StartIndex, Answer)
        End If
        Return input
    End Function
    Private Shared Function Subtraction(ByVal input As String) As String
        Dim StartIndex As Integer = 0
        Dim EndIndex As Integer = input.Length
        Dim Operator_ As Integer = -1
        Dim Number1 As String = ""
        Dim Number2 As String = ""
        If input.Length <> 0 Then
            ' No "+" is left by the time this runs, so the remaining "-" characters are either
            ' signs or operators. A "-" that opens the string is the sign of the first number, so
            ' the search starts after it.
            If input.StartsWith("-") Then
                Operator_ = input.IndexOf("-", 1)
            Else
                Operator_ = input.IndexOf("-")
            End If
            For i As Integer = Operator_ - 1 To 0 Step -1
                ' The left scan walks past "-" as well, so a leading sign joins the left operand:
                ' "-5-3" reads -5 and 3 and becomes "-8".
                If Not IsNumeric(input.Chars(i)) AndAlso Not input.Chars(i) = "." And Not input.Chars(i) = "-" Then
                    StartIndex = i + 1
                    Exit For
                End If
            Next
            For j As Integer = Operator_ + 1 To input.Length - 1
                If Not IsNumeric(input.Chars(j)) AndAlso input.Chars(j) <> "." AndAlso Not (j = Operator_ + 1 And input.Chars(j) = "-") Then
                    EndIndex = j
                    Exit For
                End If
            Next
            If StartIndex = -1 Then StartIndex = 0
            Number1 = input.Substring(StartIndex, Operator_ - StartIndex)
            Number2 = input.Substring(Operator_ + 1, EndIndex - Operator_ - 1)
            input = input.Remove(StartIndex, EndIndex - StartIndex).Insert(StartIndex, Subtract(CDbl(Number1), CDbl(Number2)))
        End If
        Return input
    End Function
    ''' <summary>
    ''' The arithmetic helpers return text because each result is spliced back into the expression
    ''' string. An exponent form such as "1E-05" is written out by NormalizeOperators on the next
    ''' pass.
    ''' </summary>
    Private Shared Function Exponent(ByVal a As Double, ByVal b As Double) As String
        Return Math.Pow(a, b).ToString
    End Function
    Private Shared Function Multiply(ByVal a As Double, ByVal b As Double) As String
        Return (a * b).ToString
    End Function
    Private Shared Function Divide(ByVal a As Double, ByVal b As Double) As String
        Return (a / b).ToString
    End Function
    Private Shared Function Add(ByVal a As Double, ByVal b As Double) As String
        Return (a + b).ToString
    End Function
    Private Shared Function Subtract(ByVal a As Double, ByVal b As Double) As String
        Return (a - b).ToString
    End Function
    ''' <summary>
    ''' Rewrites the expression so the helpers see at most one sign between numbers and an explicit
    ''' "*" between adjacent groups.
    ''' </summary>
    Private Shared Function NormalizeOperators(ByVal input As String) As String
        ' A result written with an exponent, such as 1E-05 from 1/100000, is written out in digits
        ' before it is read again, so its "-" or "+" is not taken for an operator.
        input = System.Text.RegularExpressions.Regex.Replace(input, "[0-9.]+E[-+][0-9]+", Function(m) CDbl(m.Value).ToString("0." & New String("#"c, 340)))
        ' A closing bracket followed by a function name or another bracket gets an explicit "*":
        ' "(2)(3)" becomes "(2)*(3)".
        input = input.Replace(")sin", ")*sin")
        input = input.Replace(")cos", ")*cos")
        input = input.Replace(")tan", ")*tan")
        input = input.Replace(")(", ")*(")
        ' Sign pairs collapse in this fixed order, each Replace running once over the string:
        ' "---" first turns into "+-" and then into "-".
        input = input.Replace("--", "+")
        input = input.Replace("++", "+")
        input = input.Replace("-+", "-")
        input = input.Replace("+-", "-")
        ' A "+" after "*" or "/" is dropped. A "-" there is left for the operator helpers, which
        ' read it as the right operand's sign.
        input = input.Replace("*+", "*")
        input = input.Replace("/+", "/")
        ' Removing a leading "+" lets a positive result from Addition read as a plain number, so
        ' the loops in PEMDAS can end.
        If input.StartsWith("+") Then input = input.Remove(0, 1)
        Return input
    End Function
    Private Shared Function ConvertRadianstoDegrees(ByVal radians As String) As String
        Return CStr(CDbl(radians) * (180 / Math.PI))
    End Function
    ''' <summary>
    ''' Returns text because the trig helpers pass its result through CDbl; 180 degrees becomes pi.
    ''' </summary>
    Private Shared Function ConvertDegreestoRadians(ByVal degrees As String) As String
        Return CStr(CDbl(degrees) * (Math.PI / 180))
    End Function
End Class
