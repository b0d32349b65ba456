Option Strict On

Imports System.Text

''' <summary>
''' Password-keyed byte substitution combined with a running chained sum, used for reversible byte,
''' string and hex-text encryption and for a 16-digit digest.
''' </summary>
Module Crypt

#Region "Private Functions"

    ''' <summary>
    ''' Builds a permutation of 0 to 255 from the password. With Inverse set, it returns the table
    ''' that maps each output back to its input, which DecryptByteArray needs to undo
    ''' EncryptByteArray.
    ''' </summary>
    Private Function GetKeyHashTableOfPasswort(Password As String, Inverse As Boolean) As Byte()
        'Number Array
        Dim ByteArray(0 To 255) As Byte
        'List with remaining Bytes
        Dim Remaininglist As New List(Of Byte)
        'Fill List
        For Counter = 0 To 255
            Remaininglist.Add(CByte(Counter))
        Next

        'Get Byte Array from PW
        Dim PWByteArray() As Byte = Encoding.Unicode.GetBytes(Password & "42")

        'Variablen für umcodierung setzen
        Dim ValueOfPassword As Integer = PWByteArray.Length
        Dim Counter1 As Integer
        'Umcodierung der Bytes im Array
        For Counter1 = 0 To PWByteArray.Count - 1
            ' Mod with a Double yields a Double that CInt rounds back to Integer; keeping the
            ' value under about 2^30 lets the next addition stay inside Integer range.
            ValueOfPassword = CInt((ValueOfPassword + PWByteArray(Counter1)) Mod 1073741823.5)
        Next

        Dim Counter2 As Integer

        For Counter2 = 0 To 255
            'Password value set to dynamic value of password value + array value + counter2
            ValueOfPassword = ValueOfPassword + (PWByteArray(ValueOfPassword Mod (PWByteArray.Length - 1)) + Counter2)
            ValueOfPassword = CInt(ValueOfPassword Mod 1073741823.5)

            'Reset NextByteValue
            Dim NextByteValue As Integer = ValueOfPassword

            'Get Next Key from list
            Do
                ' Probes upward from the password value for the first byte not yet used, wrapping
                ' at 256; e.g. a value of 300 tries 45, then 46 if 45 is taken. The list never
                ' empties inside the loop, so the probe ends and each byte is placed exactly once.
                NextByteValue = (NextByteValue + 1) Mod 256
            Loop While Not Remaininglist.Contains(CByte(NextByteValue))

            'Code Byte
            Remaininglist.Remove(CByte(NextByteValue))


            'Write Byte
            ByteArray(Counter2) = CByte(NextByteValue)
        Next

        If Inverse = True Then
            Dim InvByteArray(0 To 255) As Byte
            Dim Counter As Integer
            For Counter = 0 To 255
                ' If ByteArray(5) is 200, the inverse stores 5 at index 200.
                InvByteArray(ByteArray(Counter)) = CByte(Counter)
            Next
            ByteArray = InvByteArray
        End If


        Return ByteArray
    End Function

#End Region

    ''' <summary>
    ''' Works in place on the caller's array and returns that same array.
    ''' </summary>
    Public Function EncryptByteArray(ByRef DataRef() As Byte, Password As String) As Byte()
        'Get Key Table
        Dim ByteArray = GetKeyHashTableOfPasswort(Password, False)

        'Lastmodified = original lengh of string
        Dim LastModified As Integer = DataRef.Length

        Dim Counter As Integer

        For Counter = 0 To DataRef.Length - 1
            Dim Value As Integer = DataRef(Counter)

            ' Each byte is offset by the previous chained value (starting with the array length)
            ' and its index; e.g. with length 2, a first byte of 10 gives 12, which is then looked
            ' up in the table. The chain carries the value from before substitution.
            Value = (Value + LastModified + Counter) Mod 256
            LastModified = Value

            DataRef(Counter) = CByte(Value)


            'Bytetable Crypt
            DataRef(Counter) = ByteArray(DataRef(Counter))

        Next

        Return DataRef
    End Function

    Public Function DecryptByteArray(ByRef DataRef() As Byte, Password As String) As Byte()
        'Get Key Table
        Dim ByteArray = GetKeyHashTableOfPasswort(Password, True)

        'Lastmodified = original lengh of string
        Dim LastModified As Integer = DataRef.Length

        Dim Counter As Integer

        For Counter = 0 To DataRef.Length - 1

            'Bytetable Crypt
            DataRef(Counter) = ByteArray(DataRef(Counter))

            Dim Value As Integer = DataRef(Counter)
            ' VB Mod keeps the sign of the dividend, so a negative result is brought back into 0
            ' to 255; reversing the example above gives 12 - 2 - 0 = 10.
            Value = (Value - LastModified - Counter) Mod 256

            If Value < 0 Then Value += 256

            ' The chain must continue from the unsubstituted value, matching what EncryptByteArray
            ' stored in LastModified.
            LastModified = DataRef(Counter)
            DataRef(Counter) = CByte(Value)


        Next

        Return DataRef
    End Function

    Public Function EncryptString(StringToCrypt As String, Password As String) As String
        Dim StringByte() As Byte = Encoding.Unicode.GetBytes(StringToCrypt)
        StringByte = EncryptByteArray(StringByte, Password)

        Dim HexString() As Char
        ReDim HexString(StringByte.Count * 2 - 1)

        For counter = 0 To StringByte.Count - 1
            ' Each byte becomes two uppercase hex digits at position counter * 2, e.g. 10 gives
            ' "0A".
            BitConverter.ToString(StringByte, counter, 1).ToArray.CopyTo(HexString, counter * 2)
        Next
        Return New String(HexString)
    End Function

    Public Function DecryptString(CryptedString As String, Password As String) As String
        Dim StringByteArray() As Byte
        ' An odd-length input loses its last character through integer division.
        ReDim StringByteArray(CryptedString.Length \ 2 - 1)

        Try

            For counter = 0 To (CryptedString.Length \ 2 - 1)
                StringByteArray(counter) = Convert.ToByte(CryptedString.Substring(counter * 2, 2), 16)
            Next

        Catch ex As Exception

        End Try

        StringByteArray = DecryptByteArray(StringByteArray, Password)


        Return Encoding.Unicode.GetString(StringByteArray)
    End Function

    Public Function Get16DigitHashOfString(SourceString As String) As String
        Dim ByteLength As ULong = CULng(SourceString.Length)
        Dim MyByteLength As Byte()

        MyByteLength = BitConverter.GetBytes(ByteLength)

        ' The string is its own password, so the encrypted 8-byte length depends on both its
        ' length and its content.
        MyByteLength = EncryptByteArray(MyByteLength, SourceString)

        ByteLength = BitConverter.ToUInt64(MyByteLength, 0)

        ' A UInt64 can have up to 20 digits; the format pads to at least 16 and the Substring
        ' keeps the last 16, e.g. 12345 gives "0000000000012345".
        Dim Reval As String = ByteLength.ToString("0000000000000000")
        Reval = Reval.Substring(Reval.Count - 16, 16)

        Return Reval
    End Function

End Module
