''' <summary>
''' Lets the user pick a subject from the standard subjects not yet in VorhandeneFächer, or define a
''' new one through frmFachHinzufügenAnderes, which is then added to StandardFächer and saved.
''' Selecting a list entry loads its stored flags into the checkboxes, where the user can still
''' change them. GewähltesFach then builds a clsFach from the selected name and the current checkbox
''' states.
''' </summary>
Public Class frmFächer
    Private StandardFächer As clsStandardFächer
    Public Sub New(ByVal StandardFächer As clsStandardFächer, ByVal VorhandeneFächer As clsFächer)
        Me.InitializeComponent()
        Me.StandardFächer = StandardFächer
        For i As Integer = 0 To StandardFächer.Count - 1
            ' Names that are already present are left out, so the list holds only subjects that
            ' can still be added.
            If VorhandeneFächer.IndexOf(StandardFächer.Item(i).Name) = -1 Then
                Me.lstFächer.Items.Add(StandardFächer.Item(i).Name)
            End If
        Next
        If Me.lstFächer.Items.Count > 0 Then
            ' Preselecting the first entry fires SelectedIndexChanged, which fills the checkboxes.
            ' With an empty list nothing is selected, and the add button does nothing.
            Me.lstFächer.SelectedIndex = 0
        End If
    End Sub

    Private Sub chkHauptfach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHauptfach.CheckedChanged
        chkSchulaufgabenDoppelt.Enabled = chkHauptfach.Checked
    End Sub

    Private Sub cmdNeuesFachHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeuesFachHinzufügen.Click
        Using FachHinzufügen As New frmFachHinzufügenAnderes
            If FachHinzufügen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim Fach As clsStandardFach = FachHinzufügen.Fach
                If Me.StandardFächer.IndexOf(Fach.Name) = -1 Then
                    Me.StandardFächer.Add(Fach)
                    Me.StandardFächer.Speichern()
                    Me.lstFächer.SelectedIndex = Me.lstFächer.Items.Add(Fach.Name)
                Else
                    ' For a name that already exists in StandardFächer, nothing is added and its
                    ' list entry is selected instead. If that name was filtered out as already
                    ' present, IndexOf gives -1 and the selection is cleared.
                    Me.lstFächer.SelectedIndex = Me.lstFächer.Items.IndexOf(Me.StandardFächer.Item(Me.StandardFächer.IndexOf(Fach.Name)).Name)
                End If
            End If
        End Using
    End Sub

    Private Sub cmdFachHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFachHinzufügen.Click
        If Me.lstFächer.SelectedIndex > -1 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub lstFächer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFächer.DoubleClick
        Me.cmdFachHinzufügen_Click(sender, e)
    End Sub

    Private Sub lstFächer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFächer.SelectedIndexChanged
        If lstFächer.SelectedIndex > -1 Then
            ' Each time the selection moves, this replaces any manual checkbox changes with the
            ' stored flags.
            Me.chkHauptfach.Checked = Me.StandardFächer.Item(Me.lstFächer.SelectedItem.ToString).Hauptfach
            Me.chkSchulaufgabenDoppelt.Checked = Me.StandardFächer.Item(Me.lstFächer.SelectedItem.ToString).SchulaufgabenDoppelt
        End If
    End Sub

    Friend ReadOnly Property GewähltesFach() As clsFach
        Get
            If lstFächer.SelectedIndex > -1 Then
                Dim Fach As New clsFach
                Fach.Name = lstFächer.SelectedItem.ToString
                Fach.Hauptfach = chkHauptfach.Checked
                Fach.SchulaufgabenDoppelt = chkSchulaufgabenDoppelt.Checked
                Return Fach
            Else
                Return Nothing
            End If
        End Get
    End Property
End Class
