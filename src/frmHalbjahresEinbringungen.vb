' Fills a list view with one row per subject, showing six semester scores and a per-subject total,
' and tints each counted cell with the back colour of the category label it adds to. Scores come
' from the GetGesamtPunkte result. Each semester's own average only decides how a cell is shown
' and, for the fifth column, which subject claims it. Running Int16 sums for three categories end
' up in the summary labels, and the list view is resized last so it ends above the totals panel.
Option Strict On


Public Class frmHalbjahresEinbringungen

    ''' <summary>
    ''' All work happens in the constructor, so the form reflects the subjects only as they were
    ''' when it was created.
    ''' </summary>
    Public Sub New(ByVal Fächer As Kollegstufe.clsKollegFächer)

        InitializeComponent()


        Dim GrundkursPunkte, LeistungskursPunkte, AbiturPunkte As Int16
        ' EchteFacharbeit and FacharbeitIndex keep the fifth-semester score of at most one L
        ' subject counted. FacharbeitIndex marks a provisional claim by a subject whose own
        ' average is -1, and EchteFacharbeit marks a final claim by one with a real average.
        Dim EchteFacharbeit As Boolean = False
        Dim FacharbeitIndex As Integer = -1


        Dim Punkte As Kollegstufe.GesamtPunkte = Fächer.GetGesamtPunkte()

        For I As Integer = 0 To Fächer.Count - 1

            Dim FachPunkte As Int16 = 0

            With Fächer.Item(I)


                Dim lsvItem As New ListViewItem(.Name)
                lsvItem.UseItemStyleForSubItems = False

                For J As Int16 = 0 To 5

                    Dim Punkte_halbjahr As Int16 = Fächer(I).HalbjahrNoten(J).GetDurchschnitt

                    Dim PunkteSubItem As New ListViewItem.ListViewSubItem


                    ' A -1 average with a combined score above -1 is shown in parentheses, so a
                    ' combined 11 shows as "(11)". The score is still counted below.
                    If Punkte_halbjahr = -1 Then
                        If Punkte.HalbjahresLeistungen(I, J) > -1 Then
                            PunkteSubItem.Text = "(" & Punkte.HalbjahresLeistungen(I, J) & ")"
                        Else
                            PunkteSubItem.Text = ""
                        End If
                    Else
                        PunkteSubItem.Text = Punkte.HalbjahresLeistungen(I, J).ToString
                    End If

                    If Fächer(I).Wahl = "L"c Then '=============== Leistungskurs ================

                        If Punkte.HalbjahresLeistungen(I, J) > -1 Then

                            If J = 4 Then
                                If Not EchteFacharbeit Then
                                    If Not Punkte_halbjahr = -1 Then

                                        ' A later L subject with a real average replaces a
                                        ' provisional claim. The earlier row's fifth-semester cell
                                        ' (subitem 5, since subitem 0 is the name) is cleared, and
                                        ' its score is taken off both that row's total in subitem
                                        ' 7 and the Leistungskurs sum.
                                        If FacharbeitIndex > -1 Then
                                            lsvFächerHalbjahre.Items.Item(FacharbeitIndex).SubItems(5).Text = ""
                                            lsvFächerHalbjahre.Items.Item(FacharbeitIndex).SubItems(5).BackColor = lsvItem.BackColor

                                            lsvFächerHalbjahre.Items.Item(FacharbeitIndex).SubItems(7).Text = (CInt(lsvFächerHalbjahre.Items.Item(FacharbeitIndex).SubItems(7).Text) - Punkte.HalbjahresLeistungen(FacharbeitIndex, J)).ToString
                                            LeistungskursPunkte -= Punkte.HalbjahresLeistungen(FacharbeitIndex, J)
                                        End If

                                        FachPunkte += Punkte.HalbjahresLeistungen(I, J)
                                        PunkteSubItem.BackColor = lblLeistungskurse.BackColor
                                        LeistungskursPunkte += Punkte.HalbjahresLeistungen(I, J)
                                        EchteFacharbeit = True

                                    ElseIf FacharbeitIndex = -1 Then
                                        FachPunkte += Punkte.HalbjahresLeistungen(I, J)
                                        PunkteSubItem.BackColor = lblLeistungskurse.BackColor
                                        LeistungskursPunkte += Punkte.HalbjahresLeistungen(I, J)

                                        FacharbeitIndex = I
                                    End If

                                Else
                                    ' Once a final claim exists, the fifth-semester cells of other
                                    ' L subjects are blanked and not counted.
                                    PunkteSubItem.Text = ""
                                End If
                            ElseIf J <= 2 Then
                                FachPunkte += Punkte.HalbjahresLeistungen(I, J)
                                PunkteSubItem.BackColor = lblLeistungskurse.BackColor
                                LeistungskursPunkte += Punkte.HalbjahresLeistungen(I, J)
                            Else
                                FachPunkte += Punkte.HalbjahresLeistungen(I, J)
                                PunkteSubItem.BackColor = lblAbi.BackColor
                                AbiturPunkte += Punkte.HalbjahresLeistungen(I, J)
                            End If

                        End If

                    Else '============= Grundkurse =================

                        ' Grundkurs semesters count only if EingebrachteHalbjahre lists them for
                        ' that subject. Unlisted semesters 3 and 5 still count as Abitur for Wahl
                        ' C or S. Otherwise an unlisted semester 5 is blanked.
                        If Punkte.EingebrachteHalbjahre(I).Contains(J) Then
                            PunkteSubItem.BackColor = lblGrundkurse.BackColor
                            FachPunkte += Punkte.HalbjahresLeistungen(I, J)
                            GrundkursPunkte += Punkte.HalbjahresLeistungen(I, J)
                        ElseIf J = 3 OrElse J = 5 Then

                            If Fächer(I).Wahl = "C"c OrElse Fächer(I).Wahl = "S"c Then
                                PunkteSubItem.BackColor = lblAbi.BackColor
                                FachPunkte += Punkte.HalbjahresLeistungen(I, J)
                                AbiturPunkte += Punkte.HalbjahresLeistungen(I, J)

                            ElseIf J = 5 Then
                                PunkteSubItem.Text = ""
                            End If
                        End If

                    End If

                    lsvItem.SubItems.Add(PunkteSubItem)

                Next

                ' This total lands in subitem 7, which the replacement step above reads back and
                ' reduces.
                lsvItem.SubItems.Add(FachPunkte.ToString)
                lsvFächerHalbjahre.Items.Add(lsvItem)


            End With

        Next

        lblGrundkurse.Text = GrundkursPunkte.ToString & " / 330"
        lblLeistungskurse.Text = LeistungskursPunkte.ToString & " / 210"
        lblAbi.Text = AbiturPunkte.ToString & " / 300"

        ' The grand total is the sum of the three categories, and it is passed to GetAbiNote for
        ' the text in parentheses.
        lblGesamt.Text = (GrundkursPunkte + LeistungskursPunkte + AbiturPunkte).ToString & " / 840  (" & Kollegstufe.clsKollegFächer.GetAbiNote(GrundkursPunkte + LeistungskursPunkte + AbiturPunkte) & ")"

        ' Sizing happens after filling, so the list ends just above tlpGesamtPunkte, less its own
        ' bottom margin.
        lsvFächerHalbjahre.Height = tlpGesamtPunkte.Top - lsvFächerHalbjahre.Top - lsvFächerHalbjahre.Margin.Bottom

    End Sub

End Class
