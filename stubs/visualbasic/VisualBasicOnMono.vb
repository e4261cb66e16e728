Imports System.Runtime.InteropServices

''' <summary>
''' Stand-in for two Microsoft.VisualBasic members that fail under Mono; the program's project
''' compiles it, and its calls find these before the imported ones. IsNumeric answers as
''' Microsoft.VisualBasic's does, and False where Mono's throws (IsNumeric("&amp;H-")). StrConv
''' does the Traditional and Simplified Chinese conversions, which Mono does not support, through
''' ICU's "Hans-Hant" and "Hant-Hans" transliterators (Debian's libicu72), and hands every other
''' conversion on to Microsoft.VisualBasic's StrConv.
''' </summary>
Public Module VisualBasicOnMono
    Private Const Icu As String = "libicui18n.so.72"

    <DllImport(Icu, CharSet:=CharSet.Unicode)>
    Private Function utrans_openU_72(id As String, idLength As Integer, direction As Integer, rules As IntPtr, rulesLength As Integer,
                                     parseError As IntPtr, ByRef status As Integer) As IntPtr
    End Function

    <DllImport(Icu, CharSet:=CharSet.Unicode)>
    Private Sub utrans_transUChars_72(transliterator As IntPtr, <[In], Out> text As Char(), ByRef textLength As Integer, textCapacity As Integer,
                                      start As Integer, ByRef limit As Integer, ByRef status As Integer)
    End Sub

    <DllImport(Icu)>
    Private Sub utrans_close_72(transliterator As IntPtr)
    End Sub

    Public Function IsNumeric(ByVal Expression As Object) As Boolean
        Try
            Return Information.IsNumeric(Expression)
        Catch ex As ArgumentException
            Return False
        End Try
    End Function

    Public Function StrConv(ByVal str As String, ByVal Conversion As VbStrConv, Optional ByVal LocaleID As Integer = 0) As String
        Select Case Conversion
            Case VbStrConv.TraditionalChinese : Return Transliterate(str, "Hans-Hant")
            Case VbStrConv.SimplifiedChinese : Return Transliterate(str, "Hant-Hans")
        End Select
        Return Strings.StrConv(str, Conversion, LocaleID)
    End Function

    ''' <summary>Runs ICU's transliterator of that id over the text; a failure throws with ICU's error code.</summary>
    Private Function Transliterate(ByVal str As String, ByVal id As String) As String
        If str = "" Then Return ""
        Dim status As Integer ' U_ZERO_ERROR; ICU's failures are above zero
        Dim transliterator As IntPtr = utrans_openU_72(id, id.Length, 0, IntPtr.Zero, 0, IntPtr.Zero, status)
        If status > 0 Then Throw New ExternalException("ICU utrans_openU failed", status)
        Try
            Dim text(str.Length * 2 + 15) As Char
            str.CopyTo(0, text, 0, str.Length)
            Dim length As Integer = str.Length
            Dim limit As Integer = str.Length
            utrans_transUChars_72(transliterator, text, length, text.Length, 0, limit, status)
            If status > 0 Then Throw New ExternalException("ICU utrans_transUChars failed", status)
            Return New String(text, 0, length)
        Finally
            utrans_close_72(transliterator)
        End Try
    End Function
End Module
