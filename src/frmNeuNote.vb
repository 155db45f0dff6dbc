' Small dialog for picking one of two options, oral or written. The choice is confirmed either by
' the add button or by double-clicking an option. A double-click is detected by timing consecutive
' clicks against the system double-click interval read in the constructor. After OK the caller
' reads MündlichGewählt.
Option Explicit On
Imports Microsoft.Win32
Public Class frmNeuNote
    Private DoubleClickTime As Short, tmpLastClickS, tmpLastClickM As Date
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Uses the Windows mouse setting for the double-click interval; a missing or non-numeric
        ' value falls back to 500 ms.
        Try : DoubleClickTime = Registry.CurrentUser.CreateSubKey("Control Panel\Mouse\").GetValue("DoubleClickSpeed", 500)
        Catch Ex As Exception : DoubleClickTime = 500 : End Try
    End Sub
    Private Sub cmdHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHinzufügen.Click
        Hinzufügen()
    End Sub
    Private Sub optSchriftliche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSchriftliche.Click
        ' Clearing the other option's timestamp means a click on each option in quick succession
        ' never counts as a double-click; the initial empty date is far in the past, so a first
        ' click never triggers.
        If Now.Subtract(tmpLastClickS).TotalMilliseconds <= DoubleClickTime Then Hinzufügen() Else tmpLastClickS = Now : tmpLastClickM = Nothing
    End Sub
    Private Sub optMündliche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMündliche.Click
        If Now.Subtract(tmpLastClickM).TotalMilliseconds <= DoubleClickTime Then Hinzufügen() Else tmpLastClickM = Now : tmpLastClickS = Nothing
    End Sub
    Private Sub Hinzufügen()
        ' OK is set only when an option is checked, so MündlichGewählt being False then means the
        ' written option was chosen.
        If optMündliche.Checked OrElse optSchriftliche.Checked Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Friend ReadOnly Property MündlichGewählt() As Boolean
        Get
            Return optMündliche.Checked
        End Get
    End Property
End Class
