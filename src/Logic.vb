Public Class Logic

    '- Base Conversion ConverT characters from base to base
    Public Shared Function BaseConversion(ByVal value As String, ByVal FromBase As String, ByVal ToBase As String) As String
        '''''  Convert Characters from one base to a different base..
        '''''  value        - source string
        '''''  FromBase     - characters base of source
        '''''  ToBase       - characters base of result
        '''''
        ''''' Description
        '''''   This Function converts value (source string) using FromBase to
        '''''   Base 10.  Then It Converts the Base 10 number to the
        '''''   corresponding value Using ToBase.

        Dim i As Double
        Dim FromBasePosition As Integer
        Dim ToBasePosition As Integer
        Dim ToBasePositionChar As String
        Dim Result As String
        Dim FromBaseChar As String
        Dim ValueLength As Integer

        '''' Convert it to base 10 TempResult
        'Looks like:
        '   TempResult = value(Baselen^ len(value)-1))
        '  + value1st{from left} * Baselen ^ (len(value)-2)
        '  + value2nd{from left} * Baselen ^ (len(value)-3) + ...

        i = 0
        ' Walks from the rightmost character. Each digit's value is its position in FromBase,
        ' found case-sensitively, and a repeated character counts at its first position.
        ' Example: "1A" with FromBase "0123456789ABCDEF" gives 10 + 1*16 = 26.
        For ValueLength = value.Length - 1 To 0 Step -1
            FromBaseChar = value.Substring(ValueLength, 1)
            FromBasePosition = FromBase.IndexOf(FromBaseChar)
            If FromBasePosition = -1 Then
                ' Any character missing from FromBase aborts the whole conversion.
                Return "#Error: Invalid Format"
            Else
                Dim RelativeValueLengthFromLeft As Integer
                ' Place counted from the right, starting at 1 for the last character, so the
                ' exponent below is this minus one.
                RelativeValueLengthFromLeft = value.Length - 1 - ValueLength + 1
                i = i + FromBasePosition * Math.Pow(FromBase.Length, RelativeValueLengthFromLeft - 1)
                ' Once the sum reaches infinity it exceeds Double.MaxValue, which triggers
                ' this message.
                If i > Double.MaxValue Then
                    Return "#Error: Overflow"
                End If
            End If
        Next


        ''''  Convert to ToBase
        Result = ""
        ' A zero value, or an empty input, returns an empty string. Example: 26 with ToBase
        ' "01" gives "11010".
        While i <> 0
            ' Remainder computed with Floor because i is a Double, not an Integer.
            ToBasePosition = CInt(i - Math.Floor(i / ToBase.Length) * ToBase.Length)
            ToBasePositionChar = ToBase.Substring(ToBasePosition, 1)
            Result = ToBasePositionChar + Result
            i = Math.Floor(i / ToBase.Length)
        End While

        Return Result

    End Function

End Class
