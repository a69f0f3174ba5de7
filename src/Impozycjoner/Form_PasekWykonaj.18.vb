' Builds the sheet description that is drawn onto Imposition.ImpositionHelper.CurrentPage, from
' switches and values spread over several settings forms. It first decides whether a description
' is drawn at all. It then picks fonts and a point size and writes the enabled custom colour slots
' into SettingsExport.SettingsFileWriter.ResourceMap. Finally it lays out a chain of DynamicPDF
' labels in one of two layouts. In the top layout the chain runs along one baseline, and each
' label's X is the previous label's X plus the previous text's width. In the side layout every
' label is rotated 270 degrees in one column, and each label's Y is the previous Y minus the
' previous text's width. State is shared through class fields that this method overwrites:
' _tableX, _tableY, _numberX, the two offsets and the _labelText strings, which are left holding
' the bracketed text that was drawn.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


#Region "Sekcja Opisu"
#Region "Dodaje opis"
    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from the open settings forms,
    ''' My.Settings, the ImpositionHelper fields and the class fields. Its only output is the labels
    ''' appended to CurrentPage plus the fields it rewrites, so it needs CurrentPage and the mark
    ''' measurements (_longestMarkLength, _baseOffset, _paseryOffset) to be ready before it is
    ''' called.
    ''' </summary>
    Sub DodajOpis()


        ' The current open mode is compared with two string-table entries. In the first mode,
        ' ScaleFactorA and ScaleFactorB take SpacingG and SpacingH unchanged. In any mode other
        ' than these two, both factors keep their previous values.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingG
            Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingH
        End If
        ' In the second mode the pair depends on the rotation stored in the first AngleGrid cell.
        ' At 0 or 180 degrees SpacingG goes to A, and at 90 or 270 degrees the two are swapped.
        ' Any other angle leaves both factors as they were.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            If PrintLayout.SheetLayout.AngleGrid(1, 1) = 0 Or PrintLayout.SheetLayout.AngleGrid(1, 1) = 180 Then
                Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingG
                Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingH
            End If

            If PrintLayout.SheetLayout.AngleGrid(1, 1) = 90 Or PrintLayout.SheetLayout.AngleGrid(1, 1) = 270 Then
                Imposition.ImpositionHelper.ScaleFactorA = Imposition.ImpositionHelper.SpacingH
                Imposition.ImpositionHelper.ScaleFactorB = Imposition.ImpositionHelper.SpacingG


            End If
        End If


        ' This default survives only in the side layout when none of the size radio buttons is
        ' checked, because the top layout always reaches one of its size branches once the draw
        ' check has passed.
        Dim CzcionkaOpisuSize As Single = 5.5

        ' Decides whether anything is drawn. The side layout always draws. The top layout needs
        ' _longestMarkLength of at least 2 plus one of these: brutto or netto marks on, or
        ' registration marks on with either the corner-and-edge variant off or a positive
        ' nud_PaseryLongBok. Example: top layout with brutto, netto and registration marks all off
        ' draws nothing.
        Dim DoDodaniaOpisu As Boolean = False

        If My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = True Then
            If (My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = True Or My.Forms.Znaczniki_Netto.sb_NETTO.Value = True) And _longestMarkLength >= 2 Then
                DoDodaniaOpisu = True
            ElseIf My.Forms.Znaczniki_Pasery.sb_PASERY.Value = True Then
                If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False And _longestMarkLength >= 2 Then
                    DoDodaniaOpisu = True
                ElseIf My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = True And My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value > 0 And _longestMarkLength >= 2 Then
                    DoDodaniaOpisu = True
                End If
            End If
        Else
            DoDodaniaOpisu = True
        End If

        If DoDodaniaOpisu = True Then


            ' Arial Bold for the description and Arial Black for numbers and notes are the
            ' defaults. If both radio buttons were checked, the Courier pair would win because it
            ' is assigned last.
            Dim czcionkaArialOpis As New OpenTypeFont("arialbd.ttf")
            Dim czcionkaArialNUMER As New OpenTypeFont("ariblk.ttf")

            If My.Forms.Znaczniki_Opis.RB_Arial.Checked = True Then
                czcionkaArialOpis = New OpenTypeFont("arialbd.ttf")
                czcionkaArialNUMER = New OpenTypeFont("ariblk.ttf")
            End If

            If My.Forms.Znaczniki_Opis.RB_Courier.Checked = True Then
                czcionkaArialOpis = New OpenTypeFont("Courier New Bold.ttf")
                czcionkaArialNUMER = New OpenTypeFont("MICR.ttf")
            End If

            ' In the top layout the size steps with _longestMarkLength, which is at least 2 here
            ' because of the check above. 2 gives 5.5 pt, 3 gives 8 pt, 4 gives 10 pt, and 5 or
            ' more gives 12 pt. _descriptionOffset is the lift in millimetres subtracted from the top
            ' margin for that size.
            If My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = True Then
                If _longestMarkLength = 2 Then
                    CzcionkaOpisuSize = 5.5
                    _descriptionOffset = 0.25

                End If
                If _longestMarkLength = 3 Then
                    CzcionkaOpisuSize = 8
                    _descriptionOffset = 0.35
                End If
                If _longestMarkLength = 4 Then
                    CzcionkaOpisuSize = 10
                    _descriptionOffset = 0.3
                End If
                If _longestMarkLength >= 5 Then
                    CzcionkaOpisuSize = 12
                    _descriptionOffset = 0.4
                End If

            End If


            ' In the side layout the size comes from the radio buttons. _descriptionOffset moves the
            ' description column toward smaller X, and _numberOffset does the same for the number
            ' column, both in millimetres. If no button is checked, both fields keep whatever an
            ' earlier call left in them.
            If My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = False Then
                If My.Forms.Znaczniki_Opis.RB_5pt.Checked = True Then
                    CzcionkaOpisuSize = 5
                    _descriptionOffset = 1.8
                    _numberOffset = 0.2
                End If
                If My.Forms.Znaczniki_Opis.RB_7pt.Checked = True Then
                    CzcionkaOpisuSize = 7
                    _descriptionOffset = 2.2
                    _numberOffset = 0.5
                End If
                If My.Forms.Znaczniki_Opis.RB_10pt.Checked = True Then
                    CzcionkaOpisuSize = 10
                    _numberOffset = 0.8
                    _descriptionOffset = 3.4
                End If
                If My.Forms.Znaczniki_Opis.RB_12pt.Checked = True Then
                    CzcionkaOpisuSize = 12
                    _numberOffset = 0.8
                    _descriptionOffset = 4.2
                End If
                If My.Forms.Znaczniki_Opis.RB_14pt.Checked = True Then
                    CzcionkaOpisuSize = 14
                    _numberOffset = 0.8
                    _descriptionOffset = 5.2
                End If
            End If

            ' Custom colour slots 5 to 8 are written into ResourceMap only when the slot is
            ' switched on and its name is neither empty nor the placeholder text. The existing
            ' entry is removed first so that Add replaces it. The value is the slot's four
            ' percentages joined by commas, so C 100, M 0, Y 0, K 20 is stored as "100,0,0,20".
            If My.Forms.Znaczniki_Opis.sb_K5.Value = True And My.Forms.Znaczniki_Opis.K5_text.Text <> "" And My.Forms.Znaczniki_Opis.K5_text.Text <> "Nie zapisana nazwa kolor formy" Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Opis.K5_text.Text)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Opis.K5_text.Text, My.Forms.Znaczniki_Opis.Tablica_C_Opis(5) & "," & My.Forms.Znaczniki_Opis.Tablica_M_Opis(5) & "," & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(5) & "," & My.Forms.Znaczniki_Opis.Tablica_K_Opis(5))
            End If

            If My.Forms.Znaczniki_Opis.sb_K6.Value = True And My.Forms.Znaczniki_Opis.K6_text.Text <> "" And My.Forms.Znaczniki_Opis.K6_text.Text <> "Nie zapisana nazwa kolor formy" Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Opis.K6_text.Text)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Opis.K6_text.Text, My.Forms.Znaczniki_Opis.Tablica_C_Opis(6) & "," & My.Forms.Znaczniki_Opis.Tablica_M_Opis(6) & "," & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(6) & "," & My.Forms.Znaczniki_Opis.Tablica_K_Opis(6))
            End If
            If My.Forms.Znaczniki_Opis.sb_K7.Value = True And My.Forms.Znaczniki_Opis.K7_text.Text <> "" And My.Forms.Znaczniki_Opis.K7_text.Text <> "Nie zapisana nazwa kolor formy" Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Opis.K7_text.Text)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Opis.K7_text.Text, My.Forms.Znaczniki_Opis.Tablica_C_Opis(7) & "," & My.Forms.Znaczniki_Opis.Tablica_M_Opis(7) & "," & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(7) & "," & My.Forms.Znaczniki_Opis.Tablica_K_Opis(7))
            End If
            If My.Forms.Znaczniki_Opis.sb_K8.Value = True And My.Forms.Znaczniki_Opis.K8_text.Text <> "" And My.Forms.Znaczniki_Opis.K8_text.Text <> "Nie zapisana nazwa kolor formy" Then
                SettingsExport.SettingsFileWriter.ResourceMap.Remove(My.Forms.Znaczniki_Opis.K8_text.Text)
                SettingsExport.SettingsFileWriter.ResourceMap.Add(My.Forms.Znaczniki_Opis.K8_text.Text, My.Forms.Znaczniki_Opis.Tablica_C_Opis(8) & "," & My.Forms.Znaczniki_Opis.Tablica_M_Opis(8) & "," & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(8) & "," & My.Forms.Znaczniki_Opis.Tablica_K_Opis(8))
            End If

            ' Both fonts are marked for embedding in the PDF only after the Courier choice above,
            ' so the embedding applies to whichever pair was finally selected.
            czcionkaArialOpis.Embed = True
            czcionkaArialNUMER.Embed = True

            ' Top layout. Every label below shares the baseline _tableY and the box size szerOPIS,
            ' and only X advances.
            If My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = True Then

                ' This is the baseline of the top strip: the top margin plus MarginRightA, raised
                ' by _descriptionOffset. Example: 10 + 5 - 0.3 = 14.7 mm, which is 41.67 pt.
                _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginRightA - _descriptionOffset) * 2.83464)
                ' The strip's left start clears the marks, and 3 mm of gap is always added. With
                ' sb_PaseryPRZYRogach on and sb_PaseryNarozneIKrawedziowe off, it adds
                ' RegistrationDiameter and _paseryOffset. With both off it adds only RegistrationDiameter.
                ' With sb_PaseryNarozneIKrawedziowe on, or with no sb_PASERY marks, it adds
                ' _longestMarkLength. In modes other than SRA1+ and SRA2+, _tableX keeps its
                ' previous value.
                If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    If My.Forms.Znaczniki_Pasery.sb_PASERY.Value = True Then
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableX = ((My.Settings.MarginesLewy + _baseOffset + Imposition.ImpositionHelper.RegistrationDiameter + _paseryOffset + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableX = ((My.Settings.MarginesLewy + _baseOffset + Imposition.ImpositionHelper.RegistrationDiameter + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = True Then
                            _tableX = ((My.Settings.MarginesLewy + _baseOffset + _longestMarkLength + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                        End If

                    Else
                        _tableX = ((My.Settings.MarginesLewy + _baseOffset + _longestMarkLength + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                    End If
                End If
                If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    If My.Forms.Znaczniki_Pasery.sb_PASERY.Value = True Then
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableX = ((My.Settings.MarginesLewy + _baseOffset + Imposition.ImpositionHelper.RegistrationDiameter + _paseryOffset + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableX = ((My.Settings.MarginesLewy + _baseOffset + Imposition.ImpositionHelper.RegistrationDiameter + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = True Then
                            _tableX = ((My.Settings.MarginesLewy + _baseOffset + _longestMarkLength + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                        End If

                    Else
                        _tableX = ((My.Settings.MarginesLewy + _baseOffset + _longestMarkLength + Imposition.ImpositionHelper.FoldTolerance + 3) * 2.83464)
                    End If
                End If

                ' The strip width is SheetWidth (in mm) minus the left start taken on both sides,
                ' which leaves equal margins. Example: 450 mm is 1275.59 pt, and with _tableX at
                ' 56.69 pt the strip is 1162.21 pt wide.
                Dim szerOPIS As Single = ((SettingsExport.SettingsFileWriter.SheetWidth * 2.83464 - (2 * _tableX)))

                ' ComboBoxEx2 is rebound to a snapshot of ResourceMap. The loops below use it as a
                ' cursor: they set SelectedIndex and read SelectedItem, so the combo's selection
                ' on Form_Kolor is changed as a side effect of drawing.
                My.Forms.Form_Kolor.ComboBoxEx2.DataSource = (New BindingSource(SettingsExport.SettingsFileWriter.ResourceMap.ToList(), Nothing))
                My.Forms.Form_Kolor.ComboBoxEx2.DisplayMember = "Key"


                Dim colili As Integer = 0
                Dim p As Integer = 0

                If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
                    For p = 0 To (My.Forms.Form_Kolor.ComboBoxEx2.Items.Count - 1)
                        My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = p

                        If My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString().Split(",")(0) <> "Biały" Then
                            colili += 1

                        End If
                    Next
                End If

                ' A switched-off part is cleared rather than skipped. Its label still gets created
                ' with zero text width, so the next label starts at the same X. Example: with K2
                ' off, opisY starts where opisM starts.
                If My.Forms.Znaczniki_Opis.sb_K1.Value = False Then
                    _labelTextOne = ""
                Else
                    _labelTextOne = _labelTextOne & ""
                End If

                If My.Forms.Znaczniki_Opis.sb_K2.Value = False Then
                    _labelTextTwo = ""
                Else
                    _labelTextTwo = _labelTextTwo & ""
                End If

                If My.Forms.Znaczniki_Opis.sb_K3.Value = False Then
                    _labelTextThree = ""
                Else
                    _labelTextThree = _labelTextThree & ""
                End If

                If My.Forms.Znaczniki_Opis.sb_K4.Value = False Then
                    _labelTextFour = ""
                Else
                    _labelTextFour = _labelTextFour & ""
                End If


                ' The first label is the only one not upper-cased. Each later X is measured from
                ' the previous label's Text, which is already upper-cased, so the gaps match the
                ' drawn text. Example: opisP at 56.69 pt with text 30 pt wide puts opisM at 86.69
                ' pt.
                Dim opisP As New Label(_labelTextOne, _tableX, _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, _cyanColor)
                Dim opisM As New Label(_labelTextTwo.ToUpper(), opisP.X + czcionkaArialOpis.GetTextWidth(opisP.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, _lineColor)
                Dim opisY As New Label(_labelTextThree.ToUpper(), opisM.X + czcionkaArialOpis.GetTextWidth(opisM.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, SegmentColorC)
                Dim opisC As New Label(_labelTextFour.ToUpper(), opisY.X + czcionkaArialOpis.GetTextWidth(opisY.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, SegmentColorD)

                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisP)
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisM)
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisY)
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisC)


                ' The array gets Items.Count + 1 slots because the loop fills indices 1 to Count
                ' and leaves index 0 unused. When the loop ends, p is Count + 1, and the file-name
                ' label relies on this when it reads opisAdd(p - 1) as the last colour label.
                Dim opisAdd(My.Forms.Form_Kolor.ComboBoxEx2.Items.Count) As Label


                If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
                    For p = 1 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count


                        My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = (p - 1)
                        Dim dodajX As String() = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(",")
                        ' The "Pantone " prefix is stripped, and the stripped name serves both as
                        ' the ResourceMap key for the lookup and as the spot ink's name.
                        dodajX(0) = dodajX(0).Replace("Pantone ", "")
                        If dodajX(0) <> "Biały" Then
                            ' The stored value has the placeholder text removed and is split on
                            ' commas. Each percentage divided by 100 gives the 0 to 1 range that
                            ' CmykColor takes. Example: "100,0,0,20" becomes 1, 0, 0, 0.2. A value
                            ' with fewer than four fields fails when the missing index is read.
                            Dim dodajCMYK As String() = Split(SettingsExport.SettingsFileWriter.ResourceMap(dodajX(0)).ToString().Replace("Nie zapisana nazwa kolor formy", ""), ",")
                            Dim cyanX As Integer = dodajCMYK(0)
                            Dim MagentaX As Integer = dodajCMYK(1)
                            Dim YellowX As Integer = dodajCMYK(2)
                            Dim BlackX As Integer = dodajCMYK(3)

                            Dim UU_CMYK As CmykColor = New CmykColor(dodajCMYK(0) / 100, dodajCMYK(1) / 100, dodajCMYK(2) / 100, dodajCMYK(3) / 100)
                            Dim UU_spotinktoedit As SpotColorInk = New SpotColorInk(dodajX(0), UU_CMYK)


                            ' Each colour name is printed in its own spot ink at tint 1 as the
                            ' alternate colour. The trailing space in the text widens the label,
                            ' which leaves a gap before the next one.
                            Dim UU_spot As Color = New SpotColor(1, UU_spotinktoedit)
                            If p = 1 Then
                                opisAdd(p) = New Label(UU_spotinktoedit.Name & " ", opisC.X + czcionkaArialOpis.GetTextWidth(opisC.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, UU_spot)

                            Else
                                opisAdd(p) = New Label(UU_spotinktoedit.Name & " ", opisAdd(p - 1).X + czcionkaArialOpis.GetTextWidth(opisAdd(p - 1).Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, UU_spot)

                            End If

                            Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisAdd(p))
                        Else

                            ' An entry named "Biały" still gets a label, but an empty one with no
                            ' colour and not added to the page. It keeps the chain unbroken, so
                            ' the next label starts at the same X with zero added width.
                            If p = 1 Then
                                opisAdd(p) = New Label("", opisC.X + czcionkaArialOpis.GetTextWidth(opisC.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, Nothing)

                            Else
                                opisAdd(p) = New Label("", opisAdd(p - 1).X + czcionkaArialOpis.GetTextWidth(opisAdd(p - 1).Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, Nothing)

                            End If

                        End If


                    Next
                End If

                ' colorx is used for the file name and the sheet number, and colorc, built the
                ' same way from the id values, is used for the extra notes. With the spot flag off
                ' it is a plain CMYK colour from percentages. With the flag on it is a spot ink
                ' named after the setting, with tint given as a percentage (50 gives 0.5). The
                ' names "Biały" and "Registration" reuse RegistrationSpotInk instead of creating a
                ' new ink of that name.
                Dim colorx As Color
                colorx = Nothing
                If My.Forms.Znaczniki_Opis.ipSpot = False Then
                    colorx = New CmykColor(My.Forms.Znaczniki_Opis.ipC / 100, My.Forms.Znaczniki_Opis.ipM / 100, My.Forms.Znaczniki_Opis.ipY / 100, My.Forms.Znaczniki_Opis.ipK / 100)
                End If
                If My.Forms.Znaczniki_Opis.ipSpot = True Then
                    Dim YellowInk As New CmykColor(My.Forms.Znaczniki_Opis.ipC / 100, My.Forms.Znaczniki_Opis.ipM / 100, My.Forms.Znaczniki_Opis.ipY / 100, My.Forms.Znaczniki_Opis.ipK / 100)
                    Dim spot_ip As New SpotColorInk(My.Forms.Znaczniki_Opis.ipSpotName, YellowInk)

                    colorx = New SpotColor(My.Forms.Znaczniki_Opis.ipSpotTinta / 100, spot_ip)
                    If My.Forms.Znaczniki_Opis.ipSpotName = "Biały" Or My.Forms.Znaczniki_Opis.ipSpotName = "Registration" Then
                        colorx = New SpotColor(My.Forms.Znaczniki_Opis.ipSpotTinta / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                End If

                Dim colorc As Color
                colorc = Nothing
                If My.Forms.Znaczniki_Opis.idSpot = False Then
                    colorc = New CmykColor(My.Forms.Znaczniki_Opis.idC / 100, My.Forms.Znaczniki_Opis.idM / 100, My.Forms.Znaczniki_Opis.idY / 100, My.Forms.Znaczniki_Opis.idK / 100)
                End If
                If My.Forms.Znaczniki_Opis.idSpot = True Then
                    Dim YellowInk As New CmykColor(My.Forms.Znaczniki_Opis.idC / 100, My.Forms.Znaczniki_Opis.idM / 100, My.Forms.Znaczniki_Opis.idY / 100, My.Forms.Znaczniki_Opis.idK / 100)
                    Dim spot_id As New SpotColorInk(My.Forms.Znaczniki_Opis.idSpotName, YellowInk)

                    colorc = New SpotColor(My.Forms.Znaczniki_Opis.idSpotTinta / 100, spot_id)
                    If My.Forms.Znaczniki_Opis.idSpotName = "Biały" Or My.Forms.Znaczniki_Opis.idSpotName = "Registration" Then
                        colorc = New SpotColor(My.Forms.Znaczniki_Opis.idSpotTinta / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                End If

                ' The file name is wrapped as " [name] " in the field itself, so the field keeps
                ' the bracketed form after this call.
                If My.Forms.Znaczniki_Opis.sb_OpisPlik.Value = False Then
                    _labelTextFive = ""
                Else
                    _labelTextFive = " [" & _labelTextFive & "] "
                End If

                Dim opisPlik As Label = Nothing
                ' Exactly one of the two branches runs. With colour entries present, the file name
                ' follows the last colour label, found through the loop's exit value of p. With
                ' none, it follows opisC directly.
                If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
                    opisPlik = New Label(_labelTextFive, opisAdd(p - 1).X + czcionkaArialOpis.GetTextWidth(opisAdd(p - 1).Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, colorx)
                End If

                If SettingsExport.SettingsFileWriter.ResourceMap.Count = 0 Then
                    opisPlik = New Label(_labelTextFive, opisC.X + czcionkaArialOpis.GetTextWidth(opisC.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, colorx)
                End If

                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisPlik)
                Dim opP As Label = Nothing
                ' The number label shares opisP's start and box but is right-aligned, so its text
                ' ends at _tableX + szerOPIS, the right end of the strip. When the switch is off,
                ' an empty label is still added, and the notes below still use its position.
                If My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = True Then
                    opP = New Label(_labelTextFifteen, _tableX, _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Right, colorx)
                Else
                    opP = New Label("", _tableX, _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Right, colorx)
                End If
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opP)

                ' Each of the six notes D1 to D6 is either cleared or wrapped in brackets, placed
                ' after the previous note and measured in the numbers font it is drawn in. A note
                ' is added only if its right end stays left of the number text. Example: a strip
                ' ending at 1218.9 pt with a number 40 pt wide allows notes up to 1178.9 pt. A
                ' note that is not added still anchors the next one.
                If My.Forms.Znaczniki_Opis.sb_OpisDod.Value = True Then
                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = False Then
                        _labelTextNine = ""
                    Else
                        _labelTextNine = " [" & _labelTextNine & "] "
                    End If
                    ' The first note's X is measured with the description font because opisPlik is
                    ' drawn in that font. From opDod2 on, every offset is measured with the
                    ' numbers font.
                    Dim opDod1 As New Label(_labelTextNine, opisPlik.X + czcionkaArialOpis.GetTextWidth(opisPlik.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)

                    If opDod1.X + czcionkaArialNUMER.GetTextWidth(_labelTextNine, CzcionkaOpisuSize) < opP.X + opP.Width - (czcionkaArialNUMER.GetTextWidth(_labelTextFifteen, CzcionkaOpisuSize)) Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod1)

                    End If

                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = False Then
                        _labelTextTen = ""
                    Else
                        _labelTextTen = " [" & _labelTextTen & "] "
                    End If

                    ' In the first mode checked at the top of the method, notes 2 and 4 are
                    ' blanked whatever their checkboxes say. Their labels then have zero width,
                    ' and the next note starts where they would have.
                    If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                        _labelTextTen = ""
                    End If

                    Dim opDod2 As New Label(_labelTextTen, opDod1.X + czcionkaArialNUMER.GetTextWidth(opDod1.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    If opDod2.X + czcionkaArialNUMER.GetTextWidth(_labelTextTen, CzcionkaOpisuSize) < opP.X + opP.Width - (czcionkaArialNUMER.GetTextWidth(_labelTextFifteen, CzcionkaOpisuSize)) Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod2)


                    End If
                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = False Then
                        _labelTextEleven = ""
                    Else
                        _labelTextEleven = " [" & _labelTextEleven & "] "
                    End If


                    Dim opDod3 As New Label(_labelTextEleven, opDod2.X + czcionkaArialNUMER.GetTextWidth(opDod2.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    If opDod3.X + czcionkaArialNUMER.GetTextWidth(_labelTextEleven, CzcionkaOpisuSize) < opP.X + opP.Width - (czcionkaArialNUMER.GetTextWidth(_labelTextFifteen, CzcionkaOpisuSize)) Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod3)

                    End If
                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = False Then
                        _labelTextTwelve = ""
                    Else
                        _labelTextTwelve = " [" & _labelTextTwelve & "] "
                    End If
                    If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                        _labelTextTwelve = ""
                    End If


                    Dim opDod4 As New Label(_labelTextTwelve, opDod3.X + czcionkaArialNUMER.GetTextWidth(opDod3.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    If opDod4.X + czcionkaArialNUMER.GetTextWidth(_labelTextTwelve, CzcionkaOpisuSize) < opP.X + opP.Width - (czcionkaArialNUMER.GetTextWidth(_labelTextFifteen, CzcionkaOpisuSize)) Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod4)

                    End If
                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = False Then
                        _labelTextThirteen = ""
                    Else
                        _labelTextThirteen = " [" & _labelTextThirteen & "] "
                    End If


                    Dim opDod5 As New Label(_labelTextThirteen, opDod4.X + czcionkaArialNUMER.GetTextWidth(opDod4.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    If opDod5.X + czcionkaArialNUMER.GetTextWidth(_labelTextThirteen, CzcionkaOpisuSize) < opP.X + opP.Width - (czcionkaArialNUMER.GetTextWidth(_labelTextFifteen, CzcionkaOpisuSize)) Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod5)

                    End If
                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = False Then
                        _labelTextFourteen = ""
                    Else
                        _labelTextFourteen = " [" & _labelTextFourteen & "] "
                    End If

                    Dim opDod6 As New Label(_labelTextFourteen, opDod5.X + czcionkaArialNUMER.GetTextWidth(opDod5.Text, CzcionkaOpisuSize), _tableY, szerOPIS, szerOPIS, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    If opDod6.X + czcionkaArialNUMER.GetTextWidth(_labelTextFourteen, CzcionkaOpisuSize) < opP.X + opP.Width - (czcionkaArialNUMER.GetTextWidth(_labelTextFifteen, CzcionkaOpisuSize)) Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod6)

                    End If
                End If
            End If


            ' In the side layout, _tableX is the column of the rotated description and
            ' _numberX is the column of the number label.
            If My.Forms.Znaczniki_Opis.sb_OpisNaGorze.Value = False Then
                ' Example: MarginTopB 12, _descriptionOffset 2.2, FoldTolerance 1 and MarginesLewy 10
                ' give (12 - 2.2 - 1 + 10) × 2.83464 = 53.29 pt.
                _tableX = ((Imposition.ImpositionHelper.MarginTopB - (_descriptionOffset) - (Imposition.ImpositionHelper.FoldTolerance) + My.Settings.MarginesLewy) * 2.83464)
                ' The number column's X is the left margin plus FoldTolerance, minus
                ' _numberOffset. Example: 10 + 1 - 0.5 = 10.5 mm, which is 29.76 pt. This puts the
                ' column to the left of the description column computed just above.
                _numberX = ((My.Settings.MarginesLewy + Imposition.ImpositionHelper.FoldTolerance - _numberOffset) * 2.83464)

                ' This is the start Y of the side column, which is also the far end that the chain
                ' grows back from. It is the top margin plus MarginBottomA, minus the mark
                ' clearance and a 3 mm gap. Example: 10 + 300 - 5 - 2 - 4 - 3 = 296 mm, which is
                ' 839.05 pt. With registration marks on and both variants off, MarginRightB is not
                ' subtracted. In other modes _tableY keeps its earlier value.
                If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                    If My.Forms.Znaczniki_Pasery.sb_PASERY.Value = True Then
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - _baseOffset - Imposition.ImpositionHelper.RegistrationDiameter - _paseryOffset - 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - _baseOffset - _longestMarkLength - 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = True Then
                            _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - _baseOffset - _longestMarkLength - 3) * 2.83464)

                        End If
                    Else
                        _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - _baseOffset - _longestMarkLength - 3) * 2.83464)

                    End If
                End If
                If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                    If My.Forms.Znaczniki_Pasery.sb_PASERY.Value = True Then
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - _baseOffset - Imposition.ImpositionHelper.RegistrationDiameter - _paseryOffset - 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then
                            _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - _baseOffset - _longestMarkLength - 3) * 2.83464)
                        End If
                        If My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = True Then
                            _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - _baseOffset - _longestMarkLength - 3) * 2.83464)

                        End If
                    Else
                        _tableY = ((My.Settings.MarginesGorny + Imposition.ImpositionHelper.MarginBottomA - Imposition.ImpositionHelper.MarginRightB - _baseOffset - _longestMarkLength - 3) * 2.83464)

                    End If
                End If

                ' dlugoscOpisu is the length in points available to the column: TopGutterMm minus
                ' _baseOffset, _longestMarkLength and 3 mm. Example: 100 - 2 - 4 - 3 = 91 mm,
                ' which is 257.95 pt. It serves both as the box size of every rotated label and as
                ' the limit for the extra notes.
                Dim dlugoscOpisu As Single = ((Imposition.ImpositionHelper.TopGutterMm - _baseOffset - _longestMarkLength - 3) * 2.83464)

                My.Forms.Form_Kolor.ComboBoxEx2.DataSource = (New BindingSource(SettingsExport.SettingsFileWriter.ResourceMap.ToList(), Nothing))
                My.Forms.Form_Kolor.ComboBoxEx2.DisplayMember = "Key"


                Dim colili As Integer = 0
                Dim p As Integer = 0

                If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
                    For p = 0 To (My.Forms.Form_Kolor.ComboBoxEx2.Items.Count - 1)
                        My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = p

                        If My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString().Split(",")(0) <> "Biały" Then
                            colili += 1

                        End If
                    Next
                End If


                If My.Forms.Znaczniki_Opis.sb_K1.Value = False Then
                    _labelTextOne = ""
                Else
                    _labelTextOne = _labelTextOne & ""
                End If

                If My.Forms.Znaczniki_Opis.sb_K2.Value = False Then
                    _labelTextTwo = ""
                Else
                    _labelTextTwo = _labelTextTwo & ""
                End If

                If My.Forms.Znaczniki_Opis.sb_K3.Value = False Then
                    _labelTextThree = ""
                Else
                    _labelTextThree = _labelTextThree & ""
                End If

                If My.Forms.Znaczniki_Opis.sb_K4.Value = False Then
                    _labelTextFour = ""
                Else
                    _labelTextFour = _labelTextFour & ""
                End If


                ' All labels share X = _tableX, and each Y is the previous Y minus the previous
                ' text's width. Example: opisP at 839.05 pt with text 30 pt wide puts opisM at
                ' 809.05 pt. Text widths are measured before rotation, and they equal the run
                ' length along the rotated text.
                Dim opisP As New Label(_labelTextOne, _tableX, _tableY, dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, _cyanColor)
                Dim opisM As New Label(_labelTextTwo.ToUpper(), _tableX, opisP.Y - czcionkaArialOpis.GetTextWidth(opisP.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, _lineColor)
                Dim opisY As New Label(_labelTextThree.ToUpper(), _tableX, opisM.Y - czcionkaArialOpis.GetTextWidth(opisM.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, SegmentColorC)
                Dim opisC As New Label(_labelTextFour.ToUpper(), _tableX, opisY.Y - czcionkaArialOpis.GetTextWidth(opisY.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, SegmentColorD)
                ' Rotation is applied after construction. Positions were already computed from the
                ' unrotated text widths, so changing the angle does not move the chain.
                opisP.Angle = 270
                opisM.Angle = 270
                opisY.Angle = 270
                opisC.Angle = 270
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisP)
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisM)
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisY)
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisC)


                ' This has the same sizing and exit-value use as in the top layout. The later Y
                ' lookup reads opisAdd(p - 1), which relies on p being Count + 1 after this loop.
                Dim opisAdd(My.Forms.Form_Kolor.ComboBoxEx2.Items.Count) As Label

                If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
                    For p = 1 To My.Forms.Form_Kolor.ComboBoxEx2.Items.Count


                        My.Forms.Form_Kolor.ComboBoxEx2.SelectedIndex = (p - 1)
                        Dim dodajX As String() = My.Forms.Form_Kolor.ComboBoxEx2.SelectedItem.ToString.Split(",")
                        dodajX(0) = dodajX(0).Replace("Pantone ", "")
                        If dodajX(0) <> "Biały" Then
                            Dim dodajCMYK As String() = Split(SettingsExport.SettingsFileWriter.ResourceMap(dodajX(0)).ToString().Replace("Nie zapisana nazwa kolor formy", ""), ",")
                            Dim cyanX As Integer = dodajCMYK(0)
                            Dim MagentaX As Integer = dodajCMYK(1)
                            Dim YellowX As Integer = dodajCMYK(2)
                            Dim BlackX As Integer = dodajCMYK(3)

                            Dim UU_CMYK As CmykColor = New CmykColor(dodajCMYK(0) / 100, dodajCMYK(1) / 100, dodajCMYK(2) / 100, dodajCMYK(3) / 100)
                            Dim UU_spotinktoedit As SpotColorInk = New SpotColorInk(dodajX(0), UU_CMYK)


                            Dim UU_spot As Color = New SpotColor(1, UU_spotinktoedit)
                            If p = 1 Then
                                ' The first colour label continues from opisC. Later ones continue
                                ' from the previous colour label, which includes the empty
                                ' placeholders created for "Biały" entries, so those entries add
                                ' no distance.
                                opisAdd(p) = New Label(UU_spotinktoedit.Name & " ", _tableX, opisC.Y - czcionkaArialOpis.GetTextWidth(opisC.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, UU_spot)

                            Else
                                opisAdd(p) = New Label(UU_spotinktoedit.Name & " ", _tableX, opisAdd(p - 1).Y - czcionkaArialOpis.GetTextWidth(opisAdd(p - 1).Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, UU_spot)

                            End If
                            opisAdd(p).Angle = 270

                            Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisAdd(p))
                        Else

                            If p = 1 Then
                                opisAdd(p) = New Label("", _tableX, opisC.Y - czcionkaArialOpis.GetTextWidth(opisC.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, Nothing)

                            Else
                                opisAdd(p) = New Label("", _tableX, opisAdd(p - 1).Y - czcionkaArialOpis.GetTextWidth(opisAdd(p - 1).Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, Nothing)

                            End If

                        End If


                    Next
                End If
                ' The colours are built exactly as in the top layout. colorx is used for the file
                ' name and the number column, and colorc for the notes.
                Dim colorx As Color
                colorx = Nothing
                If My.Forms.Znaczniki_Opis.ipSpot = False Then
                    colorx = New CmykColor(My.Forms.Znaczniki_Opis.ipC / 100, My.Forms.Znaczniki_Opis.ipM / 100, My.Forms.Znaczniki_Opis.ipY / 100, My.Forms.Znaczniki_Opis.ipK / 100)
                End If
                If My.Forms.Znaczniki_Opis.ipSpot = True Then
                    Dim YellowInk As New CmykColor(My.Forms.Znaczniki_Opis.ipC / 100, My.Forms.Znaczniki_Opis.ipM / 100, My.Forms.Znaczniki_Opis.ipY / 100, My.Forms.Znaczniki_Opis.ipK / 100)
                    Dim spot_ip As New SpotColorInk(My.Forms.Znaczniki_Opis.ipSpotName, YellowInk)

                    colorx = New SpotColor(My.Forms.Znaczniki_Opis.ipSpotTinta / 100, spot_ip)
                    If My.Forms.Znaczniki_Opis.ipSpotName = "Biały" Or My.Forms.Znaczniki_Opis.ipSpotName = "Registration" Then
                        colorx = New SpotColor(My.Forms.Znaczniki_Opis.ipSpotTinta / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                End If

                Dim colorc As Color
                colorc = Nothing
                If My.Forms.Znaczniki_Opis.idSpot = False Then
                    colorc = New CmykColor(My.Forms.Znaczniki_Opis.idC / 100, My.Forms.Znaczniki_Opis.idM / 100, My.Forms.Znaczniki_Opis.idY / 100, My.Forms.Znaczniki_Opis.idK / 100)
                End If
                If My.Forms.Znaczniki_Opis.idSpot = True Then
                    Dim YellowInk As New CmykColor(My.Forms.Znaczniki_Opis.idC / 100, My.Forms.Znaczniki_Opis.idM / 100, My.Forms.Znaczniki_Opis.idY / 100, My.Forms.Znaczniki_Opis.idK / 100)
                    Dim spot_id As New SpotColorInk(My.Forms.Znaczniki_Opis.idSpotName, YellowInk)

                    colorc = New SpotColor(My.Forms.Znaczniki_Opis.idSpotTinta / 100, spot_id)
                    If My.Forms.Znaczniki_Opis.idSpotName = "Biały" Or My.Forms.Znaczniki_Opis.idSpotName = "Registration" Then
                        colorc = New SpotColor(My.Forms.Znaczniki_Opis.idSpotTinta / 100, Imposition.ImpositionHelper.RegistrationSpotInk)
                    End If
                End If

                ' This is wrapped the same way as in the top layout. Only one of the two layout
                ' blocks runs in a call, so the brackets are added once per call.
                If My.Forms.Znaczniki_Opis.sb_OpisPlik.Value = False Then
                    _labelTextFive = ""
                Else
                    _labelTextFive = " [" & _labelTextFive & "] "
                End If

                Dim opisPlik As Label = Nothing
                If SettingsExport.SettingsFileWriter.ResourceMap.Count > 0 Then
                    opisPlik = New Label(_labelTextFive, _tableX, opisAdd(p - 1).Y - czcionkaArialOpis.GetTextWidth(opisAdd(p - 1).Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, colorx)
                End If

                If SettingsExport.SettingsFileWriter.ResourceMap.Count = 0 Then
                    opisPlik = New Label(_labelTextFive, _tableX, opisC.Y - czcionkaArialOpis.GetTextWidth(opisC.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialOpis, CzcionkaOpisuSize, TextAlign.Left, colorx)
                End If

                ' The file-name label is created by one of the two branches above and is rotated
                ' with the rest of the chain.
                opisPlik.Angle = 270
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opisPlik)
                Dim opP As Label = Nothing
                ' Unlike the top layout, the number label sits in its own column at _numberX.
                ' It is left-aligned from the same start Y as opisP.
                If My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = True Then
                    opP = New Label(_labelTextFifteen, _numberX, _tableY, dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorx)
                Else
                    opP = New Label("", _numberX, _tableY, dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorx)
                End If
                opP.Angle = 270


                ' The number column is added before the notes, but unlike the top layout it plays
                ' no part in the notes' length check.
                Imposition.ImpositionHelper.CurrentPage.Elements.Add(opP)


                ' Here a note is added only if its far end stays beyond opisP.Y - dlugoscOpisu, that is,
                ' within one box length of the strip's start. As in the top layout, once one note
                ' fails, every later note fails as well.
                If My.Forms.Znaczniki_Opis.sb_OpisDod.Value = True Then
                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = False Then
                        _labelTextNine = ""
                    Else
                        _labelTextNine = " [" & _labelTextNine & "] "
                    End If
                    ' As in the top layout, the first note's offset is measured with the
                    ' description font because opisPlik uses it, while each later offset uses the
                    ' numbers font of the previous note.
                    Dim opDod1 As New Label(_labelTextNine, _tableX, opisPlik.Y - czcionkaArialOpis.GetTextWidth(opisPlik.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)

                    opDod1.Angle = 270
                    If opDod1.Y - czcionkaArialNUMER.GetTextWidth(_labelTextNine, CzcionkaOpisuSize) > opisP.Y - dlugoscOpisu Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod1)

                    End If


                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = False Then
                        _labelTextTen = ""
                    Else
                        _labelTextTen = " [" & _labelTextTen & "] "
                    End If

                    ' The same mode blanks notes 2 and 4 here as in the top layout. A blanked note
                    ' has zero width, so the note after it starts at the same Y.
                    If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                        _labelTextTen = ""

                    End If

                    Dim opDod2 As New Label(_labelTextTen, _tableX, opDod1.Y - czcionkaArialNUMER.GetTextWidth(opDod1.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    opDod2.Angle = 270
                    If opDod2.Y - czcionkaArialNUMER.GetTextWidth(_labelTextTen, CzcionkaOpisuSize) > opisP.Y - dlugoscOpisu Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod2)

                    End If

                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = False Then
                        _labelTextEleven = ""
                    Else
                        _labelTextEleven = " [" & _labelTextEleven & "] "
                    End If


                    Dim opDod3 As New Label(_labelTextEleven, _tableX, opDod2.Y - czcionkaArialNUMER.GetTextWidth(opDod2.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    opDod3.Angle = 270
                    If opDod3.Y - czcionkaArialNUMER.GetTextWidth(_labelTextEleven, CzcionkaOpisuSize) > opisP.Y - dlugoscOpisu Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod3)

                    End If

                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = False Then
                        _labelTextTwelve = ""
                    Else
                        _labelTextTwelve = " [" & _labelTextTwelve & "] "
                    End If
                    If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                        _labelTextTwelve = ""

                    End If


                    Dim opDod4 As New Label(_labelTextTwelve, _tableX, opDod3.Y - czcionkaArialNUMER.GetTextWidth(opDod3.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    opDod4.Angle = 270
                    If opDod4.Y - czcionkaArialNUMER.GetTextWidth(_labelTextTwelve, CzcionkaOpisuSize) > opisP.Y - dlugoscOpisu Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod4)

                    End If


                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = False Then
                        _labelTextThirteen = ""
                    Else
                        _labelTextThirteen = " [" & _labelTextThirteen & "] "
                    End If


                    ' Only D1 to D6 exist, and each one is checked against the same limit opisP.Y
                    ' - dlugoscOpisu, which does not change as the chain grows.
                    Dim opDod5 As New Label(_labelTextThirteen, _tableX, opDod4.Y - czcionkaArialNUMER.GetTextWidth(opDod4.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    opDod5.Angle = 270
                    If opDod5.Y - czcionkaArialNUMER.GetTextWidth(_labelTextThirteen, CzcionkaOpisuSize) > opisP.Y - dlugoscOpisu Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod5)

                    End If

                    If My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = False Then
                        _labelTextFourteen = ""
                    Else
                        _labelTextFourteen = " [" & _labelTextFourteen & "] "
                    End If

                    Dim opDod6 As New Label(_labelTextFourteen, _tableX, opDod5.Y - czcionkaArialNUMER.GetTextWidth(opDod5.Text, CzcionkaOpisuSize), dlugoscOpisu, dlugoscOpisu, czcionkaArialNUMER, CzcionkaOpisuSize, TextAlign.Left, colorc)
                    opDod6.Angle = 270
                    If opDod6.Y - czcionkaArialNUMER.GetTextWidth(_labelTextFourteen, CzcionkaOpisuSize) > opisP.Y - dlugoscOpisu Then
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(opDod6)

                    End If

                End If

            End If

        End If

    End Sub
#End Region
#End Region


End Class
End Namespace
