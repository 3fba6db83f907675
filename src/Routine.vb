' Helper routines that filter typed characters, map bytes to display characters for the main view
' and the EE view, format numbers as fixed-width hex, and pad or split bit strings. The display
' mapping follows CommandPIC flags, and Bin2Hex splits CommandPIC.データビット into Writer.Msb and
' Writer.Lsb according to Device.Core.
Namespace PICProg4U
Module Routine
	''' <summary>
	''' Returns True for ASCII 0-9, A-F, a-f and code 8 (backspace).
	''' </summary>
	Public Function HexCheck(ByVal ac As Integer) As Boolean
		If (Not ((((ac >= 48) And (ac <= 57)) Or ((ac >= 65) And (ac <= 70)) Or ((ac >= 97) And (ac <= 102)) Or (ac = 8)))) Then
			Return False
		End If
		Return True
	End Function

	''' <summary>
	''' Accepts backspace and ASCII 33-126 except quote, parentheses, comma, colon, semicolon, angle
	''' and square brackets and backslash.
	''' </summary>
	Public Function AddrATCheck(ByVal ac As Integer) As Boolean
		If ac <= 126 Then
			Select Case ac
				Case Is < 33
					If ac = 8 OrElse ac = 127 Then
						Return True
					Else
						Return False
					End If
				Case 34, 40, 41, 44, 58, 59, 60, 62, 91, 92, 93
					Return False
				Case Else
					Return True
			End Select
		Else
			Return False
		End If
		Return True
	End Function

	Public Function KeyCheck(ByVal 押されたキー As Char) As Boolean
		' Returns False for a hex digit or backspace, so True flags any other key.
		If ((((押されたキー >= "0"c) And (押されたキー <= "9"c)) Or ((押されたキー >= "A"c) And (押されたキー <= "F"c)) Or ((押されたキー >= "a"c) And (押されたキー <= "f"c)) Or (押されたキー = vbBack))) Then
			Return False
		End If
		Return True
	End Function

	Public Function Hex2Ascii(ByVal iHex As Byte) As String
		If CommandPIC.ShowAscii Then
			' ShowCtrl takes precedence over ShowDot; with neither set, or ShowAscii off, the
			' result is "".
			If CommandPIC.ShowCtrl Then
				Select Case iHex
					Case Is < 33
						' Offset 9216 (U+2400) moves low bytes into the Unicode Control Pictures
						' block, e.g. 0 becomes U+2400.
						Return ChrW(iHex + 9216)
					Case Is < 127
						Return ChrW(iHex)
					Case Is < 160
						Return ChrW(iHex + 9216)
					Case Else
						Return ChrW(iHex)
				End Select
			ElseIf CommandPIC.ShowDot Then
				Select Case iHex
					Case Is < 33
						Return "·"
					Case Is < 127
						Return ChrW(iHex)
					Case Is < 160
						Return "·"
					Case Else
						Return ChrW(iHex)
				End Select
			End If
		End If
		Return ""
	End Function

	Public Function Hex2AsciiEE(ByVal iHex As Byte) As String
		If CommandPIC.ShowAsciiEE Then
			If CommandPIC.ShowCtrlEE Then
				Select Case iHex
					Case Is < 33
						Return ChrW(iHex + 9216)
					Case Is < 127
						Return ChrW(iHex)
					Case Is < 160
						Return ChrW(iHex + 9216)
					Case Else
						Return ChrW(iHex)
				End Select
			ElseIf CommandPIC.ShowDotEE Then
				Select Case iHex
					Case Is < 33
						Return "·"
					Case Is < 127
						Return ChrW(iHex)
					Case Is < 160
						Return "·"
					Case Else
						Return ChrW(iHex)
				End Select
			End If
		End If
		Return ""
	End Function

	Public Function Dec2Hex(ByVal MyInteger As Integer, ByVal MyWidth As Integer) As String
		Dim tmp As String = Hex(MyInteger)
		' Keeps the rightmost digits, e.g. 0x1234 at width 2 gives "34"; shorter results are
		' zero-padded, 10 at width 4 giving "000A".
		If Len(tmp) > MyWidth Then
			Return Mid$(tmp, Len(tmp) - MyWidth + 1, MyWidth)
		End If
		Do Until Len(tmp) = MyWidth
			tmp = "0" & tmp
		Loop
		Return tmp
	End Function

	Public Sub Bin2Hex()
		Dim データビット上 As String
		Dim データビット下 As String
		Dim 数値 As Integer
		If Device.Core = 12 Then			'12
			数値 = 0
			' The prefix is written back to CommandPIC.データビット, so each call adds two more zeros.
			CommandPIC.データビット = "00" & CommandPIC.データビット
			データビット上 = Mid(CommandPIC.データビット, 1, 8)
			データビット下 = Mid(CommandPIC.データビット, 9, 8)
			数値 = Convert.ToInt16(データビット上, 2)
			Writer.Msb = Val(数値)
			数値 = Convert.ToInt16(データビット下, 2)
			Writer.Lsb = Val(数値)
		End If
		If Device.Core = 14 Then		'14
			数値 = 0
			CommandPIC.データビット = "00" & CommandPIC.データビット
			データビット上 = Mid(CommandPIC.データビット, 1, 8)
			データビット下 = Mid(CommandPIC.データビット, 9, 8)
			数値 = Convert.ToInt16(データビット上, 2)
			Writer.Msb = Val(数値)
			数値 = Convert.ToInt16(データビット下, 2)
			Writer.Lsb = Val(数値)
		End If
		If Device.Core = 16 Then		'16
			数値 = 0
			データビット下 = Mid(CommandPIC.データビット, 1, 8)
			数値 = Convert.ToInt16(データビット下, 2)
			Writer.Lsb = Val(数値)
		End If
	End Sub

	Public Sub ビット整形(ByRef ビット列 As String, ByVal 桁数 As Integer)
		Dim Length As Integer
		Dim i As Integer

		Length = Len(ビット列)
		' Pads in place, e.g. "101" with 桁数 5 becomes "00101"; longer strings stay unchanged.
		If (桁数 - Length) > 0 Then
			For i = 1 To (桁数 - Length)
				ビット列 = "0" + ビット列
			Next i
		End If
	End Sub
End Module
End Namespace
