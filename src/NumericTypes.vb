' Represents numbers as small holder objects (signed and unsigned 64-bit, signed 32-bit, Single
' and Double) over a common base, each storing one value and converting it to the other primitive
' types. The shared arithmetic, comparison and bitwise functions read two INumber operands as
' Long, ULong or Single, depending on isUnsigned, and return a new holder without calling SetValue
' on the operands. The integer Add, Subtract and Multiply reinterpret bit patterns between Long
' and ULong, and either wrap modulo 2^64 or use Visual Basic's own operators, depending on
' checkOverflow. Both Compare functions return an Int32Value of 2, 8 or 1. Conversions a holder
' does not override fall back to Convert on its boxed value.
Partial Public Class NumericTypes

    ' Runs the hidden body with this id. Those bodies are not in this program, so Execute finds
    ' none: it returns Nothing and does nothing else.
    Public Function Execute(args As Object(), id As Integer) As Object
        Return Nothing
    End Function

    Partial Private NotInheritable Class Int64Value
        Inherits NumericBase

        ''' <summary>
        ''' Holds the number as a two's complement Long; unsigned readings (ToUInt64, ToUnsigned,
        ''' the isUnsigned branches) reinterpret these same 64 bits rather than convert the value,
        ''' so -1 reads as 18446744073709551615.
        ''' </summary>
        Private _number As Long

        ''' <summary>
        ''' The result is always stored back as a Long bit pattern in a new Int64Value. With
        ''' checkOverflow False the product wraps modulo 2^64, so Long.MaxValue * 2 gives 2^64 - 2,
        ''' which reads as -2. With checkOverflow True the plain operator is used, which throws
        ''' OverflowException on an out-of-range product when integer overflow checks are on.
        ''' </summary>
        Public Shared Function Multiply(left As INumber, right As INumber, checkOverflow As Boolean, isUnsigned As Boolean) As INumber
            Dim result As Long
            If isUnsigned Then
                Dim leftNumber As ULong = left.ToUInt64()
                Dim rightNumber As ULong = right.ToUInt64()
                If Not checkOverflow Then
                    result = FromBits(MultiplyWrapped(leftNumber, rightNumber))
                Else
                    ' The product must fit ULong, but FromBits then lets results above
                    ' Long.MaxValue through as negative Longs instead of failing.
                    result = FromBits(leftNumber * rightNumber)
                End If
            Else
                Dim leftNumber As Long = left.ToInt642()
                Dim rightNumber As Long = right.ToInt642()
                If Not checkOverflow Then
                    ' Signed and unsigned multiplication give the same low 64 bits, so wrapping on
                    ' the bit patterns yields the correct signed product: -1 * 3 becomes (2^64 -
                    ' 1) * 3 mod 2^64 = 2^64 - 3, which FromBits reads as -3.
                    result = FromBits(MultiplyWrapped(ToBits(leftNumber), ToBits(rightNumber)))
                Else
                    result = leftNumber * rightNumber
                End If
            End If
            Return New Int64Value(result)
        End Function

        ''' <summary>
        ''' Exclusive or works on raw bits, so the signed reading serves signed and unsigned
        ''' operands alike.
        ''' </summary>
        Public Shared Function [Xor](left As INumber, right As INumber) As INumber
            Dim leftNumber As Long = left.ToInt642()
            Dim rightNumber As Long = right.ToInt642()
            Return New Int64Value(leftNumber Xor rightNumber)
        End Function

        ''' <summary>
        ''' The signed branch truncates toward zero (-7 \ 2 = -3), and Long.MinValue \ -1 throws
        ''' OverflowException there. A zero divisor throws DivideByZeroException in either branch.
        ''' </summary>
        Public Shared Function Divide(left As INumber, right As INumber, isUnsigned As Boolean) As INumber
            Dim result As Long
            If isUnsigned Then
                Dim leftNumber As ULong = left.ToUInt64()
                Dim rightNumber As ULong = right.ToUInt64()
                ' The bit patterns are divided as ULong: -2 read unsigned is 2^64 - 2, and halving
                ' it gives 2^63 - 1, which is Long.MaxValue.
                result = FromBits(leftNumber \ rightNumber)
            Else
                Dim leftNumber As Long = left.ToInt642()
                Dim rightNumber As Long = right.ToInt642()
                result = leftNumber \ rightNumber
            End If
            Return New Int64Value(result)
        End Function

        ''' <summary>
        ''' With 4-byte pointers only the low 32 bits are kept so the value fits a 32-bit UIntPtr;
        ''' -1 becomes &amp;HFFFFFFFF. With wider pointers the full bit pattern is passed on.
        ''' </summary>
        Public Overrides Function ToUIntPtr() As UIntPtr
            Dim result As Long
            If UIntPtr.Size <> 4 Then
                result = _number
            Else
                result = _number And &HFFFFFFFFL
            End If
            Return New UIntPtr(ToBits(result))
        End Function

        ''' <summary>
        ''' The implicit widening can lose low bits above 2^53, so 2^53 + 1 comes back as 2^53.
        ''' </summary>
        Public Overrides Function ToDouble() As Double
            Return _number
        End Function

        Public Overrides Function ToInt642() As Long
            Return _number
        End Function

        ''' <summary>
        ''' In the signed branch the result takes the sign of the left operand (-7 Mod 2 = -1). The
        ''' unsigned branch returns early with the remainder of the bit patterns. A zero divisor
        ''' throws DivideByZeroException.
        ''' </summary>
        Public Shared Function Remainder(left As INumber, right As INumber, isUnsigned As Boolean) As INumber
            If isUnsigned Then
                Dim leftNumber As ULong = left.ToUInt64()
                Dim rightNumber As ULong = right.ToUInt64()
                Return New Int64Value(FromBits(leftNumber Mod rightNumber))
            End If
            Dim leftSigned As Long = left.ToInt642()
            Dim rightSigned As Long = right.ToInt642()
            Return New Int64Value(leftSigned Mod rightSigned)
        End Function

        ''' <summary>
        ''' Convert.ToInt64 accepts any IConvertible. Fractions are rounded to nearest with halves
        ''' to even (2.5 gives 2), and out-of-range input throws OverflowException.
        ''' </summary>
        Public Overrides Sub SetValue(value As Object)
            _number = Convert.ToInt64(value)
        End Sub

        ''' <summary>
        ''' Flipping all 64 bits gives -x - 1 in two's complement, so 5 becomes -6.
        ''' </summary>
        Public Shared Function BitwiseNot(operand As INumber) As INumber
            Return New Int64Value(Not operand.ToInt642())
        End Function

        ''' <summary>
        ''' Any nonzero bit pattern, negative ones included, is True.
        ''' </summary>
        Public Overrides Function ToBoolean() As Boolean
            Return _number <> 0L
        End Function

        ''' <summary>
        ''' Keeps only the low 16 bits, wrapping instead of throwing: 70000 becomes 70000 - 65536 =
        ''' 4464.
        ''' </summary>
        Public Overrides Function ToUInt16() As UShort
            Return CUShort(_number And &HFFFFL)
        End Function

        ''' <summary>
        ''' Keeps the low 32 bits, so -1 becomes 4294967295.
        ''' </summary>
        Public Overrides Function ToUInt32() As UInteger
            Return CUInt(_number And &HFFFFFFFFL)
        End Function

        ''' <summary>
        ''' Keeps the low 8 bits: 300 becomes 44.
        ''' </summary>
        Public Overrides Function ToByte() As Byte
            Return CByte(_number And &HFFL)
        End Function

        ''' <summary>
        ''' Same shape as Multiply. Unchecked, Long.MaxValue + 1 wraps to Long.MinValue. Checked
        ''' unsigned, the sum must fit ULong and is then reinterpreted as a Long.
        ''' </summary>
        Public Shared Function Add(left As INumber, right As INumber, checkOverflow As Boolean, isUnsigned As Boolean) As INumber
            Dim result As Long
            If isUnsigned Then
                Dim leftNumber As ULong = left.ToUInt64()
                Dim rightNumber As ULong = right.ToUInt64()
                If Not checkOverflow Then
                    result = FromBits(AddWrapped(leftNumber, rightNumber))
                Else
                    result = FromBits(leftNumber + rightNumber)
                End If
            Else
                Dim leftNumber As Long = left.ToInt642()
                Dim rightNumber As Long = right.ToInt642()
                If Not checkOverflow Then
                    result = FromBits(AddWrapped(ToBits(leftNumber), ToBits(rightNumber)))
                Else
                    result = leftNumber + rightNumber
                End If
            End If
            Return New Int64Value(result)
        End Function

        ''' <summary>
        ''' Matches what the base would get from Convert.GetTypeCode on the boxed Long, without
        ''' boxing.
        ''' </summary>
        Public Overrides Function GetTypeCode() As TypeCode
            Return TypeCode.Int64
        End Function

        ''' <summary>
        ''' Gives 2 when the operands are equal, 8 when left is smaller and 1 when left is larger.
        ''' Equality is tested first, so the &lt;= test acts as strict less-than. The reading
        ''' matters: -1 against 1 gives 8 when signed, but 1 when unsigned, because -1's bits read
        ''' as ULong.MaxValue.
        ''' </summary>
        Public Shared Function Compare(left As INumber, right As INumber, isUnsigned As Boolean) As INumber
            Dim result As Integer
            If isUnsigned Then
                Dim leftNumber As ULong = left.ToUInt64()
                Dim rightNumber As ULong = right.ToUInt64()
                If leftNumber = rightNumber Then
                    result = 2
                ElseIf leftNumber <= rightNumber Then
                    result = 8
                Else
                    result = 1
                End If
            Else
                Dim leftNumber As Long = left.ToInt642()
                Dim rightNumber As Long = right.ToInt642()
                If leftNumber = rightNumber Then
                    result = 2
                ElseIf leftNumber <= rightNumber Then
                    result = 8
                Else
                    result = 1
                End If
            End If
            Return New Int32Value(result)
        End Function

        ''' <summary>
        ''' With 4-byte pointers the low 32 bits are sign-extended, by flipping the sign bit and
        ''' subtracting it back, so the constructor gets a value in Int32 range: &amp;H180000000
        ''' keeps &amp;H80000000, which Xor turns to 0, and the subtraction gives -2147483648. For 5
        ''' the steps are &amp;H80000005 - &amp;H80000000 = 5.
        ''' </summary>
        Public Overrides Function ToIntPtr() As IntPtr
            Dim result As Long
            If IntPtr.Size = 4 Then
                result = ((_number And &HFFFFFFFFL) Xor &H80000000L) - &H80000000L
            Else
                result = _number
            End If
            Return New IntPtr(result)
        End Function

        ''' <summary>
        ''' SingleValue arithmetic uses this to read an Int64Value as unsigned, so -1 becomes about
        ''' 1.8446744E+19 once converted to Single.
        ''' </summary>
        Public Overrides Function ToUnsigned() As INumber
            Return New UInt64Value(ToBits(_number))
        End Function

        ''' <summary>
        ''' The low 16 bits become a UTF-16 code unit, so 65601 (65536 + 65) gives "A".
        ''' </summary>
        Public Overrides Function ToChar() As Char
            Return ChrW(CInt(_number And &HFFFFL))
        End Function

        ''' <summary>
        ''' Computes 0 - x modulo 2^64 with no overflow check. 5 becomes 2^64 - 5, which reads as
        ''' -5, and Long.MinValue negates to itself instead of throwing.
        ''' </summary>
        Public Shared Function Negate(operand As INumber) As INumber
            Dim number As Long = operand.ToInt642()
            Return New Int64Value(FromBits(SubtractWrapped(0UL, ToBits(number))))
        End Function

        ''' <summary>
        ''' A plain reinterpretation with no range check, so negative values come back above
        ''' Long.MaxValue.
        ''' </summary>
        Public Overrides Function ToUInt64() As ULong
            Return ToBits(_number)
        End Function

        ''' <summary>
        ''' The copy gets its own value, so SetValue on it leaves this holder unchanged.
        ''' </summary>
        Public Overrides Function Duplicate() As INumber
            Return New Int64Value(_number)
        End Function

        ''' <summary>
        ''' Unchecked, Long.MinValue - 1 wraps to Long.MaxValue. Checked unsigned, 1 - 2 throws
        ''' OverflowException when integer overflow checks are on.
        ''' </summary>
        Public Shared Function Subtract(left As INumber, right As INumber, checkOverflow As Boolean, isUnsigned As Boolean) As INumber
            Dim result As Long
            If isUnsigned Then
                Dim leftNumber As ULong = left.ToUInt64()
                Dim rightNumber As ULong = right.ToUInt64()
                If Not checkOverflow Then
                    result = FromBits(SubtractWrapped(leftNumber, rightNumber))
                Else
                    result = FromBits(leftNumber - rightNumber)
                End If
            Else
                Dim leftNumber As Long = left.ToInt642()
                Dim rightNumber As Long = right.ToInt642()
                If Not checkOverflow Then
                    result = FromBits(SubtractWrapped(ToBits(leftNumber), ToBits(rightNumber)))
                Else
                    result = leftNumber - rightNumber
                End If
            End If
            Return New Int64Value(result)
        End Function

        ''' <summary>
        ''' Sign-extends the low 8 bits: 200 is &amp;HC8, Xor &amp;H80 gives &amp;H48 = 72, and 72 -
        ''' 128 = -56. The result always lies in SByte range, so CSByte cannot throw.
        ''' </summary>
        Public Overrides Function ToSByte() As SByte
            Return CSByte(((_number And &HFFL) Xor &H80L) - &H80L)
        End Function

        ''' <summary>
        ''' The boxed Long feeds the base conversions this class does not override, such as
        ''' ToSingle.
        ''' </summary>
        Public Overrides Function GetValue() As Object
            Return _number
        End Function

        ''' <summary>
        ''' Works on raw bits like Xor, so one reading serves both signednesses.
        ''' </summary>
        Public Shared Function BitwiseOr(left As INumber, right As INumber) As INumber
            Dim leftNumber As Long = left.ToInt642()
            Dim rightNumber As Long = right.ToInt642()
            Return New Int64Value(leftNumber Or rightNumber)
        End Function

        ''' <summary>
        ''' Sign-extends the low 32 bits the same way as ToIntPtr: &amp;HFFFFFFFF gives
        ''' &amp;H7FFFFFFF - &amp;H80000000 = -1.
        ''' </summary>
        Public Overrides Function ToInt322() As Integer
            Return CInt(((_number And &HFFFFFFFFL) Xor &H80000000L) - &H80000000L)
        End Function

        ''' <summary>
        ''' &amp;H18000 keeps &amp;H8000, which Xor turns to 0, and 0 - &amp;H8000 = -32768.
        ''' </summary>
        Public Overrides Function ToInt16() As Short
            Return CShort(((_number And &HFFFFL) Xor &H8000L) - &H8000L)
        End Function

        Public Sub New(number As Long)
            _number = number
        End Sub

        ' Reinterprets the bits of a signed value as unsigned.
        Private Shared Function ToBits(number As Long) As ULong
            ' The bytes are written and read back in the same BitConverter order, so the bit
            ' pattern survives on any endianness, and no range check fires as it would in CULng of
            ' a negative value.
            Return BitConverter.ToUInt64(BitConverter.GetBytes(number), 0)
        End Function

        ' Reinterprets the bits of an unsigned value as signed.
        Private Shared Function FromBits(bits As ULong) As Long
            ' ULong values above Long.MaxValue become negative: 2^63 gives Long.MinValue.
            Return BitConverter.ToInt64(BitConverter.GetBytes(bits), 0)
        End Function

        ' Adds modulo 2^64 without an overflow check.
        Private Shared Function AddWrapped(x As ULong, y As ULong) As ULong
            ' The test y > MaxValue - x means exactly that x + y exceeds MaxValue, checked without
            ' overflowing. Then x + y - 2^64 is written as y - (MaxValue - x) - 1: x = MaxValue
            ' and y = 2 gives 2 - 0 - 1 = 1.
            If y > ULong.MaxValue - x Then
                Return y - (ULong.MaxValue - x) - 1UL
            End If
            Return x + y
        End Function

        ' Subtracts modulo 2^64 without an overflow check.
        Private Shared Function SubtractWrapped(x As ULong, y As ULong) As ULong
            ' When y > x the true difference is negative. 2^64 - (y - x) is written as MaxValue -
            ' (y - x) + 1 to stay in range, so 1 - 3 gives MaxValue - 2 + 1 = 2^64 - 2.
            If y > x Then
                Return ULong.MaxValue - (y - x) + 1UL
            End If
            Return x - y
        End Function

        ' Multiplies modulo 2^64 without an overflow check.
        Private Shared Function MultiplyWrapped(x As ULong, y As ULong) As ULong
            ' Each 32-bit half-product fits ULong. xHigh * yHigh would land at bit 64 or above, so
            ' it is left out. The cross products count only in their low 32 bits once shifted,
            ' hence the masks, and the shift drops the carry bit of their sum. With x = y = 2^32 +
            ' 1: cross = 2, xLow * yLow = 1, and the result is 2^33 + 1.
            Dim xLow As ULong = x And &HFFFFFFFFUL
            Dim xHigh As ULong = x >> 32
            Dim yLow As ULong = y And &HFFFFFFFFUL
            Dim yHigh As ULong = y >> 32
            Dim cross As ULong = ((xHigh * yLow) And &HFFFFFFFFUL) + ((xLow * yHigh) And &HFFFFFFFFUL)
            Return AddWrapped(xLow * yLow, cross << 32)
        End Function

    End Class

    Partial Private NotInheritable Class SingleValue
        Inherits NumericBase

        ''' <summary>
        ''' Holds the value as a single-precision float; the integral readings below truncate it.
        ''' </summary>
        Private _number As Single

        ''' <summary>
        ''' Fix truncates toward zero first, because Visual Basic's CUShort, CInt and similar round
        ''' to nearest (halves to even); so 65.9 gives "A", and -2.7 would become -2 rather than -3.
        ''' Out-of-range values and NaN make these conversions throw OverflowException, unlike
        ''' Int64Value's masking.
        ''' </summary>
        Public Overrides Function ToChar() As Char
            Return ChrW(CUShort(Fix(_number)))
        End Function

        ''' <summary>
        ''' With 4-byte pointers CUInt confines the value to UInteger range, so larger values throw
        ''' rather than being cut. IntPtr.Size equals UIntPtr.Size, so the test matches
        ''' Int64Value's.
        ''' </summary>
        Public Overrides Function ToUIntPtr() As UIntPtr
            Dim result As ULong
            If IntPtr.Size <> 4 Then
                result = CULng(Fix(_number))
            Else
                result = CUInt(Fix(_number))
            End If
            Return New UIntPtr(result)
        End Function

        ''' <summary>
        ''' isUnsigned only changes how operands are read: an Int64Value becomes its unsigned bit
        ''' reading through ToUnsigned, while the other holders return themselves. Float division
        ''' does not throw: 1 / 0 gives positive infinity and 0 / 0 gives NaN.
        ''' </summary>
        Public Shared Function Divide(left As INumber, right As INumber, isUnsigned As Boolean) As INumber
            Dim leftOperand As INumber
            If Not isUnsigned Then
                leftOperand = left
            Else
                leftOperand = left.ToUnsigned()
            End If
            Dim leftNumber As Single = leftOperand.ToSingle()
            Dim rightOperand As INumber
            If Not isUnsigned Then
                rightOperand = right
            Else
                rightOperand = right.ToUnsigned()
            End If
            Dim rightNumber As Single = rightOperand.ToSingle()
            Return New SingleValue(leftNumber / rightNumber)
        End Function

        ''' <summary>
        ''' Fix(-0.5) is 0 and converts, but -1.5 truncates to -1 and throws OverflowException.
        ''' </summary>
        Public Overrides Function ToByte() As Byte
            Return CByte(Fix(_number))
        End Function

        Public Overrides Sub SetValue(value As Object)
            _number = Convert.ToSingle(value)
        End Sub

        ''' <summary>
        ''' Convert.ToBoolean is True for any nonzero value, NaN included.
        ''' </summary>
        Public Overrides Function ToBoolean() As Boolean
            Return Convert.ToBoolean(_number)
        End Function

        ''' <summary>
        ''' Uses the same codes as Int64Value.Compare: 2, 8 or 1. With NaN on either side the result
        ''' is 8, because NaN is neither equal to nor greater than anything. -0 and 0 give 2.
        ''' </summary>
        Public Shared Function Compare(left As INumber, right As INumber, isUnsigned As Boolean) As INumber
            Dim leftOperand As INumber
            If Not isUnsigned Then
                leftOperand = left
            Else
                leftOperand = left.ToUnsigned()
            End If
            Dim leftNumber As Single = leftOperand.ToSingle()
            Dim rightOperand As INumber
            If Not isUnsigned Then
                rightOperand = right
            Else
                rightOperand = right.ToUnsigned()
            End If
            Dim rightNumber As Single = rightOperand.ToSingle()
            Dim result As Integer
            If leftNumber <> rightNumber Then
                If Not (leftNumber > rightNumber) Then
                    result = 8
                Else
                    result = 1
                End If
            Else
                result = 2
            End If
            Return New Int32Value(result)
        End Function

        ''' <summary>
        ''' The product is rounded to Single, and a product beyond Single range becomes infinity
        ''' rather than raising an exception.
        ''' </summary>
        Public Shared Function Multiply(left As INumber, right As INumber, checkOverflow As Boolean, isUnsigned As Boolean) As INumber
            Dim leftOperand As INumber
            If Not isUnsigned Then
                leftOperand = left
            Else
                leftOperand = left.ToUnsigned()
            End If
            Dim leftNumber As Single = leftOperand.ToSingle()
            Dim rightOperand As INumber
            If Not isUnsigned Then
                rightOperand = right
            Else
                rightOperand = right.ToUnsigned()
            End If
            Dim rightNumber As Single = rightOperand.ToSingle()
            Return New SingleValue(leftNumber * rightNumber)
        End Function

        Public Overrides Function ToSByte() As SByte
            Return CSByte(Fix(_number))
        End Function

        Public Overrides Function ToUInt32() As UInteger
            Return CUInt(Fix(_number))
        End Function

        Public Overrides Function ToDouble() As Double
            Return _number
        End Function

        ''' <summary>
        ''' Operands lose precision before subtracting: an Int64Value of 16777217 (2^24 + 1) reads
        ''' as 16777216, so subtracting 16777216 gives 0.
        ''' </summary>
        Public Shared Function Subtract(left As INumber, right As INumber, checkOverflow As Boolean, isUnsigned As Boolean) As INumber
            Dim leftOperand As INumber
            If Not isUnsigned Then
                leftOperand = left
            Else
                leftOperand = left.ToUnsigned()
            End If
            Dim leftNumber As Single = leftOperand.ToSingle()
            Dim rightOperand As INumber
            If Not isUnsigned Then
                rightOperand = right
            Else
                rightOperand = right.ToUnsigned()
            End If
            Dim rightNumber As Single = rightOperand.ToSingle()
            Return New SingleValue(leftNumber - rightNumber)
        End Function

        Public Overrides Function GetValue() As Object
            Return _number
        End Function

        Public Overrides Function GetTypeCode() As TypeCode
            Return TypeCode.Single
        End Function

        ''' <summary>
        ''' Truncation lets -0.9 pass as 0, but -1.5 becomes -1 and throws OverflowException.
        ''' </summary>
        Public Overrides Function ToUInt64() As ULong
            Return CULng(Fix(_number))
        End Function

        ''' <summary>
        ''' With isUnsigned, an Int32Value of -1 stays -1, because its ToUnsigned returns itself,
        ''' while an Int64Value of -1 becomes about 1.8446744E+19.
        ''' </summary>
        Public Shared Function Add(left As INumber, right As INumber, checkOverflow As Boolean, isUnsigned As Boolean) As INumber
            Dim leftOperand As INumber
            If Not isUnsigned Then
                leftOperand = left
            Else
                leftOperand = left.ToUnsigned()
            End If
            Dim leftNumber As Single = leftOperand.ToSingle()
            Dim rightOperand As INumber
            If Not isUnsigned Then
                rightOperand = right
            Else
                rightOperand = right.ToUnsigned()
            End If
            Dim rightNumber As Single = rightOperand.ToSingle()
            Return New SingleValue(leftNumber + rightNumber)
        End Function

        Public Overrides Function ToInt642() As Long
            Return CLng(Fix(_number))
        End Function

        ''' <summary>
        ''' With 4-byte pointers the value must fit Integer range or CInt throws, and the result is
        ''' then widened back to Long for the constructor.
        ''' </summary>
        Public Overrides Function ToIntPtr() As IntPtr
            Dim result As Long
            If IntPtr.Size <> 4 Then
                result = CLng(Fix(_number))
            Else
                result = CInt(Fix(_number))
            End If
            Return New IntPtr(result)
        End Function

        Public Overrides Function ToInt322() As Integer
            Return CInt(Fix(_number))
        End Function

        Public Overrides Function ToUInt16() As UShort
            Return CUShort(Fix(_number))
        End Function

        Public Overrides Function ToInt16() As Short
            Return CShort(Fix(_number))
        End Function

        Public Overrides Function Duplicate() As INumber
            Return New SingleValue(_number)
        End Function

        Public Overrides Function ToSingle() As Single
            Return _number
        End Function

        ''' <summary>
        ''' Reads the operand through ToSingle, so any holder works. The sign is flipped: 0 becomes
        ''' -0, and NaN stays NaN.
        ''' </summary>
        Public Shared Function Negate(operand As INumber) As INumber
            Dim number As Single = operand.ToSingle()
            Return New SingleValue(-number)
        End Function

        Public Sub New(number As Single)
            _number = number
        End Sub

    End Class

    Partial Private NotInheritable Class DoubleValue
        Inherits NumericBase

        ''' <summary>
        ''' Integral readings truncate with Fix and throw when out of range, as in SingleValue.
        ''' ToSingle and ToIntPtr come from the base, so the former narrows with rounding and the
        ''' latter goes through ToInt642.
        ''' </summary>
        Private _number As Double

        Public Overrides Function ToSByte() As SByte
            Return CSByte(Fix(_number))
        End Function

        Public Overrides Function ToChar() As Char
            Return ChrW(CUShort(Fix(_number)))
        End Function

        Public Overrides Function Duplicate() As INumber
            Return New DoubleValue(_number)
        End Function

        Public Shared Function Negate(operand As INumber) As INumber
            Dim number As Double = operand.ToDouble()
            Return New DoubleValue(-number)
        End Function

        ''' <summary>
        ''' The same scheme as SingleValue.ToUIntPtr: the range is limited to UInteger on 4-byte
        ''' pointers.
        ''' </summary>
        Public Overrides Function ToUIntPtr() As UIntPtr
            Dim result As ULong
            If IntPtr.Size <> 4 Then
                result = CULng(Fix(_number))
            Else
                result = CUInt(Fix(_number))
            End If
            Return New UIntPtr(result)
        End Function

        Public Overrides Function ToUInt32() As UInteger
            Return CUInt(Fix(_number))
        End Function

        Public Overrides Function ToInt16() As Short
            Return CShort(Fix(_number))
        End Function

        Public Overrides Function ToUInt16() As UShort
            Return CUShort(Fix(_number))
        End Function

        Public Overrides Function ToInt642() As Long
            Return CLng(Fix(_number))
        End Function

        Public Overrides Function ToInt322() As Integer
            Return CInt(Fix(_number))
        End Function

        Public Overrides Function ToBoolean() As Boolean
            Return Convert.ToBoolean(_number)
        End Function

        Public Overrides Function ToDouble() As Double
            Return _number
        End Function

        Public Overrides Function ToByte() As Byte
            Return CByte(Fix(_number))
        End Function

        Public Overrides Function ToUInt64() As ULong
            Return CULng(Fix(_number))
        End Function

        Public Overrides Function GetValue() As Object
            Return _number
        End Function

        Public Overrides Sub SetValue(value As Object)
            _number = Convert.ToDouble(value)
        End Sub

        Public Sub New(number As Double)
            _number = number
        End Sub

    End Class

    Partial Private NotInheritable Class Int32Value
        Inherits NumericBase

        ''' <summary>
        ''' Holds a signed 32-bit value, such as the result codes of Compare.
        ''' </summary>
        Private _number As Integer

        ''' <summary>
        ''' All of this holder's conversions come from NumericBase through Convert on this boxed
        ''' Integer, so they check ranges: ToByte of 300 throws OverflowException, where Int64Value
        ''' would keep 44.
        ''' </summary>
        Public Overrides Function GetValue() As Object
            Return _number
        End Function

        Public Overrides Sub SetValue(value As Object)
            _number = Convert.ToInt32(value)
        End Sub

        Public Overrides Function Duplicate() As INumber
            Return New Int32Value(_number)
        End Function

        Public Sub New(number As Integer)
            _number = number
        End Sub

    End Class

    Partial Private NotInheritable Class UInt64Value
        Inherits NumericBase

        ''' <summary>
        ''' Holds an unsigned 64-bit value, such as Int64Value.ToUnsigned gives.
        ''' </summary>
        Private _number As ULong

        Public Overrides Function GetValue() As Object
            Return _number
        End Function

        Public Overrides Sub SetValue(value As Object)
            _number = Convert.ToUInt64(value)
        End Sub

        Public Overrides Function Duplicate() As INumber
            Return New UInt64Value(_number)
        End Function

        Public Sub New(number As ULong)
            _number = number
        End Sub

    End Class

    ''' <summary>
    ''' These are the only readings the shared arithmetic takes from its operands; NumericBase
    ''' implements them, so any holder can be passed as an operand.
    ''' </summary>
    Private Interface INumber
        Function ToInt642() As Long
        Function ToUInt64() As ULong
        Function ToUnsigned() As INumber
        Function ToDouble() As Double
        Function ToSingle() As Single
    End Interface

    Private MustInherit Class NumericBase
        Implements INumber

        ''' <summary>
        ''' The common base of the number holders. Each holder keeps its own value; a conversion
        ''' that a holder does not override goes through Convert on GetValue.
        ''' </summary>
        Public MustOverride Function GetValue() As Object

        Public MustOverride Sub SetValue(value As Object)

        Public MustOverride Function Duplicate() As INumber

        ''' <summary>
        ''' Follows the boxed value, so Int32Value reports Int32, UInt64Value reports UInt64 and
        ''' DoubleValue reports Double.
        ''' </summary>
        Public Overridable Function GetTypeCode() As TypeCode
            Return Convert.GetTypeCode(GetValue())
        End Function

        Public Overridable Function ToBoolean() As Boolean
            Return Convert.ToBoolean(GetValue())
        End Function

        Public Overridable Function ToByte() As Byte
            Return Convert.ToByte(GetValue())
        End Function

        Public Overridable Function ToSByte() As SByte
            Return Convert.ToSByte(GetValue())
        End Function

        Public Overridable Function ToChar() As Char
            Return Convert.ToChar(GetValue())
        End Function

        Public Overridable Function ToInt16() As Short
            Return Convert.ToInt16(GetValue())
        End Function

        Public Overridable Function ToUInt16() As UShort
            Return Convert.ToUInt16(GetValue())
        End Function

        Public Overridable Function ToInt322() As Integer
            Return Convert.ToInt32(GetValue())
        End Function

        Public Overridable Function ToUInt32() As UInteger
            Return Convert.ToUInt32(GetValue())
        End Function

        Public Overridable Function ToInt642() As Long Implements INumber.ToInt642
            Return Convert.ToInt64(GetValue())
        End Function

        Public Overridable Function ToUInt64() As ULong Implements INumber.ToUInt64
            Return Convert.ToUInt64(GetValue())
        End Function

        ''' <summary>
        ''' With 4-byte pointers the IntPtr constructor throws OverflowException for a Long outside
        ''' Int32 range.
        ''' </summary>
        Public Overridable Function ToIntPtr() As IntPtr
            Return New IntPtr(ToInt642())
        End Function

        ''' <summary>
        ''' With 4-byte pointers the UIntPtr constructor throws OverflowException for values above
        ''' UInteger.MaxValue.
        ''' </summary>
        Public Overridable Function ToUIntPtr() As UIntPtr
            Return New UIntPtr(ToUInt64())
        End Function

        Public Overridable Function ToSingle() As Single Implements INumber.ToSingle
            Return Convert.ToSingle(GetValue())
        End Function

        Public Overridable Function ToDouble() As Double Implements INumber.ToDouble
            Return Convert.ToDouble(GetValue())
        End Function

        Public Overridable Function ToUnsigned() As INumber Implements INumber.ToUnsigned
            ' Only Int64Value has an unsigned reading of its bits; other holders give themselves.
            Return Me
        End Function

    End Class

End Class
