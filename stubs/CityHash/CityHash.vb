' Stand-in for an outside library that no package registry serves here, written from its callers
' in src/ and the published description of CityHash64 (version 1.0.3).
Namespace CityHash
    ''' <summary>
    ''' CityHash64 of a string's UTF-8 bytes, the encoding the callers read archive listings with.
    ''' Unsigned arithmetic wraps (the project sets RemoveIntegerChecks).
    ''' </summary>
    Public Class CityHash
        Private Const K0 As UInt64 = &HC3A5C85C97CB3127UL
        Private Const K1 As UInt64 = &HB492B66FBE98F273UL
        Private Const K2 As UInt64 = &H9AE16A3B2F90404FUL
        Private Const K3 As UInt64 = &HC949D7C7509E6557UL
        Private Const KMul As UInt64 = &H9DDFEA08EB382D69UL

        Public Shared Function CityHash64(ByVal TempText As String) As UInt64
            Dim S As Byte() = System.Text.Encoding.UTF8.GetBytes(TempText)
            Dim Len As Integer = S.Length
            If Len <= 16 Then Return HashLen0to16(S, Len)
            If Len <= 32 Then Return HashLen17to32(S, Len)
            If Len <= 64 Then Return HashLen33to64(S, Len)

            ' Over 64 bytes: the last 64 bytes seed the state, then every 64-byte block from the
            ' start is mixed in.
            Dim X As UInt64 = Fetch64(S, Len - 40)
            Dim Y As UInt64 = Fetch64(S, Len - 16) + Fetch64(S, Len - 56)
            Dim Z As UInt64 = HashLen16(Fetch64(S, Len - 48) + CULng(Len), Fetch64(S, Len - 24))
            Dim VFirst, VSecond, WFirst, WSecond As UInt64
            WeakHashLen32WithSeeds(S, Len - 64, CULng(Len), Z, VFirst, VSecond)
            WeakHashLen32WithSeeds(S, Len - 32, Y + K1, X, WFirst, WSecond)
            X = X * K1 + Fetch64(S, 0)
            Dim TempPos As Integer = 0
            Dim TempLeft As Integer = (Len - 1) And Not 63
            Do
                X = Rotate(X + Y + VFirst + Fetch64(S, TempPos + 8), 37) * K1
                Y = Rotate(Y + VSecond + Fetch64(S, TempPos + 48), 42) * K1
                X = X Xor WSecond
                Y += VFirst + Fetch64(S, TempPos + 40)
                Z = Rotate(Z + WFirst, 33) * K1
                WeakHashLen32WithSeeds(S, TempPos, VSecond * K1, X + WFirst, VFirst, VSecond)
                WeakHashLen32WithSeeds(S, TempPos + 32, Z + WSecond, Y + Fetch64(S, TempPos + 16), WFirst, WSecond)
                Dim TempSwap As UInt64 = Z
                Z = X
                X = TempSwap
                TempPos += 64
                TempLeft -= 64
            Loop While TempLeft <> 0
            Return HashLen16(HashLen16(VFirst, WFirst) + ShiftMix(Y) * K1 + Z, HashLen16(VSecond, WSecond) + X)
        End Function

        Private Shared Function Fetch64(ByVal S As Byte(), ByVal TempPos As Integer) As UInt64
            Return BitConverter.ToUInt64(S, TempPos)
        End Function
        Private Shared Function Fetch32(ByVal S As Byte(), ByVal TempPos As Integer) As UInt64
            Return BitConverter.ToUInt32(S, TempPos)
        End Function
        Private Shared Function Rotate(ByVal TempValue As UInt64, ByVal TempShift As Integer) As UInt64
            If TempShift = 0 Then Return TempValue
            Return (TempValue >> TempShift) Or (TempValue << (64 - TempShift))
        End Function
        Private Shared Function ShiftMix(ByVal TempValue As UInt64) As UInt64
            Return TempValue Xor (TempValue >> 47)
        End Function
        ''' <summary>Hashes 128 bits (U low, V high) down to 64.</summary>
        Private Shared Function HashLen16(ByVal U As UInt64, ByVal V As UInt64) As UInt64
            Dim A As UInt64 = (U Xor V) * KMul
            A = A Xor (A >> 47)
            Dim B As UInt64 = (V Xor A) * KMul
            B = B Xor (B >> 47)
            Return B * KMul
        End Function
        Private Shared Function HashLen0to16(ByVal S As Byte(), ByVal Len As Integer) As UInt64
            If Len > 8 Then
                Dim A As UInt64 = Fetch64(S, 0)
                Dim B As UInt64 = Fetch64(S, Len - 8)
                ' Len is 9 to 16 here, so the rotation is never by zero.
                Return HashLen16(A, Rotate(B + CULng(Len), Len)) Xor B
            End If
            If Len >= 4 Then
                Dim A As UInt64 = Fetch32(S, 0)
                Return HashLen16(CULng(Len) + (A << 3), Fetch32(S, Len - 4))
            End If
            If Len > 0 Then
                Dim Y As UInt32 = CUInt(S(0)) + (CUInt(S(Len >> 1)) << 8)
                Dim Z As UInt32 = CUInt(Len) + (CUInt(S(Len - 1)) << 2)
                Return ShiftMix((CULng(Y) * K2) Xor (CULng(Z) * K3)) * K2
            End If
            Return K2
        End Function
        Private Shared Function HashLen17to32(ByVal S As Byte(), ByVal Len As Integer) As UInt64
            Dim A As UInt64 = Fetch64(S, 0) * K1
            Dim B As UInt64 = Fetch64(S, 8)
            Dim C As UInt64 = Fetch64(S, Len - 8) * K2
            Dim D As UInt64 = Fetch64(S, Len - 16) * K0
            Return HashLen16(Rotate(A - B, 43) + Rotate(C, 30) + D, A + Rotate(B Xor K3, 20) - C + CULng(Len))
        End Function
        Private Shared Function HashLen33to64(ByVal S As Byte(), ByVal Len As Integer) As UInt64
            Dim Z As UInt64 = Fetch64(S, 24)
            Dim A As UInt64 = Fetch64(S, 0) + (CULng(Len) + Fetch64(S, Len - 16)) * K0
            Dim B As UInt64 = Rotate(A + Z, 52)
            Dim C As UInt64 = Rotate(A, 37)
            A += Fetch64(S, 8)
            C += Rotate(A, 7)
            A += Fetch64(S, 16)
            Dim VF As UInt64 = A + Z
            Dim VS As UInt64 = B + Rotate(A, 31) + C
            A = Fetch64(S, 16) + Fetch64(S, Len - 32)
            Z = Fetch64(S, Len - 8)
            B = Rotate(A + Z, 52)
            C = Rotate(A, 37)
            A += Fetch64(S, Len - 24)
            C += Rotate(A, 7)
            A += Fetch64(S, Len - 16)
            Dim WF As UInt64 = A + Z
            Dim WS As UInt64 = B + Rotate(A, 31) + C
            Dim R As UInt64 = ShiftMix((VF + WS) * K2 + (WF + VS) * K0)
            Return ShiftMix(R * K0 + VS) * K2
        End Function
        ''' <summary>
        ''' Mixes the 32 bytes at TempPos with the seeds A and B into a 16-byte result.
        ''' </summary>
        Private Shared Sub WeakHashLen32WithSeeds(ByVal S As Byte(), ByVal TempPos As Integer, ByVal A As UInt64, ByVal B As UInt64, ByRef TempFirst As UInt64, ByRef TempSecond As UInt64)
            Dim W As UInt64 = Fetch64(S, TempPos)
            Dim X As UInt64 = Fetch64(S, TempPos + 8)
            Dim Y As UInt64 = Fetch64(S, TempPos + 16)
            Dim Z As UInt64 = Fetch64(S, TempPos + 24)
            A += W
            B = Rotate(B + A + Z, 21)
            Dim C As UInt64 = A
            A += X
            A += Y
            B += Rotate(A, 44)
            TempFirst = A + Z
            TempSecond = B + C
        End Sub
    End Class
End Namespace
