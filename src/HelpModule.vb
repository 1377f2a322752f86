''' <summary>
''' Lookup lists that a screen opens to pick a code.
''' </summary>
Public Module HelpModule
    ''' <summary>
    ''' Shows the branches (adbranches) in a modal list with the row whose mRetField equals mValue
    ''' selected. Enter or a double-click returns the chosen row's mRetField as text; Esc or closing
    ''' the list returns "". The other arguments (field, calling form, typed text, filter) are the
    ''' caller's; the branch list needs none of them.
    ''' </summary>
    Public Function HelpShow(ByVal mHelpOn As String, ByVal mFormName As String, ByVal mText As String, ByVal mRetField As String, ByVal mValue As Double, ByVal mCond As String) As String
        Using frm As New HelpForm
            frm.mRetField = mRetField
            frm.HelpGrid.DataSource = getdata(dsnCompType, dsnCompStr, "select brancode, brandesc from adbranches order by brancode")
            frm.mValue = mValue
            frm.ShowDialog()
            Return frm.mChosen
        End Using
    End Function

    Private Class HelpForm
        Inherits Form
        Friend WithEvents HelpGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}
        Friend mRetField As String, mValue As Double, mChosen As String = ""

        Public Sub New()
            Text = "Help"
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(420, 300)
            Controls.Add(HelpGrid)
        End Sub

        Private Sub HelpForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            For Each row As DataGridViewRow In HelpGrid.Rows
                If Val(row.Cells(mRetField).Value) = mValue Then HelpGrid.CurrentCell = row.Cells(0)
            Next
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Enter
                    Choose()
                Case Keys.Escape
                    Close()
                Case Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
            Return True
        End Function

        Private Sub HelpGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles HelpGrid.CellDoubleClick
            If e.RowIndex >= 0 Then Choose()
        End Sub

        Private Sub Choose()
            If HelpGrid.CurrentRow IsNot Nothing Then mChosen = HelpGrid.CurrentRow.Cells(mRetField).Value.ToString
            Close()
        End Sub
    End Class
End Module
