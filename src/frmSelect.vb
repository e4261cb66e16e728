''' <summary>
''' Stores the chosen text encoding in USelection.rbSelect as a one-letter code; for the universal
''' option it also stores the code page that iEncodingCode.GetEncodingCode gives for the combo box
''' index.
''' </summary>
Public Class frmSelect
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If rbTraditional.Checked = True Then
            USelection.rbSelect = "T"
        ElseIf rbSimplified.Checked = True Then
            USelection.rbSelect = "S"
        ElseIf rbKorean.Checked = True Then
            USelection.rbSelect = "K"
        ElseIf rbJapanese.Checked Then
            USelection.rbSelect = "J"
        ElseIf rbUniversal.Checked Then
            USelection.rbSelect = "V"
            iUniversal_US.iCodePage = iEncodingCode.GetEncodingCode(cmbUniversal_U.SelectedIndex)
        End If
        Me.Close()
    End Sub

    Private Sub cmbUniversal_U_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbUniversal_U.SelectedIndexChanged
        iUniversal_US.iCodePage = iEncodingCode.GetEncodingCode(cmbUniversal_U.SelectedIndex)
    End Sub

    Private Sub frmSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Preselecting index 23 also fires SelectedIndexChanged, so a code page is set even if the
        ' combo box is never touched.
        cmbUniversal_U.SelectedIndex = 23
    End Sub
End Class
