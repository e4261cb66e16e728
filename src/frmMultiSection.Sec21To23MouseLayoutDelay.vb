' Wires the section 21–23 Head, Context and End boxes to shared caret handling, lays out the whole
' form relative to a 1365×1024 baseline, and filters and commits the microsecond field. Each
' MouseDown passes the box with its entries from the per-section TextNowPosition and
' HexDataCharCount arrays to privateModule.MousePositioned, where section N uses index N−1. Each
' Leave clears the shared blnInsertNum flag. SizeChanged widens the Context column and moves the
' End, checksum and bottom controls, and it shows the section 23 row only when the form is taller
' than 1024. txtMicroSec stores its value in iMicroSec only on Enter.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section 21 uses index 20 of the E arrays, matching the N−1 offset used by every MouseDown
    ''' handler here.
    ''' </summary>
    Private Sub Sec21End_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec21End.MouseDown
        privateModule.MousePositioned(TextNowPositionE(20), HexDataCharCountE(20), Sec21End)
    End Sub

    Private Sub Sec22Head_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sec22Head.Leave
        ' Every Leave handler resets blnInsertNum to 0, so the flag is cleared each time one of
        ' these boxes loses focus.
        blnInsertNum = 0
    End Sub

    Private Sub Sec22Head_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec22Head.MouseDown
        privateModule.MousePositioned(TextNowPositionH(21), HexDataCharCountH(21), Sec22Head)
    End Sub

    Private Sub Sec22Context_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sec22Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec22Context_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec22Context.MouseDown
        ' This reduces to blnBinaryContex Or rbSend_U.Checked. When the mode is not binary and the
        ' other send option is chosen, the click leaves the C arrays untouched. Plain Or evaluates
        ' both sides, which is harmless here.
        If blnBinaryContex Or (blnBinaryContex = False And rbSend_U.Checked) Then
            privateModule.MousePositioned(TextNowPositionC(21), HexDataCharCountC(21), Sec22Context)
        End If
    End Sub

    Private Sub Sec22End_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sec22End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec22End_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec22End.MouseDown
        privateModule.MousePositioned(TextNowPositionE(21), HexDataCharCountE(21), Sec22End)
    End Sub

    Private Sub Sec23Head_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sec23Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec23Head_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec23Head.MouseDown
        privateModule.MousePositioned(TextNowPositionH(22), HexDataCharCountH(22), Sec23Head)
    End Sub

    Private Sub Sec23Context_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sec23Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec23Context_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec23Context.MouseDown
        If blnBinaryContex Or (blnBinaryContex = False And rbSend_U.Checked) Then
            privateModule.MousePositioned(TextNowPositionC(22), HexDataCharCountC(22), Sec23Context)
        End If
    End Sub

    Private Sub Sec23End_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sec23End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec23End_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sec23End.MouseDown
        privateModule.MousePositioned(TextNowPositionE(22), HexDataCharCountE(22), Sec23End)
    End Sub

    Private Sub frmMultiSection_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' ModuleWidth is the extra width over the 1365 baseline. It is negative when the form is
        ' narrower. For example, a width of 1465 gives 100: GroupBox2 becomes 1435 wide, each
        ' Context box 912, the End column moves to X 1137 and the checksum column to X 1343.
        Dim ModuleWidth As Integer = Me.Width - 1365
        GroupBox2.Width = 1335 + ModuleWidth
        ' Only extra height beyond 1024 goes to GroupBox2, and only then is row 23 shown. At 1024
        ' or less the group stays 772 high and row 23 is hidden, although its End box and checksum
        ' are still positioned below.
        If Me.Height > 1024 Then
            GroupBox2.Height = 772 + (Me.Height - 1024)
            Sec23Head.Visible = True
            Sec23Context.Visible = True
            Sec23End.Visible = True
        Else
            GroupBox2.Height = 772
            Sec23Head.Visible = False
            Sec23Context.Visible = False
            Sec23End.Visible = False
        End If
        Dim AdjustY As Point
        ' The bottom controls move by half the extra width so they stay centred. The division
        ' gives a Double that is rounded when stored in the Integer field: a width of 1466 gives
        ' 50.5, which rounds to even as 50.
        AdjustY.X = (Me.Width - 1365) / 2
        ' This is zero or negative when the form is 1024 high or less, so the bottom controls move
        ' up with it.
        AdjustY.Y = Me.Height - 1024
        Sec1Context.Width = 812 + ModuleWidth
        Sec2Context.Width = 812 + ModuleWidth
        Sec3Context.Width = 812 + ModuleWidth
        Sec4Context.Width = 812 + ModuleWidth
        Sec5Context.Width = 812 + ModuleWidth
        Sec6Context.Width = 812 + ModuleWidth
        Sec7Context.Width = 812 + ModuleWidth
        Sec8Context.Width = 812 + ModuleWidth
        Sec9Context.Width = 812 + ModuleWidth
        Sec10Context.Width = 812 + ModuleWidth
        Sec11Context.Width = 812 + ModuleWidth
        Sec12Context.Width = 812 + ModuleWidth
        Sec13Context.Width = 812 + ModuleWidth
        Sec14Context.Width = 812 + ModuleWidth
        Sec15Context.Width = 812 + ModuleWidth
        Sec16Context.Width = 812 + ModuleWidth
        Sec17Context.Width = 812 + ModuleWidth
        Sec18Context.Width = 812 + ModuleWidth
        Sec19Context.Width = 812 + ModuleWidth
        Sec20Context.Width = 812 + ModuleWidth
        Sec21Context.Width = 812 + ModuleWidth
        Sec22Context.Width = 812 + ModuleWidth
        Sec23Context.Width = 812 + ModuleWidth
        ' The End boxes share one X. Their Y values step by 32 to 34 and are repeated exactly for
        ' the checksum boxes, so each checksum lines up with its section's row.
        Dim LocEndX As Integer = 1037 + ModuleWidth
        Dim LocEndXY As Point
        LocEndXY.X = LocEndX
        LocEndXY.Y = 41
        Sec1End.Location = LocEndXY
        LocEndXY.Y = 73
        Sec2End.Location = LocEndXY
        LocEndXY.Y = 105
        Sec3End.Location = LocEndXY
        LocEndXY.Y = 137
        Sec4End.Location = LocEndXY
        LocEndXY.Y = 170
        Sec5End.Location = LocEndXY
        LocEndXY.Y = 203
        Sec6End.Location = LocEndXY
        LocEndXY.Y = 236
        Sec7End.Location = LocEndXY
        LocEndXY.Y = 269
        Sec8End.Location = LocEndXY
        LocEndXY.Y = 301
        Sec9End.Location = LocEndXY
        LocEndXY.Y = 334
        Sec10End.Location = LocEndXY
        LocEndXY.Y = 367
        Sec11End.Location = LocEndXY
        LocEndXY.Y = 401
        Sec12End.Location = LocEndXY
        LocEndXY.Y = 434
        Sec13End.Location = LocEndXY
        LocEndXY.Y = 468
        Sec14End.Location = LocEndXY
        LocEndXY.Y = 502
        Sec15End.Location = LocEndXY
        LocEndXY.Y = 535
        Sec16End.Location = LocEndXY
        LocEndXY.Y = 568
        Sec17End.Location = LocEndXY
        LocEndXY.Y = 601
        Sec18End.Location = LocEndXY
        LocEndXY.Y = 634
        Sec19End.Location = LocEndXY
        LocEndXY.Y = 667
        Sec20End.Location = LocEndXY
        LocEndXY.Y = 701
        Sec21End.Location = LocEndXY
        LocEndXY.Y = 735
        Sec22End.Location = LocEndXY

        LocEndXY.Y = 769
        Sec23End.Location = LocEndXY
        ' The checksum column keeps a fixed 206 offset right of the End column, and its header
        ' button sits above the first row at Y 10.
        LocEndX = 1243 + ModuleWidth
        LocEndXY.X = LocEndX
        LocEndXY.Y = 10
        Me.btnSecChkSum.Location = LocEndXY
        LocEndXY.Y = 41
        Me.txtChkSum1.Location = LocEndXY
        LocEndXY.Y = 73
        Me.txtChkSum2.Location = LocEndXY
        LocEndXY.Y = 105
        Me.txtChkSum3.Location = LocEndXY
        LocEndXY.Y = 137
        Me.txtChkSum4.Location = LocEndXY
        LocEndXY.Y = 170
        Me.txtChkSum5.Location = LocEndXY
        LocEndXY.Y = 203
        Me.txtChkSum6.Location = LocEndXY
        LocEndXY.Y = 236
        Me.txtChkSum7.Location = LocEndXY
        LocEndXY.Y = 269
        Me.txtChkSum8.Location = LocEndXY
        LocEndXY.Y = 301
        Me.txtChkSum9.Location = LocEndXY
        LocEndXY.Y = 334
        Me.txtChkSum10.Location = LocEndXY
        LocEndXY.Y = 367
        Me.txtChkSum11.Location = LocEndXY
        LocEndXY.Y = 401
        Me.txtChkSum12.Location = LocEndXY

        LocEndXY.Y = 434
        Me.txtChkSum13.Location = LocEndXY
        LocEndXY.Y = 468
        Me.txtChkSum14.Location = LocEndXY
        LocEndXY.Y = 502
        Me.txtChkSum15.Location = LocEndXY
        LocEndXY.Y = 535
        Me.txtChkSum16.Location = LocEndXY
        LocEndXY.Y = 568
        Me.txtChkSum17.Location = LocEndXY
        LocEndXY.Y = 601
        Me.txtChkSum18.Location = LocEndXY
        LocEndXY.Y = 634
        Me.txtChkSum19.Location = LocEndXY
        LocEndXY.Y = 667
        Me.txtChkSum20.Location = LocEndXY
        LocEndXY.Y = 701
        Me.txtChkSum21.Location = LocEndXY
        LocEndXY.Y = 735
        Me.txtChkSum22.Location = LocEndXY
        LocEndXY.Y = 769
        Me.txtChkSum23.Location = LocEndXY
        GroupBox3.Location = New Point(19 + AdjustY.X, 817 + AdjustY.Y)
        lblContext.Location = New Point(570 + AdjustY.X, 18)
        ' Doubling the half-width shift moves lblEnd by about the full extra width, so it follows
        ' the End column rather than the centred controls.
        lblEnd.Location = New Point(1122 + AdjustY.X * 2, 18)
        btnOpen.Location = New Point(276 + AdjustY.X, 834 + AdjustY.Y)
        btnClose.Location = New Point(384 + AdjustY.X, 834 + AdjustY.Y)
        btnContextMode.Location = New Point(859 + AdjustY.X, 834 + AdjustY.Y)
        btnLoad.Location = New Point(1051 + AdjustY.X, 834 + AdjustY.Y)
        btnSave.Location = New Point(1124 + AdjustY.X, 834 + AdjustY.Y)
        btnClear.Location = New Point(1197 + AdjustY.X, 834 + AdjustY.Y)
        btnSend.Location = New Point(1269 + AdjustY.X, 834 + AdjustY.Y)
        btnCycle.Location = New Point(522 + AdjustY.X, 834 + AdjustY.Y)
        btnStop.Location = New Point(620 + AdjustY.X, 834 + AdjustY.Y)
        Label3.Location = New Point(270 + AdjustY.X, 884 + AdjustY.Y)
        txtMicroSec.Location = New Point(420 + AdjustY.X, 883 + AdjustY.Y)
        chkMultiSecAutoLoad.Location = New Point(240 + AdjustY.X, 918 + AdjustY.Y)
        chkPreTransM.Location = New Point(377 + AdjustY.X, 908 + AdjustY.Y)
        btnFmBig.Location = New Point(1191 + AdjustY.X, 943 + AdjustY.Y)
        GroupBox1.Location = New Point(591 + AdjustY.X, 875 + AdjustY.Y)
        Label5.Location = New Point(237 + AdjustY.X, 951 + AdjustY.Y)
        btnFormat.Location = New Point(749 + AdjustY.X, 834 + AdjustY.Y)
        btnTotalCS.Location = New Point(959 + AdjustY.X, 943 + AdjustY.Y)
        txtTotalCS.Location = New Point(1092 + AdjustY.X, 946 + AdjustY.Y)
    End Sub

    Private Sub txtMicroSec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMicroSec.KeyDown
        ' Only keys whose ChrN result is numeric, plus Back, Delete, Left and Right, reach the
        ' box. Every other key press is suppressed.
        If Not (IsNumeric(privateModule.ChrN(e.KeyCode))) And Not (e.KeyCode = Keys.Back) And Not (e.KeyCode = Keys.Delete) And Not (e.KeyCode = Keys.Left) And Not (e.KeyCode = Keys.Right) Then
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub txtMicroSec_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMicroSec.KeyUp
        ' The value is committed on Enter, so typed digits do not change iMicroSec until then.
        If e.KeyCode = Keys.Enter Then
            Dim MicroSecValue As Integer
            ' If the text is empty or does not fit in an Integer, TryParse fails and iMicroSec
            ' keeps its previous value.
            If Integer.TryParse(txtMicroSec.Text, MicroSecValue) Then
                iMicroSec = MicroSecValue
            End If
        End If
    End Sub
End Class
