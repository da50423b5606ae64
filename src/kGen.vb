''' <summary>
''' Derives a fixed-length key from a name source and a pass string. Their character codes are
''' folded into eight accumulator slots, mixed with a fixed 16-entry table, reduced modulo 512 and
''' offset by a checksum. Types 1 and 2 use each result to index a shuffled character table; any
''' other type writes it as two-digit hex. On Error Resume Next skips any failing statement.
''' </summary>
Module kGen
Function KeyGen(ByRef kNamev As Object, ByRef kPass As String, ByRef kType As Short) As String
On Error Resume Next
	' "kNamev  - Can be supplied as:
	' An existing TextBox name
	' An existing Object or Array name
	' Just a plain old String of UID

	' "kPass   - Can be suplied as:
	' Any String of text
	' "kType   - Can be:
	' 1 = Use Digits only, 16 Characters
	' 2 = Use Letters and Digits Only, 16 Characters
	' 3 = Use Hex Digits, 19 Characters (XXXX-XXXX-XXXX-XXXX)

	Dim kName As String

	Dim kAlphabet(512) As Short, kBytes As Short, kKey As String
	Dim j As Short, k As Short
	Dim kPWV(16) As Short, i1 As Short
	Dim kNKV(16) As Short, i2 As Short: Dim i As Short
	Dim kNKI(512) As Short, cT As Short, IsNotNum As Boolean
	Dim mTyp As String: Dim a As Short
	Dim cBytes As Short, cTotV As Short, kMixer(16) As Short, t As Short
	Dim b As Control, kKeyLen As Short

	' A String is used as is, and a TextBox supplies its Text. Object and String() sources are
	' joined with the bar character, skipping empty entries. Other types show a message and
	' continue with an empty name.
	mTyp = TypeName(kNamev)
	Select Case mTyp
		Case "String"
			kName = kNamev
		Case "TextBox"
			kName = kNamev.Text
		Case "Object"
			For Each b In kNamev
				If b.Text <> "" Then
					kName = kName & b.Text & "|"
				End If
			Next
			kName = Left(kName, Len(kName) - 1)
		Case "String()"
			For a = LBound(kNamev) To UBound(kNamev)
				If kNamev(a) <> "" Then
					kName = kName & kNamev(a) & "|"
				End If
			Next
			kName = Left(kName, Len(kName) - 1)
		Case Else
			MsgBox(mTyp & " is an unsupported type to be passed to KeyGen")
	End Select

	 kBytes = Len(kName)
	 cBytes = Len(kPass)

	 kMixer(1) = 46: kMixer(2) = 89: kMixer(3) = 142: kMixer(4) = 63: kMixer(5) = 231: kMixer(6) = 32
	 kMixer(7) = 129: kMixer(8) = 51: kMixer(9) = 28: kMixer(10) = 97: kMixer(11) = 248: kMixer(12) = 41
	 kMixer(13) = 136: kMixer(14) = 53: kMixer(15) = 78: kMixer(16) = 164

	 cTotV = 0
	 For k = 0 To 512
		  kAlphabet(k) = k
	 Next k

	 ' Swap partners come from a running sum modulo 256, so the shuffle is the same on every call.
	 For k = 0 To 512
		  cTotV = ((0 + cTotV) + k) Mod 256
		  t = kAlphabet(k)
		  kAlphabet(k) = kAlphabet(cTotV)
		  kAlphabet(cTotV) = t
	 Next k

	 ' Type 1 assigns cycling digit codes 48 to 57, and type 2 alternates letter codes 65 to 90
	 ' with digits. Any other type skips the table and emits eight hex pairs in 19 characters.
	 If kType = 1 Then
		  cT = 0
		  kKeyLen = 16
		  kKey = New String(" "c, 16)
		  For k = 0 To 512
				kNKI(kAlphabet(k)) = 48 + cT
				cT = cT + 1
				If cT = 10 Then cT = 0
		  Next k
	 ElseIf kType = 2 Then
		  cT = 0: i = 0
		  kKeyLen = 16
		  kKey = New String(" "c, 16)
		  IsNotNum = False
		  For k = 0 To 512
				If IsNotNum Then
					 kNKI(kAlphabet(k)) = 48 + cT
					 cT = cT + 1
					 If cT = 10 Then cT = 0
					 IsNotNum = False
				Else
					 kNKI(kAlphabet(k)) = 65 + i
					 i = i + 1
					 If i = 26 Then i = 0
					 IsNotNum = True
				End If
		  Next k
	 Else
		  kKeyLen = 8
		  kKey = New String(" "c, 19)
	 End If

	 j = 1
	 For k = 1 To kBytes
		  ' Xor binds more loosely than +, so the sum is taken before Xor 18; slots 1 to 8 are
		  ' reused in turn.
		  kNKV(j) = (kNKV(j) + Asc(Mid(kName, k, 1)) Xor 18)
		  i1 = kNKV(j) + i1
		  j = j + 1
		  If j = 9 Then j = 1
	 Next k

	 ' j continues from where the name loop stopped.
	 For k = 1 To cBytes
		  kPWV(j) = kPWV(j) + Asc(Mid(kPass, k, 1)) Xor 25
		  i2 = i2 + kPWV(j)
		  j = j + 1
		  If j = 9 Then j = 1
	 Next k

	 cT = (i1 + i2) Mod 512
	 j = 1: i = 1
	 ' For types 1 and 2, slots 9 to 16 stay zero, so only the mixer entry and cT shape them. For
	 ' type 3, pairs land at 1, 3, 6, 8, 11, 13, 16 and 18, giving XXXX-XXXX-XXXX-XXXX.
	 For k = 1 To kKeyLen
		  kPWV(k) = kPWV(k) Xor kMixer(k)
		  t = Math.Abs(((kNKV(k) Xor kPWV(k)) Mod 512) - cT)
		  If kType = 3 Then
			  If t < 16 Then
				  Mid(kKey, j, 2) = "0" & Hex(t)
			  Else
				  Mid(kKey, j, 2) = Hex(t)
			  End If
			  If i = 2 And j < 18 Then
				  j = j + 1
				  Mid(kKey, j + 1, 1) = "-"
			  End If
			  j = j + 2
			  i = i + 1
			  If i = 3 Then i = 1
		  Else
			  Mid(kKey, k, 1) = Chr(kNKI(t))
		  End If
	 Next k

	 KeyGen = kKey
End Function
End Module
