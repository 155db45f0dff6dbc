''' <summary>
''' Shows a report card for one year group, listing every subject with a grade and an overall
''' average across two columns. The constructor orders the subjects once. Aktualisieren then
''' rebuilds all labels from that order. The three option buttons pick the grade source: current
''' average, interim report or annual report. Any change to them re-runs Aktualisieren through
''' OPT_CheckedChanged, and GetZeugnisNote and GetZeugnisText both read the same option state.
''' </summary>
Public Class frmZeugnis

#Region "Global Variables"

    ''' <summary>
    ''' Holds indexes into Jahrgang.Fächer, not subjects themselves, in display order.
    ''' </summary>
    Private Fächer As New List(Of Integer)
    Private Jahrgang As clsJahrgang

#End Region

#Region "Constructors"

    Public Sub New(ByVal Jahrgang As clsJahrgang, ByVal BenutzerName As String)
        InitializeComponent()
        Me.Jahrgang = Jahrgang

        ' Two passes put all main subjects first and the remaining subjects after them, each group
        ' keeping its original order.
        For iFach As Integer = 0 To Jahrgang.Fächer.Count - 1
            If Jahrgang.Fächer(iFach).Hauptfach = True Then
                Fächer.Add(iFach)
            End If
        Next
        For iFach As Integer = 0 To Jahrgang.Fächer.Count - 1
            If Jahrgang.Fächer(iFach).Hauptfach = False Then
                Fächer.Add(iFach)
            End If
        Next

        lblDatum.Text = Now.ToLongDateString
        ' The label's designer text is used as the format pattern, and BenutzerName is inserted
        ' into it.
        lblZeugnis.Text = String.Format(lblZeugnis.Text, BenutzerName)
        Aktualisieren()

        With Me
            ' The outer height minus the drawable height gives the window's non-client overhead.
            ' Adding the table top, one label row, the close button and 20 pixels of margin keeps
            ' at least one subject row and the button visible.
            .MinimumSize = New Size(.Width, tlpZeugnis.Top + lblFach1.Height + cmdSchließen.Height + ( _
                                            .Height - CInt(.CreateGraphics.VisibleClipBounds.Height)) + 20)
        End With
    End Sub

#End Region

#Region "Private Methods"

    Private Sub Aktualisieren()
        If Not Fächer Is Nothing Then
            Dim Fach1 As New System.Text.StringBuilder
            Dim Fach2 As New System.Text.StringBuilder
            Dim Zeug1 As New System.Text.StringBuilder
            Dim Zeug2 As New System.Text.StringBuilder
            Dim Durchschnitt As Single
            Dim Unterrichtsstunden As Integer

            Dim f As Single
            ' The first column takes Count \ 2 entries and the second takes the rest. With 5
            ' subjects, positions 0 to 1 go left and 2 to 4 go right.
            For i As Integer = 0 To Fächer.Count \ 2 - 1
                Fach1.Append(Jahrgang.Fächer(Fächer(i)).Name).Append(": ").Append(Environment.NewLine)
                Zeug1.Append(GetZeugnisText(Jahrgang.Fächer(Fächer(i)))).Append(Environment.NewLine)
                f = GetZeugnisNote(Jahrgang.Fächer(Fächer(i)))
                ' Grades below 1 are shown but left out of the average, and the counter tracks
                ' only the graded subjects.
                If f >= 1 Then Durchschnitt += f : Unterrichtsstunden += 1
            Next

            For i As Integer = Fächer.Count \ 2 To Fächer.Count - 1
                Fach2.Append(Jahrgang.Fächer(Fächer(i)).Name).Append(": ").Append(Environment.NewLine)
                Zeug2.Append(GetZeugnisText(Jahrgang.Fächer(Fächer(i)))).Append(Environment.NewLine)
                f = GetZeugnisNote(Jahrgang.Fächer(Fächer(i)))
                If f >= 1 Then Durchschnitt += f : Unterrichtsstunden += 1
            Next

            lblFach1.Text = Fach1.ToString
            lblFach2.Text = Fach2.ToString
            lblFach1Noten.Text = Zeug1.ToString
            lblFach2Noten.Text = Zeug2.ToString

            If Unterrichtsstunden > 0 Then
                ' The average is rounded to three decimals, so 2.3456 becomes 2346 / 1000 = 2.346.
                ' With no graded subject the label is cleared, which avoids a division by zero.
                lblDurchschnitt.Text = "Gesamtdurchschnitt: " & CInt((Durchschnitt / Unterrichtsstunden * 1000)) / 1000
            Else
                lblDurchschnitt.Text = ""
            End If
        End If
    End Sub

    Private Function GetZeugnisNote(ByVal Fach As clsFach) As Single
        If optZurZeit.Checked Then
            Return Fach.GetDurchschnitt
        ElseIf optZwischenZeugnis.Checked Then
            Return Fach.Zwischenzeugnis
        Else
            Return Fach.Jahreszeugnis
        End If
    End Function

    Private Function GetZeugnisText(ByVal Fach As clsFach) As String
        If optZurZeit.Checked Then
            ' Int truncates rather than rounds, so 2.3456 is shown as 2.345, which can differ from
            ' the rounded overall average.
            Return (Int(Fach.GetDurchschnitt * 1000) / 1000).ToString
        ElseIf optZwischenZeugnis.Checked Then
            Return Fach.Zwischenzeugnis.ToString
        Else
            Return Fach.Jahreszeugnis.ToString
        End If
    End Function

    Private Sub OPT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles optZurZeit.CheckedChanged, optJahresZeugnis.CheckedChanged, optZwischenZeugnis.CheckedChanged
        Aktualisieren()
    End Sub

#End Region

End Class
