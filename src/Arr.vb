''' <summary>
''' Holds a Double array in field A and provides mostly shared helpers that build, copy, slice and
''' combine one-dimensional arrays element by element, plus sums, extremes and a dot product. Most
''' functions allocate a fresh result sized from the input's upper bound and leave their arguments
''' unchanged. The Eq, Copy, Dbl_Eq, Int_Eq and Set_Cols subs instead rebind or grow a ByRef array
''' owned by the caller. Operations on two arrays require equal lengths and throw ArgumentException
''' otherwise. Arr2Str turns an array into wrapped text lines through Util.dFormat.
''' </summary>
Public Class Arr

      ''' <summary>
      ''' Backing array for instance use. The parameterless constructor leaves it Nothing, and the
      ''' instance Eq overloads replace it rather than resizing it in place.
      ''' </summary>
      Public A() As Double

      '=============================================================
      ' Arr  Constructors
      '=============================================================
      Public Sub New()
      End Sub

      Public Sub New(Length As Integer)
         ' ReDim takes an upper bound, not a count, so New(3) gives four zeroed elements at
         ' indices 0 to 3.
         ReDim A(Length)
      End Sub

      Public Sub New(ByRef Array() As Double)
         Dim i As Integer
         ' Sizes A to the caller's upper bound and copies each element, so later writes to the
         ' caller's array do not reach A.
         ReDim A(UBound(Array))
         For i = 0 To Array.Length - 1 : A(i) = Array(i) : Next i
      End Sub

      Public Sub New(ByRef V As Arr)
         Dim i As Integer
         ' Same element copy as the array constructor, taken from another Arr's A, so the two
         ' instances then hold separate arrays.
         ReDim Me.A(UBound(V.A))
         For i = 0 To UBound(V.A) : Me.A(i) = V.A(i) : Next i
      End Sub

      '=============================================================
      ' EQ   Array=Array  EqualArray   Copy from one to other 
      '      Array Dimension as needed
      '=============================================================
      Public Shared Sub Eq(ByRef Set_Dbl() As Double, ByRef From_Dbl() As Double)
         ReDim Set_Dbl(UBound(From_Dbl))
         ' Array assignment copies the reference. After this, Set_Dbl and From_Dbl name the same
         ' array, and a write through one is seen through the other; Copy gives an independent
         ' array instead.
         Set_Dbl = From_Dbl
      End Sub

      Public Sub Eq(ByRef From_Arr As Arr)
         ReDim A(UBound(From_Arr.A))
         ' As in the shared Eq, A ends up sharing From_Arr.A rather than holding a copy of it.
         A = From_Arr.A
      End Sub   ' Arr from Arr

      Public Sub Eq(ByRef From_Dbl() As Double)
         ReDim A(UBound(From_Dbl))
         ' A becomes the caller's array itself, not a copy.
         A = From_Dbl
      End Sub

      ' Try not to use these anymore
      Public Shared Sub Copy(ByRef Set_Dbl() As Double, ByRef From_Dbl() As Double)
         Dim i As Integer
         ' A Nothing source yields a Nothing target. The arithmetic helpers below call UBound on
         ' their input without such a check.
         If From_Dbl Is Nothing Then
            Set_Dbl = Nothing
         Else
            ' Builds a new array of equal length and copies element by element, so the result is
            ' independent of From_Dbl.
            ReDim Set_Dbl(UBound(From_Dbl))
            For i = 0 To UBound(From_Dbl) : Set_Dbl(i) = From_Dbl(i) : Next i
         End If
      End Sub

      Public Shared Sub Copy(ByRef Set_Str() As String, ByRef From_Str() As String)
         Dim i As Integer
         If From_Str Is Nothing Then
            Set_Str = Nothing
         Else
            ' Copies the String references into a new array. The two arrays are separate, even
            ' though their entries refer to the same strings.
            ReDim Set_Str(UBound(From_Str))
            For i = 0 To UBound(From_Str) : Set_Str(i) = From_Str(i) : Next i
         End If
      End Sub

      Public Shared Sub Copy(ByRef Set_Int() As Integer, ByRef From_Int() As Integer)
         Dim i As Integer
         If From_Int Is Nothing Then
            Set_Int = Nothing
         Else
            ' Same Nothing handling and element copy as the Double overload.
            ReDim Set_Int(UBound(From_Int))
            For i = 0 To UBound(From_Int) : Set_Int(i) = From_Int(i) : Next i
         End If
      End Sub

      '=============================================================
      ' Set_Cols   Set values in an array
      '=============================================================
      Public Shared Sub Set_Cols(ByRef Dbl() As Double, iLeft As Integer, iRight As Integer, ByRef From_Dbl() As Double)
         Dim i As Integer, sErr As String
         ' Accepts only 0 <= iLeft <= iRight, with no more than 1 + UBound(From_Dbl) slots to
         ' fill. From_Dbl may be longer, and its extra tail is ignored.
         If (iLeft < 0) Or (iLeft > iRight) Or (iRight - iLeft > UBound(From_Dbl)) Then sErr = String.Format("Set_Cols({0},{1},...)  bad range > array size {2}", iLeft, iRight, 1 + UBound(From_Dbl)) : Throw New System.ArgumentException(sErr)
         ' Grows Dbl with its contents kept when the range runs past its end; a range inside Dbl
         ' leaves its size alone. Example: Dbl of length 3, iLeft 2, iRight 4 and From_Dbl {a, b,
         ' c} make Dbl length 5, with a, b, c at indices 2, 3, 4.
         If iRight > UBound(Dbl) Then ReDim Preserve Dbl(iRight)
         For i = iLeft To iRight : Dbl(i) = From_Dbl(i - iLeft) : Next i
      End Sub

      '=============================================================
      ' PROTOTYPES V1 = V1 proc V2  or  V1 = V proc C
      '=============================================================
      Public Shared Function Add(ByRef V1() As Double, ByRef V2() As Double) As Double()
         Dim i As Integer, VRet() As Double, sErr As String
         ' The result takes V1's length. If the lengths differ an ArgumentException is thrown.
         ReDim VRet(UBound(V1))
         If UBound(V1) <> UBound(V2) Then
            sErr = String.Format("Add Array1 size {0} <> Array2 size {1}", 1 + UBound(V1), 1 + UBound(V2))
            Throw New System.ArgumentException(sErr)
         Else
            ' Runs only after the length check, so every index read from V2 exists.
            For i = 0 To UBound(V1) : VRet(i) = V1(i) + V2(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function Add(C As Double, ByRef V() As Double) As Double()
         ' Adds C to each element into a new array. An empty V gives an empty result, and the
         ' scalar-first overload above gives the same values.
         Dim i As Integer, VRet(UBound(V)) As Double
         For i = 0 To UBound(V) : VRet(i) = V(i) + C : Next i
         Return VRet
      End Function

      Public Shared Function Add(ByRef V() As Double, C As Double) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         For i = 0 To UBound(V) : VRet(i) = V(i) + C : Next i
         Return VRet
      End Function

      Public Shared Function Mult(ByRef V1() As Double, ByRef V2() As Double) As Double()
         Dim i As Integer, VRet() As Double, sErr As String
         ' As in Add, lengths that differ throw an ArgumentException.
         ReDim VRet(UBound(V1))
         If UBound(V1) <> UBound(V2) Then
            sErr = String.Format("Mult Array1 size {0} <> Array2 size {1}", 1 + UBound(V1), 1 + UBound(V2))
            Throw New System.ArgumentException(sErr)
         Else
            For i = 0 To UBound(V1) : VRet(i) = V1(i) * V2(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function Mult(ByRef V() As Double, C As Double) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         For i = 0 To UBound(V) : VRet(i) = V(i) * C : Next i
         Return VRet
      End Function

      Public Shared Function Mult(C As Double, ByRef V() As Double) As Double()
         ' Same result as Mult(V, C); the scalar may come first or second.
         Dim i As Integer, VRet(UBound(V)) As Double
         For i = 0 To UBound(V) : VRet(i) = V(i) * C : Next i
         Return VRet
      End Function

      Public Shared Function Div(ByRef V1() As Double, ByRef V2() As Double) As Double()
         Dim i As Integer, VRet() As Double, sErr As String
         ' As in Add, lengths that differ throw an ArgumentException.
         ReDim VRet(UBound(V1))
         If UBound(V1) <> UBound(V2) Then
            sErr = String.Format("Div Array1 size {0} <> Array2 size {1}", 1 + UBound(V1), 1 + UBound(V2))
            Throw New System.ArgumentException(sErr)
         Else
            ' Double division follows IEEE rules, so a zero element in V2 gives Infinity or NaN in
            ' that slot rather than an exception.
            For i = 0 To UBound(V1) : VRet(i) = V1(i) / V2(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function Div(ByRef V() As Double, C As Double) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         ' A C of zero gives Infinity or NaN in every slot, not an exception.
         For i = 0 To UBound(V) : VRet(i) = V(i) / C : Next i
         Return VRet
      End Function

      Public Shared Function Div(C As Double, ByRef V() As Double) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         ' Reciprocal form, where each result is C divided by the element. For example, C 1 and V
         ' {2, 4} give {0.5, 0.25}.
         For i = 0 To UBound(V) : VRet(i) = C / V(i) : Next i
         Return VRet
      End Function

      Public Shared Function Subt(ByRef V1() As Double, ByRef V2() As Double) As Double()
         Dim i As Integer, VRet() As Double, sErr As String
         ' As in Add, lengths that differ throw an ArgumentException.
         ReDim VRet(UBound(V1))
         If UBound(V1) <> UBound(V2) Then
            sErr = String.Format("Subt Array1 size {0} <> Array2 size {1}", 1 + UBound(V1), 1 + UBound(V2))
            Throw New System.ArgumentException(sErr)
         Else
            For i = 0 To UBound(V1) : VRet(i) = V1(i) - V2(i) : Next i
         End If
         Return VRet
      End Function

      ''' <summary>
      ''' There is no scalar-first Subt. C - V can be built as Add(C, Neg(V)).
      ''' </summary>
      Public Shared Function Subt(ByRef V() As Double, C As Double) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         For i = 0 To UBound(V) : VRet(i) = V(i) - C : Next i
         Return VRet
      End Function


      Public Shared Function Neg(ByRef V() As Double) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         ' Flips each sign into a new array, leaving V untouched.
         For i = 0 To UBound(V) : VRet(i) = -V(i) : Next i
         Return VRet
      End Function

      Public Shared Function Pow(ByRef V() As Double, iPower As Integer) As Double()
         Dim i As Integer, VRet(UBound(V)) As Double
         ' The ^ operator works in Double, so a negative iPower gives reciprocals. For example,
         ' {2, 4} with -1 gives {0.5, 0.25}, and power 0 gives all ones.
         For i = 0 To UBound(V) : VRet(i) = V(i) ^ iPower : Next i
         Return VRet
      End Function

      Public Shared Function Zeros(ByRef Array() As Double) As Double()
         ' Only the length of Array is used. The result is a new all-zero array of the same size.
         Dim VRet(UBound(Array)) As Double
         Return VRet
      End Function

      Public Shared Function Zeros(N As Integer) As Double()
         ' N - 1 is the upper bound, so the result has N elements, and N of 0 gives an empty
         ' array.
         Dim VRet(N - 1) As Double
         Return VRet
      End Function

      Public Shared Function Ones(ByRef Array() As Double) As Double()
         Dim i As Integer, VRet(UBound(Array)) As Double
         For i = 0 To UBound(Array) : VRet(i) = 1 : Next i
         Return VRet
      End Function

      Public Shared Function Ones(N As Integer) As Double()
         ' Same sizing as Zeros(N), with every slot then set to 1.
         Dim i As Integer, VRet(N - 1) As Double
         For i = 0 To N - 1 : VRet(i) = 1 : Next i
         Return VRet
      End Function

      Public Shared Function Abs(ByRef Dbl() As Double) As Double()
         Dim i As Integer, VRet(UBound(Dbl)) As Double
         ' Negates only values below zero. A negative zero or a NaN passes through unchanged,
         ' because the comparison is false for both.
         For i = 0 To UBound(Dbl) : If (Dbl(i) < 0) Then VRet(i) = -Dbl(i) Else VRet(i) = Dbl(i)
         Next i
         Return VRet
      End Function

      '=============================================================
      ' Arr  Statistical functions
      '=============================================================
      Public Shared Function Min(ByRef Dbl() As Double) As Double
         Dim i As Integer, VRet As Double
         ' Seeds the running minimum with the first element, so the array needs at least one
         ' value; an empty array throws IndexOutOfRangeException. A NaN after index 0 never
         ' replaces the seed, since comparisons with NaN are false.
         VRet = Dbl(0)
         For i = 1 To UBound(Dbl) : If Dbl(i) < VRet Then VRet = Dbl(i)
         Next i
         Return VRet
      End Function

      Public Shared Function Max(ByRef Dbl() As Double) As Double
         Dim i As Integer, VRet As Double
         ' Same seeding as Min, mirrored to keep the largest value.
         VRet = Dbl(0)
         For i = 1 To UBound(Dbl) : If Dbl(i) > VRet Then VRet = Dbl(i)
         Next i
         Return VRet
      End Function

      Public Shared Function Mean(ByRef Dbl() As Double) As Double
         Dim i As Integer, VRet As Double
         VRet = 0
         For i = 0 To UBound(Dbl) : VRet = VRet + Dbl(i) : Next i
         ' Divides the plain sum by the element count. For an empty array the sum stays 0, and 0 /
         ' 0 gives NaN.
         Return VRet / Dbl.Length
      End Function

      Public Shared Function Sum(ByRef Dbl() As Double) As Double
         Dim i As Integer, VRet As Double
         VRet = 0
         ' An empty input leaves the sum at 0.
         For i = 0 To UBound(Dbl) : VRet = VRet + Dbl(i) : Next i
         Return VRet
      End Function

      Public Shared Function SumSquares(ByRef Dbl() As Double) As Double
         Dim i As Integer, VRet As Double
         VRet = 0
         ' Adds each element times itself. For example, {3, 4} gives 9 + 16 = 25.
         For i = 0 To UBound(Dbl) : VRet = VRet + Dbl(i) * Dbl(i) : Next i
         Return VRet
      End Function

      '=============================================================
      ' Arr  Linear Algebra / Numerical functions
      '=============================================================
      Public Shared Function DotProd(ByRef V1() As Double, ByRef V2() As Double) As Double
         Dim i As Integer, VRet As Double, sErr As String
         VRet = 0
         ' Lengths must match. Otherwise an ArgumentException is thrown.
         If (UBound(V1) <> UBound(V2)) Then
            sErr = String.Format("DotProd Array1 size {0} <> Array2 size {1}", 1 + UBound(V1), 1 + UBound(V2))
            Throw New System.ArgumentException(sErr)
         Else
            ' Sum of pairwise products. For example, {1, 2, 3} and {4, 5, 6} give 4 + 10 + 18 =
            ' 32.
            For i = 0 To UBound(V1) : VRet = VRet + V1(i) * V2(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function Left(ByRef Dbl() As Double, sz As Integer) As Double()
         ' VRet is sized from sz before the check, so sz 0 yields an empty array.
         Dim i As Integer, VRet(sz - 1) As Double, sErr As String
         ' When sz exceeds the length, an ArgumentException is thrown.
         If sz > 1 + UBound(Dbl) Then
            sErr = String.Format("Left Dbl size {0} > array size {1}", sz, 1 + UBound(Dbl))
            Throw New System.ArgumentException(sErr)
         Else
            ' Copies the first sz elements in order. For example, sz 2 on {7, 8, 9} gives {7, 8}.
            For i = 0 To sz - 1 : VRet(i) = Dbl(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function Right(ByRef Dbl() As Double, sz As Integer) As Double()
         Dim i As Integer, VRet(sz - 1) As Double, iStart_ As Integer, sErr As String
         ' Start index of the last sz elements. For example, length 5 (upper bound 4) with sz 2
         ' gives 3, so indices 3 and 4 are returned in their original order.
         iStart_ = UBound(Dbl) - sz + 1 ' start index pull
         If sz > 1 + UBound(Dbl) Then
            sErr = String.Format("Right Dbl size {0} > array size {1}", sz, 1 + UBound(Dbl))
            Throw New System.ArgumentException(sErr)
         Else
            For i = 0 To sz - 1 : VRet(i) = Dbl(i + iStart_) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function EndStr(ByRef Dbl() As Double, AtStart As Integer) As Double()
         ' The result holds the elements from AtStart through the upper bound, so its upper bound
         ' is UBound(Dbl) - AtStart.
         Dim i As Integer, VRet(UBound(Dbl) - AtStart) As Double, sErr As String
         If AtStart > UBound(Dbl) Then
            sErr = String.Format("EndStr Dbl AtSize {0} > array size {1}", AtStart, 1 + UBound(Dbl))
         Else
            ' Copies from AtStart to the end, shifted to start at index 0. For example, AtStart 2
            ' on five elements fills a three-element result from indices 2 to 4.
            For i = AtStart To UBound(Dbl) : VRet(i - AtStart) = Dbl(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function Range(ByRef Dbl() As Double, iLeft As Integer, iRight As Integer) As Double()
         ' Both bounds are inclusive, so the result has iRight - iLeft + 1 elements.
         Dim i As Integer, VRet(iRight - iLeft) As Double, sErr As String
         If (iLeft < 0) Or (iLeft > UBound(Dbl)) Then
            sErr = String.Format("Range iLeft < 0 or > array size {0}", 1 + UBound(Dbl))
            Throw New System.ArgumentException(sErr)
         Else
            ' Example: iLeft 1 and iRight 3 on {a, b, c, d, e} give {b, c, d}.
            For i = iLeft To iRight : VRet(i - iLeft) = Dbl(i) : Next i
         End If
         Return VRet
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double) As Double()
         ' Packs the arguments into a new array in argument order. The overloads here take 2 to 7,
         ' 9, 16 or 24 values and differ only in count.
         dArr = {d1, d2}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double) As Double()
         dArr = {d1, d2, d3}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double) As Double()
         dArr = {d1, d2, d3, d4}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double) As Double()
         dArr = {d1, d2, d3, d4, d5}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double) As Double()
         dArr = {d1, d2, d3, d4, d5, d6}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double) As Double()
         dArr = {d1, d2, d3, d4, d5, d6, d7}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double, d9 As Double) As Double()
         dArr = {d1, d2, d3, d4, d5, d6, d7, d8, d9}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double, d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double) As Double()
         dArr = {d1, d2, d3, d4, d5, d6, d7, d8, d9, d10, d11, d12, d13, d14, d15, d16}
      End Function

      Public Shared Function dArr(d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double, d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double, d17 As Double, d18 As Double, d19 As Double, d20 As Double, d21 As Double, d22 As Double, d23 As Double, d24 As Double) As Double()
         dArr = {d1, d2, d3, d4, d5, d6, d7, d8, d9, d10, d11, d12, d13, d14, d15, d16, d17, d18, d19, d20, d21, d22, d23, d24}
      End Function

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double)
         ' Replaces the caller's array with a new one holding exactly the given values. ReDim
         ' without Preserve drops the earlier contents and size.
         ReDim Dbl(1) : Dbl(0) = d1 : Dbl(1) = d2
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double)
         ReDim Dbl(2) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double)
         ReDim Dbl(3) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double)
         ReDim Dbl(4) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double)
         ReDim Dbl(5) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double)
         ReDim Dbl(6) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6 : Dbl(6) = d7
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double,
                                                      d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double)
         ReDim Dbl(15) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6 : Dbl(6) = d7 : Dbl(7) = d8 : Dbl(8) = d9 : Dbl(9) = d10
         Dbl(10) = d11 : Dbl(11) = d12 : Dbl(12) = d13 : Dbl(13) = d14 : Dbl(14) = d15 : Dbl(15) = d16
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double,
                                                      d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double,
                                                      d17 As Double, d18 As Double, d19 As Double, d20 As Double)
         ReDim Dbl(19) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6 : Dbl(6) = d7 : Dbl(7) = d8 : Dbl(8) = d9 : Dbl(9) = d10
         Dbl(10) = d11 : Dbl(11) = d12 : Dbl(12) = d13 : Dbl(13) = d14 : Dbl(14) = d15 : Dbl(15) = d16
         Dbl(16) = d17 : Dbl(17) = d18 : Dbl(18) = d19 : Dbl(19) = d20
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double,
                                                      d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double,
                                                      d17 As Double, d18 As Double, d19 As Double, d20 As Double, d21 As Double, d22 As Double, d23 As Double, d24 As Double, d25 As Double)
         ReDim Dbl(24) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6 : Dbl(6) = d7 : Dbl(7) = d8 : Dbl(8) = d9 : Dbl(9) = d10
         Dbl(10) = d11 : Dbl(11) = d12 : Dbl(12) = d13 : Dbl(13) = d14 : Dbl(14) = d15 : Dbl(15) = d16
         Dbl(16) = d17 : Dbl(17) = d18 : Dbl(18) = d19 : Dbl(19) = d20
         Dbl(20) = d21 : Dbl(21) = d22 : Dbl(22) = d23 : Dbl(23) = d24 : Dbl(24) = d25
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double,
                                                      d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double,
                                                      d17 As Double, d18 As Double, d19 As Double, d20 As Double, d21 As Double, d22 As Double, d23 As Double, d24 As Double, d25 As Double,
                                                      d26 As Double, d27 As Double, d28 As Double)
         ReDim Dbl(27) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6 : Dbl(6) = d7 : Dbl(7) = d8 : Dbl(8) = d9 : Dbl(9) = d10
         Dbl(10) = d11 : Dbl(11) = d12 : Dbl(12) = d13 : Dbl(13) = d14 : Dbl(14) = d15 : Dbl(15) = d16
         Dbl(16) = d17 : Dbl(17) = d18 : Dbl(18) = d19 : Dbl(19) = d20
         Dbl(20) = d21 : Dbl(21) = d22 : Dbl(22) = d23 : Dbl(23) = d24 : Dbl(24) = d25
         Dbl(25) = d26 : Dbl(26) = d27 : Dbl(27) = d28
      End Sub

      Public Shared Sub Dbl_Eq(ByRef Dbl() As Double, d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double, d7 As Double, d8 As Double,
                                                      d9 As Double, d10 As Double, d11 As Double, d12 As Double, d13 As Double, d14 As Double, d15 As Double, d16 As Double,
                                                      d17 As Double, d18 As Double, d19 As Double, d20 As Double, d21 As Double, d22 As Double, d23 As Double, d24 As Double, d25 As Double,
                                                      d26 As Double, d27 As Double, d28 As Double, d29 As Double, d30 As Double, d31 As Double, d32 As Double, d33 As Double,
                                                      d34 As Double, d35 As Double, d36 As Double)
         ReDim Dbl(35) : Dbl(0) = d1 : Dbl(1) = d2 : Dbl(2) = d3 : Dbl(3) = d4 : Dbl(4) = d5
         Dbl(5) = d6 : Dbl(6) = d7 : Dbl(7) = d8 : Dbl(8) = d9 : Dbl(9) = d10
         Dbl(10) = d11 : Dbl(11) = d12 : Dbl(12) = d13 : Dbl(13) = d14 : Dbl(14) = d15 : Dbl(15) = d16
         Dbl(16) = d17 : Dbl(17) = d18 : Dbl(18) = d19 : Dbl(19) = d20
         Dbl(20) = d21 : Dbl(21) = d22 : Dbl(22) = d23 : Dbl(23) = d24 : Dbl(24) = d25
         Dbl(25) = d26 : Dbl(26) = d27 : Dbl(27) = d28
         Dbl(28) = d29 : Dbl(29) = d30 : Dbl(30) = d31 : Dbl(31) = d32 : Dbl(32) = d33
         Dbl(33) = d34 : Dbl(34) = d35 : Dbl(35) = d36
      End Sub

      Public Shared Sub Int_Eq(ByRef Int() As Integer, i1 As Integer, i2 As Integer)
         ' Integer counterpart of Dbl_Eq: it replaces the caller's array rather than appending to
         ' it.
         ReDim Int(1) : Int(0) = i1 : Int(1) = i2
      End Sub

      Public Shared Sub Int_Eq(ByRef Int() As Integer, i1 As Integer, i2 As Integer, i3 As Integer, i4 As Integer,
                                                      i5 As Integer, i6 As Integer, i7 As Integer)
         ReDim Int(6) : Int(0) = i1 : Int(1) = i2 : Int(2) = i3 : Int(3) = i4 : Int(4) = i5
         Int(5) = i6 : Int(6) = i7
      End Sub

      Public Shared Function Arr2Str(ByRef Name As String, ByRef A() As Double) As String()
         Dim aRet() As String, i, iRet As Integer
         ' A Nothing array produces one line naming it, so callers can print the result without a
         ' null check of their own.
         If A Is Nothing Then ReDim aRet(0) : aRet(0) = Name & "  Nothing" : Return aRet
         ' Index 0 holds the header with the name and the element count, and the values start at
         ' index 1.
         ReDim aRet(1) : iRet = 1
         aRet(0) = String.Format("{0} [{1}]:", Name, 1 + UBound(A))
         aRet(iRet) = ""
         For i = 0 To UBound(A)
            ' Each value is appended after two spaces, formatted by Util.dFormat with
            ' Util.Digit2Str and 0.
            aRet(iRet) += "  " + Util.dFormat(A(i), Util.Digit2Str, 0)
            ' Once a line passes 100 characters a new empty line is started, so each full line
            ' ends just past 100 characters. If the break comes after the last value, the result
            ' ends with an empty string, and an empty A returns the header plus one empty line.
            If Len(aRet(iRet)) > 100 Then
               iRet += 1
               ReDim Preserve aRet(iRet)
               aRet(iRet) = ""
            End If
         Next
         Return aRet
      End Function

      Public Shared Function Arr2Str(ByRef Name As String, ByRef A() As Integer) As String()
         Dim aRet() As String, i, iRet As Integer
         If A Is Nothing Then ReDim aRet(0) : aRet(0) = Name & "  Nothing" : Return aRet
         ReDim aRet(1) : iRet = 1
         aRet(0) = String.Format("{0} [{1}]:", Name, 1 + UBound(A))
         aRet(iRet) = ""
         For i = 0 To UBound(A)
            ' The Integer values go through the same Util.dFormat call and wrapping as in the
            ' Double version.
            aRet(iRet) += "  " + Util.dFormat(A(i), Util.Digit2Str, 0)
            If Len(aRet(iRet)) > 100 Then
               iRet += 1
               ReDim Preserve aRet(iRet)
               aRet(iRet) = ""
            End If
         Next
         Return aRet
      End Function

End Class
