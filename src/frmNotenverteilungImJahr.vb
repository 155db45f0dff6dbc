' Draws a monthly bar chart of grades inside picNotenverteilung, with one bar label and one
' caption label per month. The constructor builds the labels and fills cmbJahr with an all-years
' entry followed by one entry per Jahrgang. Selecting a year rebuilds cmbFach and calls
' Aktualisieren, which sums grades per month through Notenzählen, then resizes and colors the
' bars. Setting cmbJahr.SelectedIndex in the constructor fires that handler, so the chart is drawn
' during construction. Entry 0 of both combo boxes means "all", so every other combo index is one
' higher than the matching Jahrgänge or Fächer index.
Imports System.Windows.Forms
Imports System.Drawing

Public Class frmNotenverteilungImJahr

    ''' <summary>
    ''' Bars for January to December at indexes 0 to 11. Aktualisieren sets their height and color.
    ''' </summary>
    Private lblMonat(11) As Label
    ''' <summary>
    ''' Captions under the bars, filled by Aktualisieren with grade count, rounded mean and month
    ''' name. Their Top is the baseline for the bars.
    ''' </summary>
    Private lblBeschreibung(11) As Label
    Private Jahrgänge As clsJahrgänge
    Private Monat() As String = {"Januar", "Februar", "März", _
                                 "April", "Mai", "Juni", "Juli", "August", _
                                 "September", "Oktober", "November", "Dezember"}

    Public Sub New(ByVal Jahrgänge As clsJahrgänge, ByVal GewähltesJahrIndex As Integer)

        Me.InitializeComponent()

        Dim i As Byte
        Dim n As Integer


        Me.Jahrgänge = Jahrgänge

        For i = 0 To 11
            lblBeschreibung(i) = New Label
            ' Doubled so the caption can hold two lines: the count with the mean, then the month
            ' name.
            lblBeschreibung(i).Height *= 2
            ' Each month gets a column a twelfth of the picture wide. A width of 600 gives columns
            ' starting at 0, 50, …, 550, with the Double converted to Integer for Point.
            lblBeschreibung(i).Location = New Point(picNotenverteilung.Width / 12 * i, picNotenverteilung.Height - lblBeschreibung(i).Height)
            lblBeschreibung(i).Anchor = AnchorStyles.Bottom
            lblBeschreibung(i).Text = (i + 1).ToString
            lblBeschreibung(i).Parent = picNotenverteilung
            lblBeschreibung(i).Visible = True
            lblBeschreibung(i).BringToFront()

            lblMonat(i) = New Label
            ' The bar sits 3 pixels above its caption. Aktualisieren later moves its top so that
            ' its bottom stays there.
            lblMonat(i).Location = New Point(picNotenverteilung.Width / 12 * i, lblBeschreibung(i).Top - lblMonat(i).Height - 3)
            lblMonat(i).Parent = picNotenverteilung
            lblMonat(i).Visible = True
            ' AutoSize is off so the heights that Aktualisieren sets are kept.
            lblMonat(i).AutoSize = False
            lblMonat(i).Text = ""
            ' Integer division to a fourteenth of the width leaves a gap in each column. With 600
            ' pixels a bar is 42 wide in a 50 pixel column.
            lblMonat(i).Width = picNotenverteilung.Width \ 14
        Next

        cmbJahr.Items.Clear()
        cmbJahr.Items.Add("Alle Jahrgänge")

        For n = 0 To Jahrgänge.Count - 1
            cmbJahr.Items.Add(Jahrgänge(n).Jahrgang.ToString & "/" & (Jahrgänge(n).Jahrgang + 1).ToString)
        Next

        ' The index is shifted by one for the all-years entry and clamped to the last year. With
        ' three years and GewähltesJahrIndex 5, index 3 is selected; -1 selects all years.
        If GewähltesJahrIndex + 1 >= cmbJahr.Items.Count Then
            cmbJahr.SelectedIndex = cmbJahr.Items.Count - 1
        Else
            cmbJahr.SelectedIndex = GewähltesJahrIndex + 1
        End If


    End Sub

    Public Sub Aktualisieren()
        ' Both arrays are indexed by Datum.Month, 1 to 12, and element 0 stays unused. Notenzählen
        ' adds into them across all its calls.
        Dim Monatenote(12) As Long  'Gesamtnote in einem Monat
        Dim Monatenotencount(12) As Integer  'Anzahl der Noten in einem Monat
        Dim i As Integer
        Dim n As Integer
        Dim c As Byte
        Dim f As Integer
        Dim MaxNotencount As Integer
        Dim Schritt As Double
        Dim NotenMittel As Single
        Dim DblNotenmittel As Double


        ' Four cases: all years with all subjects, all years with one subject found by position in
        ' each year, or one year with all subjects or one subject.
        If cmbJahr.SelectedIndex = 0 Then
            If cmbFach.SelectedIndex = 0 Then
                For i = 0 To Jahrgänge.Count - 1
                    For n = 0 To Jahrgänge.Item(i).Fächer.Count - 1
                        Notenzählen(i, n, Monatenote, Monatenotencount)
                    Next
                Next
            Else
                For i = 0 To Jahrgänge.Count - 1
                    ' Years whose Fächer return -1 for the chosen entry add nothing.
                    f = Jahrgänge.Item(i).Fächer.IndexOf(cmbFach.SelectedItem)
                    If f > -1 Then
                        Notenzählen(i, f, Monatenote, Monatenotencount)
                    End If
                Next
            End If
        Else
            If cmbFach.SelectedIndex = 0 Then
                For n = 0 To Jahrgänge.Item(cmbJahr.SelectedIndex - 1).Fächer.Count - 1
                    Notenzählen(cmbJahr.SelectedIndex - 1, n, Monatenote, Monatenotencount)
                Next
            Else
                ' For a single year, cmbFach lists that year's subjects in Fächer order after the
                ' all entry. So its index minus one is the subject's index.
                Notenzählen(cmbJahr.SelectedIndex - 1, cmbFach.SelectedIndex - 1, Monatenote, Monatenotencount)
            End If
        End If

        ' The fullest month sets the scale for every bar.
        For c = 1 To 12
            If MaxNotencount < Monatenotencount(c) Then MaxNotencount = Monatenotencount(c)
        Next


        ' With no grade counted at all, Schritt stays 0 and every month shows 0 grades.
        ' The fullest month fills the height above the captions. With a top of 448 and a
        ' maximum of 8, Schritt is 56, so a month with 3 grades gets a 168 pixel bar.
        If MaxNotencount > 0 Then Schritt = lblBeschreibung(0).Top / MaxNotencount

        For c = 1 To 12
            lblMonat(c - 1).Height = CInt(Schritt * Monatenotencount(c))
            lblMonat(c - 1).Top = lblBeschreibung(c - 1).Top - lblMonat(c - 1).Height

            ' This is computed before the check. For an empty month the Double division 0 / 0
            ' gives NaN instead of an error, and that value is then dropped.
            DblNotenmittel = Monatenote(c) / Monatenotencount(c)
            If Monatenotencount(c) > 0 Then
                ' Rounds to one decimal, with halves away from zero. Grades 2, 3, 2, 2 sum to 9,
                ' and 9 / 4 = 2.25 becomes 2.3.
                NotenMittel = Math.Round(DblNotenmittel, 1, MidpointRounding.AwayFromZero)
            Else
                NotenMittel = 0
            End If

            ' The Single is formatted with the current culture, e.g. "4 (2,3)" under German
            ' settings.
            lblBeschreibung(c - 1).Text = Monatenotencount(c) & " (" & NotenMittel & ")" & Environment.NewLine & Monat(c - 1)

            ' An empty month has mean 0, matches no case and keeps its previous color. Its bar has
            ' height 0.
            Select Case NotenMittel
                Case 1 To 2.4
                    lblMonat(c - 1).BackColor = Color.Green
                Case 2.5 To 4.4
                    lblMonat(c - 1).BackColor = Color.Orange
                Case 4.5 To 6
                    lblMonat(c - 1).BackColor = Color.Red
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Adds one subject's oral grades, and its Schulaufgaben too if it is a Hauptfach, to the month
    ''' of each grade's Datum. Grades equal to 0 are not counted. The arrays need at least 13
    ''' elements.
    ''' </summary>
    Public Sub Notenzählen(ByVal Jahr As Integer, ByVal Fach As Integer, ByRef Monatenoten() As Long, ByRef Monatenotencount() As Integer)
        Dim Monat As Integer
        Dim i As Integer

        For i = 0 To Jahrgänge.Item(Jahr).Fächer.Item(Fach).MündlicheNoten.Count - 1
            If Jahrgänge.Item(Jahr).Fächer.Item(Fach).MündlicheNoten.Item(i).Note <> 0 Then
                With Jahrgänge.Item(Jahr).Fächer.Item(Fach).MündlicheNoten.Item(i)
                    Monat = .Datum.Month
                    Monatenoten(Monat) += CInt(.Note)
                    Monatenotencount(Monat) += 1
                End With
            End If
        Next


        ' Schulaufgaben count only for a Hauptfach.
        If Jahrgänge.Item(Jahr).Fächer.Item(Fach).Hauptfach Then
            For i = 0 To Jahrgänge.Item(Jahr).Fächer.Item(Fach).SchulaufgabenNoten.Count - 1
                If Jahrgänge.Item(Jahr).Fächer.Item(Fach).SchulaufgabenNoten.Item(i).Note <> 0 Then
                    With Jahrgänge.Item(Jahr).Fächer.Item(Fach).SchulaufgabenNoten.Item(i)
                        Monat = .Datum.Month
                        Monatenoten(Monat) += CInt(.Note)
                        Monatenotencount(Monat) += 1

                    End With
                End If
            Next
        End If
    End Sub

    Private Sub cmbJahr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJahr.SelectedIndexChanged
        Dim GewähltesFach As Object
        If cmbJahr.SelectedIndex > -1 Then

            ' Kept before clearing so the same subject name can be selected again in the new list.
            GewähltesFach = cmbFach.SelectedItem
            cmbFach.Items.Clear()
            cmbFach.Items.Add("Alle Fächer")

            Dim i As Integer
            Dim n As Integer


            ' For all years the list is the union of subject names, with duplicates dropped by
            ' comparing against the entries already added.
            If cmbJahr.SelectedIndex = 0 Then
                For i = 0 To Jahrgänge.Count - 1
                    For n = 0 To Jahrgänge.Item(i).Fächer.Count - 1
                        If cmbFach.Items.IndexOf(Jahrgänge.Item(i).Fächer(n).Name) = -1 Then
                            cmbFach.Items.Add(Jahrgänge.Item(i).Fächer(n).Name)
                        End If
                    Next
                Next
            Else
                For n = 0 To Jahrgänge.Item(cmbJahr.SelectedIndex - 1).Fächer.Count - 1
                    cmbFach.Items.Add(Jahrgänge(cmbJahr.SelectedIndex - 1).Fächer(n).Name)
                Next
            End If

            ' Restores the previous subject by name, or falls back to "Alle Fächer" if the new
            ' year lacks it.
            If GewähltesFach IsNot Nothing Then
                If cmbFach.Items.IndexOf(GewähltesFach) = -1 Then
                    cmbFach.SelectedIndex = 0
                Else
                    cmbFach.SelectedIndex = cmbFach.Items.IndexOf(GewähltesFach)
                End If
            Else
                cmbFach.SelectedIndex = 0
            End If

            ' Changing cmbFach.SelectedIndex above can also trigger a redraw through
            ' cmbFach_SelectedIndexChanged.
            Aktualisieren()

        End If

    End Sub

    ''' <summary>
    ''' Redraws the chart for the newly chosen subject.
    ''' </summary>
    Private Sub cmbFach_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFach.SelectedIndexChanged
        Aktualisieren()
    End Sub
End Class
