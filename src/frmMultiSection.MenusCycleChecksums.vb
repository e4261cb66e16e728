' Handles the multi-section form's menu and button actions: opening the help, settings, large-view
' and about dialogs, reformatting the section text boxes, starting and stopping periodic sending,
' and computing checksums. Both checksum handlers walk 23 sections. Each section is three
' GroupBox2 controls at indexes j, j-1 and j-2, with j counting down from 92 by 3, and their bytes
' are joined in that order. The middle part comes from the text box in binary mode and from the
' shared bData1..bData23 arrays otherwise. A checksum is the byte sum modulo 256, shown as two hex
' digits.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form
    '傳送緩衝區

    Public Delegate Sub BringToFrontCallback()
    Public Delegate Sub ChangeRVModeDG()
    Public Delegate Sub SetTextCallback(ByVal Buffer() As Byte)

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        Dim frm As Form = New frmHelp()
        frm.ShowDialog()
    End Sub

    Private Sub 參數設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 參數設定ToolStripMenuItem.Click
        Dim frm As Form = New frmSetting()
        frm.ShowDialog()
    End Sub

    Private Sub btnFmBig_Click(sender As Object, e As EventArgs) Handles btnFmBig.Click
        Dim frm As Form = New frmBig()
        frm.ShowDialog()
    End Sub

    Private Sub btnFormat_Click(sender As Object, e As EventArgs) Handles btnFormat.Click
        Dim dlg As New DialogHelp()
        ' DoFormat runs only when the help dialog closes with OK; any other result leaves the text
        ' as it is.
        If dlg.ShowDialog() = DialogResult.OK Then DoFormat()
    End Sub

#Region "顯示格式 START ========================================================"

    '進行顯示調整 2005/05/11 ===================================
    Private Sub DoFormat()
        ' The condition reduces to binary mode or the rbSend_U option being checked; in text mode
        ' without that option nothing is reformatted.
        If (blnBinaryContex = True) Or (blnBinaryContex = False And rbSend_U.Checked = True) Then
            Dim ins0 As Integer
            ' Indexes 24 to 92 are the 69 section controls (23 sections of three) that the
            ' checksum handlers read, while indexes 1 to 23 receive section checksums. Empty boxes
            ' are not passed to ScanBinFormatRight.
            For ins0 = 24 To 92
                If GroupBox2.Controls(ins0).Text <> "" Then ScanBinFormatRight(GroupBox2.Controls(ins0))
            Next
        End If
    End Sub

