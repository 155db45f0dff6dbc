''' <summary>
''' Draws a bar chart of how many entries each value 1 to 6 (from GetNotenZahl) has, either for one
''' year or summed over all years, and either for one subject or for all subjects. The constructor
''' places six caption labels along the bottom of picStatistik and six coloured bar labels above
''' them, then fills the year combo. Selecting a year rebuilds the subject combo and keeps the
''' previous subject where it still exists. Aktualisieren then collects the six counts, scales the
''' bars against the largest count and writes each count into its caption.
''' </summary>
Public Class frmNotenstatistik
#Region "Deklarationen"
    ''' <summary>
    ''' Index 0 to 5 holds the bar for value 1 to 6. The caption array below uses the same indexing.
    ''' </summary>
    Dim lblNote(5) As Label
    Dim lblBeschreibung(5) As Label
    Dim Jahrgänge As clsJahrgänge
#End Region

#Region "Konstruktor"
    Sub New(ByVal Jahrgänge As clsJahrgänge, ByVal GewähltesJahrIndex As Integer)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Jahrgänge = Jahrgänge

        Dim i As Byte
        For i = 0 To 5
            Me.lblBeschreibung(i) = New Label
            ' Each column starts at i times a sixth of the picture width; with a width of 600,
            ' caption i = 2 (value 3) sits at x = 200.
            Me.lblBeschreibung(i).Location = New Point(CInt((Me.picStatistik.Width / 6) * i), Me.picStatistik.Height - Me.lblBeschreibung(i).Height)
            Me.lblBeschreibung(i).Anchor = AnchorStyles.Bottom
            Me.lblBeschreibung(i).Text = CStr(i + 1)
            Me.lblBeschreibung(i).Parent = picStatistik
            Me.lblBeschreibung(i).Visible = True
            Me.lblBeschreibung(i).BringToFront()

            Me.lblNote(i) = New Label
            ' The bar starts 3 pixels above its caption. Its real height and top are set later by
            ' Aktualisieren.
            Me.lblNote(i).Location = New Point(CInt((Me.picStatistik.Width / 6) * i), Me.lblBeschreibung(i).Top - Me.lblNote(i).Height - 3)
            ' Values 1 and 2 are green, 3 and 4 orange, and 5 and 6 red.
            Select Case i
                Case 0, 1
                    Me.lblNote(i).BackColor = Color.Green
                Case 2, 3
                    Me.lblNote(i).BackColor = Color.Orange
                Case 4, 5
                    Me.lblNote(i).BackColor = Color.Red
            End Select
            Me.lblNote(i).AutoSize = False
            Me.lblNote(i).Text = ""
            ' Integer division makes the bar half a column wide; a width of 600 gives 50 pixels.
            Me.lblNote(i).Width = Me.picStatistik.Width \ (6 * 2)
            Me.lblNote(i).Parent = picStatistik
            Me.lblNote(i).Visible = True
        Next

        'Combobxen Jahr und Fach füllen
        Me.cmbJahr.Items.Add("Alle Jahrgänge")
        Dim n As Integer
        For n = 0 To Jahrgänge.Count - 1
            ' A year with Jahrgang value N is listed as "N/N+1".
            Me.cmbJahr.Items.Add(Jahrgänge(n).Jahrgang.ToString & "/" & (Jahrgänge(n).Jahrgang + 1).ToString)
        Next

        ' Combo index 0 is "Alle Jahrgänge", so year n sits at n + 1; a passed index past the
        ' last year falls back to the last entry. Setting the index raises
        ' cmbJahr_SelectedIndexChanged, which fills cmbFach and draws the chart.
        If GewähltesJahrIndex + 1 >= Me.cmbJahr.Items.Count Then
            Me.cmbJahr.SelectedIndex = Me.cmbJahr.Items.Count - 1
        Else
            Me.cmbJahr.SelectedIndex = GewähltesJahrIndex + 1
        End If
    End Sub
#End Region

#Region "Statistik anzeigen"
    Sub Aktualisieren()
        ' Index -1 occurs while cmbFach is empty or being cleared, so nothing is drawn then.
        If Me.cmbFach.SelectedIndex > -1 Then
            Dim maxNoten As Integer
            Dim NotenFach(5) As Integer
            If Me.cmbJahr.SelectedIndex = 0 Then
                For n As Integer = 0 To Jahrgänge.Count - 1
                    ' Subject index 0 is "Alle Fächer", so the counts over the whole subject
                    ' collection of each year are added.
                    If Me.cmbFach.SelectedIndex = 0 Then
                        For i As Byte = 0 To 5
                            NotenFach(i) += Jahrgänge(n).Fächer.GetNotenZahl(i + 1)
                        Next
                    Else
                        ' The subject is looked up by name because its position differs per year.
                        ' Years without that subject add nothing.
                        Dim iFach As Integer = Jahrgänge(n).Fächer.IndexOf(Me.cmbFach.SelectedItem.ToString)
                        If iFach > -1 Then
                            For iNote As Byte = 0 To 5
                                NotenFach(iNote) += Jahrgänge(n).Fächer.Item(iFach).GetNotenZahl(iNote + 1)
                            Next
                        End If
                    End If
                Next
            Else
                ' Subtract one to skip the "Alle Jahrgänge" entry.
                Dim iJahrgang As Integer = Me.cmbJahr.SelectedIndex - 1

                If Me.cmbFach.SelectedIndex = 0 Then
                    For iNote As Byte = 0 To 5
                        NotenFach(iNote) = Jahrgänge(iJahrgang).Fächer.GetNotenZahl(iNote + 1)
                    Next
                Else
                    Dim iFach As Integer = Jahrgänge(iJahrgang).Fächer.IndexOf(Me.cmbFach.SelectedItem.ToString)
                    ' If this year lacks the subject, all six counts stay zero and the bars become
                    ' flat.
                    If iFach > -1 Then
                        For iNote As Byte = 0 To 5
                            NotenFach(iNote) = Jahrgänge(iJahrgang).Fächer(iFach).GetNotenZahl(iNote + 1)
                        Next
                    End If
                End If
            End If

            Dim Note As Byte
            For Note = 0 To 5
                If NotenFach(Note) > maxNoten Then
                    maxNoten = NotenFach(Note)
                End If
            Next

            Dim höhenfaktor As Single
            If maxNoten = 0 Then
                höhenfaktor = 0
            Else
                ' The largest count fills the space above the captions up to 3 pixels below the
                ' top. With a caption top of 280 and a maximum of 10, the factor is 27.7, so a
                ' count of 5 gives a bar of 138 pixels. A maximum of 0 gives zero-height bars
                ' instead of a division by zero.
                höhenfaktor = CSng(Me.lblBeschreibung(0).Top - 3) / CSng(maxNoten)
            End If

            For Note = 0 To 5
                ' A caption reads, for example, "3 (12)" for value 3 with 12 entries.
                Me.lblBeschreibung(Note).Text = CStr(Note + 1) & " (" & NotenFach(Note).ToString & ")"
                Me.lblNote(Note).Height = CInt(NotenFach(Note) * höhenfaktor)
                ' Bars are bottom-aligned on their caption and grow upward.
                Me.lblNote(Note).Top = Me.lblBeschreibung(Note).Top - Me.lblNote(Note).Height
            Next
        End If
    End Sub
#End Region

#Region "Ereignisbehandlungen"
    Private Sub cmbJahr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbJahr.SelectedIndexChanged
        If Me.cmbJahr.SelectedIndex > -1 Then
            ' The subject is saved before Clear, because Clear discards the selection.
            Dim SelectedItem As Object = Me.cmbFach.SelectedItem
            Me.cmbFach.Items.Clear()

            Me.cmbFach.Items.Add("Alle Fächer")
            If Me.cmbJahr.SelectedIndex = 0 Then
                For i As Integer = 0 To Jahrgänge.Count - 1
                    For n As Integer = 0 To Jahrgänge(i).Fächer.Count - 1
                        ' Duplicates are skipped, so a subject taught in several years is listed
                        ' once.
                        If Me.cmbFach.Items.IndexOf(Jahrgänge(i).Fächer(n).Name) = -1 Then
                            Me.cmbFach.Items.Add(Jahrgänge(i).Fächer(n).Name)
                        End If
                    Next
                Next
            Else
                For n As Integer = 0 To Jahrgänge(Me.cmbJahr.SelectedIndex - 1).Fächer.Count - 1
                    Me.cmbFach.Items.Add(Jahrgänge(Me.cmbJahr.SelectedIndex - 1).Fächer(n).Name)
                Next
            End If

            ' Reselect the same subject name if the new list has it; otherwise fall back to "Alle
            ' Fächer". Changing the index also raises cmbFach_SelectedIndexChanged.
            If SelectedItem IsNot Nothing Then
                If Me.cmbFach.Items.IndexOf(SelectedItem) = -1 Then
                    Me.cmbFach.SelectedIndex = 0
                Else
                    Me.cmbFach.SelectedIndex = Me.cmbFach.Items.IndexOf(SelectedItem)
                End If
            Else
                Me.cmbFach.SelectedIndex = 0
            End If

            Aktualisieren()
        End If
    End Sub

    Private Sub cmbFach_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFach.SelectedIndexChanged
        ' Every subject change redraws the chart, including the change to -1 during Clear, which
        ' Aktualisieren ignores.
        Aktualisieren()
    End Sub
#End Region
End Class
