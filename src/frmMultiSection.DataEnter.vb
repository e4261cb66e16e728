' Stores the text of one numbered section, either converted by CBinShowStr2BinA into that
' section's bData field when blnBinaryContex is set, or passed to TextContextChange otherwise;
' CheckCZeroFirst always runs first. Option Strict Off is what allows the late-bound
' SecContext.Text read on an Object.
Option Strict Off
Option Explicit On
Partial Public Class frmMultiSection
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' SecContext is used only for its Text property; SecNo picks the target field.
	''' </summary>
	Private Sub DataEnter(ByRef SecContext As System.Object, ByVal SecNo As Byte)

		CheckCZeroFirst()
		If blnBinaryContex Then
			' SecNo maps one-to-one onto bData1 to bData23, so SecNo 3 replaces bData3; any value
			' outside 1 to 23 leaves every field unchanged.
			Select Case SecNo
				Case 1
					bData1 = CBinShowStr2BinA(SecContext.Text)
				Case 2
					bData2 = CBinShowStr2BinA(SecContext.Text)
				Case 3
					bData3 = CBinShowStr2BinA(SecContext.Text)
				Case 4
					bData4 = CBinShowStr2BinA(SecContext.Text)
				Case 5
					bData5 = CBinShowStr2BinA(SecContext.Text)
				Case 6
					bData6 = CBinShowStr2BinA(SecContext.Text)
				Case 7
					bData7 = CBinShowStr2BinA(SecContext.Text)
				Case 8
					bData8 = CBinShowStr2BinA(SecContext.Text)
				Case 9
					bData9 = CBinShowStr2BinA(SecContext.Text)
				Case 10
					bData10 = CBinShowStr2BinA(SecContext.Text)
				Case 11
					bData11 = CBinShowStr2BinA(SecContext.Text)
				Case 12
					bData12 = CBinShowStr2BinA(SecContext.Text)
				Case 13
					bData13 = CBinShowStr2BinA(SecContext.Text)
				Case 14
					bData14 = CBinShowStr2BinA(SecContext.Text)
				Case 15
					bData15 = CBinShowStr2BinA(SecContext.Text)
				Case 16
					bData16 = CBinShowStr2BinA(SecContext.Text)
				Case 17
					bData17 = CBinShowStr2BinA(SecContext.Text)
				Case 18
					bData18 = CBinShowStr2BinA(SecContext.Text)
				Case 19
					bData19 = CBinShowStr2BinA(SecContext.Text)
				Case 20
					bData20 = CBinShowStr2BinA(SecContext.Text)
				Case 21
					bData21 = CBinShowStr2BinA(SecContext.Text)
				Case 22
					bData22 = CBinShowStr2BinA(SecContext.Text)
				Case 23
					bData23 = CBinShowStr2BinA(SecContext.Text)
			End Select
		Else
			' In text mode no bData field is written here.
			TextContextChange()
		End If
	End Sub

End Class