#End Region

    Private Sub AAboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AAboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub btnCycle_Click(sender As Object, e As EventArgs) Handles btnCycle.Click
        ' Cycling starts only while the serial port is open; otherwise the click does nothing.
        If SerialPort1.IsOpen Then
            ' Stopping before starting restarts the timer even if it was already running, so the
            ' first tick comes a full interval after the click.
            Timer2.Stop()
            Timer2.Enabled = True
            Timer2.Start()
            Exit Sub
        End If
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Timer2.Stop()
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick sends once, so sending repeats every Timer2 interval until btnStop is pressed.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        DoSend()
    End Sub

    ''' <summary>
    ''' Computes one checksum per section, each from its own fresh buffer, and writes it to
    ''' GroupBox2.Controls(jnts). jnts 1 pairs with j = 92 (bData23) and jnts 23 with j = 26
    ''' (bData1). A section whose three parts are all empty leaves its checksum box unchanged.
    ''' </summary>
    Private Sub btnSecChkSum_Click(sender As Object, e As EventArgs) Handles btnSecChkSum.Click

        Dim tVbyte() As Byte = Nothing
        Dim tVByte1() As Byte = Nothing
        Dim iXLen, j As Integer
        Dim ints, jnts, knts, intSum As Integer

        j = 92

        For jnts = 1 To 23
            ' Both buffers are reset to empty arrays so the Length checks work and no bytes carry
            ' over from the previous section.
            ReDim tVByte1(-1)
            ReDim tVbyte(-1)
            iXLen = 0

            If GroupBox2.Controls(j).Text <> "" Then tVByte1 = CBinShowStr2BinA(GroupBox2.Controls(j).Text)

            If tVByte1.Length Then
                ' Appends the first part (control j) at offset iXLen, which is 0 here because the
                ' buffer was just reset.
                ReDim Preserve tVbyte(iXLen + tVByte1.Length - 1)
                For knts = 0 To tVByte1.Length - 1 Step 1
                    tVbyte(iXLen + knts) = tVByte1(knts)
                Next
            End If
            If tVbyte.Length Then iXLen = tVbyte.Length

            If blnBinaryContex = True Then '將轉換後的內容複製到緩衝區
                If GroupBox2.Controls(j - 1).Text <> "" Then
                    tVByte1 = CBinShowStr2BinA(GroupBox2.Controls(j - 1).Text)
                    intSum = tVByte1.Length
                Else
                    intSum = 0
                End If
            Else
                ' j-1 runs 91, 88, ... down to 25, so each case maps the middle control index to
                ' its stored bData array; a Nothing array counts as zero bytes.
                Select Case j - 1
                    Case 25 'Data1
                        tVByte1 = bData1
                    Case 28 'Data2
                        tVByte1 = bData2
                    Case 31 'Data3
                        tVByte1 = bData3
                    Case 34 'Data4
                        tVByte1 = bData4
                    Case 37 'Data5
                        tVByte1 = bData5
                    Case 40 'Data6
                        tVByte1 = bData6
                    Case 43 'Data7
                        tVByte1 = bData7
                    Case 46 'Data8
                        tVByte1 = bData8
                    Case 49 'Data9
                        tVByte1 = bData9
                    Case 52 'Data10
                        tVByte1 = bData10
                    Case 55 'Data11
                        tVByte1 = bData11
                    Case 58 'Data12
                        tVByte1 = bData12
                    Case 61 'Data13
                        tVByte1 = bData13
                    Case 64 'Data14
                        tVByte1 = bData14
                    Case 67 'Data15
                        tVByte1 = bData15
                    Case 70 'Data16
                        tVByte1 = bData16
                    Case 73 'Data17
                        tVByte1 = bData17
                    Case 76 'Data18
                        tVByte1 = bData18
                    Case 79 'Data19
                        tVByte1 = bData19
                    Case 82 'Data20
                        tVByte1 = bData20
                    Case 85 'Data21
                        tVByte1 = bData21
                    Case 88 'Data22
                        tVByte1 = bData22
                    Case 91 'Data23
                        tVByte1 = bData23
                End Select
                If tVByte1 IsNot Nothing Then
                    intSum = tVByte1.Length
                Else
                    intSum = 0
                End If
            End If

            ' With intSum 0 and an empty buffer this becomes ReDim to -1, which keeps the buffer
            ' empty rather than failing.
            ReDim Preserve tVbyte(iXLen + intSum - 1)

            For knts = 0 To intSum - 1 Step 1
                tVbyte(iXLen + knts) = tVByte1(knts)
            Next

            iXLen = tVbyte.Length
            ReDim tVByte1(-1)

            ' The third part (control j-2) is appended last, giving the byte order j, j-1, j-2.
            If GroupBox2.Controls(j - 2).Text <> "" Then
                tVByte1 = CBinShowStr2BinA(GroupBox2.Controls(j - 2).Text)

                ReDim Preserve tVbyte(iXLen + tVByte1.Length - 1)
                For knts = 0 To tVByte1.Length - 1 Step 1
                    tVbyte(iXLen + knts) = tVByte1(knts)
                Next
            End If

            ' ULong avoids overflow while summing, and And 255 keeps only the low byte. For
            ' example, bytes FF and 02 sum to 257, which leaves 1, and PadLeft shows it as 01.
            Dim ulSum As ULong = 0
            If tVbyte.Length Then
                For ints = 0 To tVbyte.Length - 1 Step 1
                    ulSum = ulSum + tVbyte(ints)
                Next
                ulSum = ulSum And 255
                GroupBox2.Controls(jnts).Text = Hex(ulSum).PadLeft(2, "0")
            End If
            ' Steps to the first control of the next section.
            j = j - 3
        Next

    End Sub

    ''' <summary>
    ''' Uses the same section walk as btnSecChkSum_Click, but creates the buffer once before the
    ''' loop and appends every section's bytes to it. The result is a single checksum over all 23
    ''' sections, written to txtTotalCS.
    ''' </summary>
    Private Sub btnTotalCS_Click(sender As Object, e As EventArgs) Handles btnTotalCS.Click
        Dim tVbyte() As Byte = Nothing
        Dim tVByte1() As Byte = Nothing
        Dim iXLen, knts, intSum, jnts As Integer
        Dim ints, j As Integer
        Dim ulTotalSum As ULong = 0
        '各區段的檢查和
        j = 92
        ' The buffer is created only here, not inside the loop, so bytes accumulate across all
        ' sections.
        ReDim tVbyte(-1)
        iXLen = 0
        For jnts = 1 To 23

            ReDim tVByte1(-1)

            If GroupBox2.Controls(j).Text <> "" Then
                tVByte1 = CBinShowStr2BinA(GroupBox2.Controls(j).Text)
            End If
            If tVByte1.Length Then
                ReDim Preserve tVbyte(iXLen + tVByte1.Length - 1)
                For knts = 0 To tVByte1.Length - 1 Step 1
                    tVbyte(iXLen + knts) = tVByte1(knts)
                Next
            End If
            If tVbyte.Length Then iXLen = tVbyte.Length

            If blnBinaryContex = True Then '將轉換後的內容複製到緩衝區
                If GroupBox2.Controls(j - 1).Text <> "" Then
                    tVByte1 = CBinShowStr2BinA(GroupBox2.Controls(j - 1).Text)
                    intSum = tVByte1.Length
                Else
                    intSum = 0
                End If
            Else
                Select Case j - 1
                    Case 25 'Data1
                        tVByte1 = bData1
                    Case 28 'Data2
                        tVByte1 = bData2
                    Case 31 'Data3
                        tVByte1 = bData3
                    Case 34 'Data4
                        tVByte1 = bData4
                    Case 37 'Data5
                        tVByte1 = bData5
                    Case 40 'Data6
                        tVByte1 = bData6
                    Case 43 'Data7
                        tVByte1 = bData7
                    Case 46 'Data8
                        tVByte1 = bData8
                    Case 49 'Data9
                        tVByte1 = bData9
                    Case 52 'Data10
                        tVByte1 = bData10
                    Case 55 'Data11
                        tVByte1 = bData11
                    Case 58 'Data12
                        tVByte1 = bData12
                    Case 61 'Data13
                        tVByte1 = bData13
                    Case 64 'Data14
                        tVByte1 = bData14
                    Case 67 'Data15
                        tVByte1 = bData15
                    Case 70 'Data16
                        tVByte1 = bData16
                    Case 73 'Data17
                        tVByte1 = bData17
                    Case 76 'Data18
                        tVByte1 = bData18
                    Case 79 'Data19
                        tVByte1 = bData19
                    Case 82 'Data20
                        tVByte1 = bData20
                    Case 85 'Data21
                        tVByte1 = bData21
                    Case 88 'Data22
                        tVByte1 = bData22
                    Case 91 'Data23
                        tVByte1 = bData23
                End Select
                If tVByte1 IsNot Nothing Then
                    intSum = tVByte1.Length
                Else
                    intSum = 0
                End If
            End If

            ReDim Preserve tVbyte(iXLen + intSum - 1)

            For knts = 0 To intSum - 1 Step 1
                tVbyte(iXLen + knts) = tVByte1(knts)
            Next

            iXLen = tVbyte.Length

            ReDim tVByte1(-1)

            If GroupBox2.Controls(j - 2).Text <> "" Then
                tVByte1 = CBinShowStr2BinA(GroupBox2.Controls(j - 2).Text)

                ReDim Preserve tVbyte(iXLen + tVByte1.Length - 1)
                For knts = 0 To tVByte1.Length - 1 Step 1
                    tVbyte(iXLen + knts) = tVByte1(knts)
                Next
                ' Keeps iXLen equal to the buffer length so the next section appends after these
                ' bytes.
                iXLen = tVbyte.Length
            End If
            j = j - 3
        Next

        ' If every section is empty, txtTotalCS keeps its previous text.
        If tVbyte.Length Then
            For ints = 0 To tVbyte.Length - 1 Step 1
                ulTotalSum = ulTotalSum + tVbyte(ints)
            Next
            ulTotalSum = ulTotalSum And 255
            txtTotalCS.Text = Hex(ulTotalSum).PadLeft(2, "0")
        End If
    End Sub
End Class
