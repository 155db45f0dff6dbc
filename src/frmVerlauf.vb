' Draws a line chart of point totals over 24 monthly samples. The constructor gathers the totals
' from the passed subjects and builds month and scale labels in pnlLabel, and Male draws reference
' lines and the curve into PictureBox1. During a drag-resize the chart is blanked and the labels
' removed. When sizing ends, the curve is redrawn and LabelAktualisieren repositions and re-adds
' the same labels.
Option Explicit On
Public Class frmVerlauf
    ''' <summary>
    ''' tmpGesamte holds one total per sample, index 0 leftmost; Resizen is True between ResizeBegin
    ''' and ResizeEnd and blanks the Paint output.
    ''' </summary>
    Private tmpGesamte(23) As Short, Monate() As String = {"Jan", "Feb", "Mär", "Apr", "Mai", "Jun", _
        "Jul", "Aug", "Sep", "Okt", "Nov", "Dez"}, Resizen As Boolean
    ''' <summary>
    ''' LabelPunkte needs 18 slots: 17 scale marks from 0 to 800 in steps of 50, plus a top label
    ''' for 840.
    ''' </summary>
    Private LabelPunkte(17) As Windows.Forms.Label, LabelMonate(23) As Windows.Forms.Label

    Sub New(ByVal Anfangsjahr As Int32, ByVal Fächer As Kollegstufe.clsKollegFächer)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        pnlLabel.Controls.Clear()
        Dim tmp As Date, i As Short, tmpLabel As Integer
        ' A year of zero or less falls back to the current year; the series always starts from 1
        ' September.
        If Anfangsjahr > 0 Then tmp = New Date(Anfangsjahr, 9, 1) Else tmp = New Date(Now.Year, 9, 1)
        For i = 0 To 23
            ' The month is added before sampling, so i = 0 reads the totals on 1 October and i =
            ' 23 on 1 September two years after the start.
            tmp = tmp.AddMonths(1) : tmpGesamte(i) = Fächer.GetGesamtPunkte(tmp).GesamtPunktzahl
            LabelMonate(i) = New Label : With LabelMonate(i)
                ' Monate((i + 8) Mod 12) labels i = 0 as Sep and i = 3 as Dez, each naming the
                ' month before its sample date.
                .AutoSize = True : .Text = Monate((i + 8) Mod 12) : .Left = i * (PictureBox1.Width / 24)
                .Top = PictureBox1.Top + PictureBox1.Height + 2
            End With : pnlLabel.Controls.Add(LabelMonate(i))
        Next
        For i = 0 To 840 Step 50
            LabelPunkte(tmpLabel) = New Label : With LabelPunkte(tmpLabel)
                .AutoSize = True : .Text = i.ToString : .Left = PictureBox1.Width + PictureBox1.Left + 2
                ' Maps 0..840 linearly onto the height from bottom to top, shifted down by a third
                ' of the label height; e.g. height 420 puts 400 at 200 px above the bottom.
                .Top = PictureBox1.Top + PictureBox1.Height - CInt(i * PictureBox1.Height / 840 - .Height / 3)
            End With : pnlLabel.Controls.Add(LabelPunkte(tmpLabel)) : tmpLabel += 1
        Next
        ' The loop stops at 800, so the 840 label is added separately at the top edge.
        LabelPunkte(tmpLabel) = New Label : With LabelPunkte(tmpLabel)
            .AutoSize = True : .Text = "840" : .Left = PictureBox1.Width + PictureBox1.Left + 2
            .Top = PictureBox1.Top - .Height \ 3
        End With : pnlLabel.Controls.Add(LabelPunkte(tmpLabel))
    End Sub
    Private Sub LabelAktualisieren()
        Dim i, j As Short, tmpLabel As Integer
        ' Skips until the constructor has created the labels; re-adding is needed because
        ' ResizeBegin removed them from pnlLabel.
        If LabelMonate(0) IsNot Nothing Then
            SuspendLayout()
            For i = 0 To 23
                With LabelMonate(i)
                    .Left = i * (PictureBox1.Width / 24)
                    .Top = PictureBox1.Top + PictureBox1.Height + 2
                    pnlLabel.Controls.Add(LabelMonate(i))
                End With
            Next
            For j = 0 To 840 Step 50
                With LabelPunkte(tmpLabel)
                    .Left = PictureBox1.Width + PictureBox1.Left + 2
                    .Top = PictureBox1.Top + PictureBox1.Height - CInt(j * PictureBox1.Height / 840 - .Height / 3)
                    pnlLabel.Controls.Add(LabelPunkte(tmpLabel))
                End With : tmpLabel += 1
            Next
            With LabelPunkte(tmpLabel)
                .Left = PictureBox1.Width + PictureBox1.Left + 2 : .Top = PictureBox1.Top - .Height \ 3
            End With : pnlLabel.Controls.Add(LabelPunkte(tmpLabel)) : ResumeLayout()
        End If
    End Sub
    Private Sub Male(ByVal Graphics As Drawing.Graphics)
        Graphics.Clear(Color.White) : Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' Reference lines at the fixed totals 617, 449 and 280 use the same vertical scale as the
        ' curve.
        Graphics.DrawLine(Pens.Green, 0, CSng(PictureBox1.Height - (PictureBox1.Height / 840) * 617), PictureBox1.Width, CSng(PictureBox1.Height - (PictureBox1.Height / 840) * 617))
        Graphics.DrawLine(Pens.Orange, 0, CSng(PictureBox1.Height - (PictureBox1.Height / 840) * 449), PictureBox1.Width, CSng(PictureBox1.Height - (PictureBox1.Height / 840) * 449))
        Graphics.DrawLine(Pens.Red, 0, CSng(PictureBox1.Height - (PictureBox1.Height / 840) * 280), PictureBox1.Width, CSng(PictureBox1.Height - (PictureBox1.Height / 840) * 280))
        For i As Short = 0 To 23
            ' From the second sample on, each segment joins the previous point to the current one.
            If i > 0 Then Graphics.DrawLine(Pens.Black, CSng((i - 1) * (PictureBox1.Width / 24)), CSng(PictureBox1.Height - ((PictureBox1.Height / 840) * tmpGesamte(i - 1))), _
                      CSng(i * (PictureBox1.Width / 24)), CSng(PictureBox1.Height - (((PictureBox1.Height / 840) * tmpGesamte(i)))))
            'Ellipse
            Graphics.FillEllipse(Brushes.Black, CInt(i * (PictureBox1.Width / 24)) - 2, CSng(PictureBox1.Height - ((PictureBox1.Height / 840) * tmpGesamte(i)) - 2), 4, 4)
        Next
    End Sub
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If Not Resizen Then Male(e.Graphics) Else e.Graphics.Clear(Drawing.Color.White)
    End Sub
    Private Sub frmVerlauf_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        Resizen = True : pnlLabel.Controls.Clear() : PictureBox1.CreateGraphics().Clear(Drawing.Color.White)
    End Sub
    Private Sub frmVerlauf_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' CreateGraphics draws once only; later repaints rely on the Paint handler calling Male
        ' again.
        Resizen = False : Male(PictureBox1.CreateGraphics) : LabelAktualisieren()
    End Sub
    Private Sub frmVerlauf_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Covers size changes without a drag, such as maximizing, which raise no ResizeBegin or
        ' ResizeEnd.
        If Not Resizen AndAlso Visible Then Male(PictureBox1.CreateGraphics) : LabelAktualisieren()
    End Sub
End Class
