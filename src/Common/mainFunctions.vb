Imports System.Text.RegularExpressions

Namespace Common
Partial Public Class mainFunctions

    ' Records the staff member's admin level (0 = not an admin) for the forms that check it,
    ' and enables the main-form buttons a non-admin may not use only for admins.
    Public Shared Sub restrictAccess(ByVal isAdmin As Integer)
        Constants.isAdmin = isAdmin
        Dim allowed As Boolean = (isAdmin <> 0)
        frmMain.btnDeleteOrder.Enabled = allowed
        frmMain.btnPOSOptions.Enabled = allowed
        frmMain.btnUpdatePOS.Enabled = allowed
    End Sub

    ' 0 = pay & order, 1 = order only, 2 = mobile, 3 = waiter POS.
    Public Shared Sub changeRestType(ByVal newType As Integer)
        Constants.restType = newType
    End Sub

    ' Keeps letters, digits, white space and - , . /
    Public Shared Function removeSpecialCharacters(ByVal theText As String) As String
        Return Regex.Replace(theText, "[^\p{L}\p{N}\s\-,./]", "")
    End Function

    ' KeyPress filter for amount boxes: digits, control keys and a single decimal point.
    Public Shared Sub checkIfNumberIsDouble(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not CStr(sender.Text).Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

End Class
End Namespace
