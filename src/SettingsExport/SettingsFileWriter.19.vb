' Saves the main form's settings as one block of text lines to a stream the caller opens, with the
' values on each line separated by spaces. Every value is read straight from controls on
' Form_Glowna. The Padding and StatusText codes are worked out into variables that this method
' does not declare, and both are then written out. Three lines hold a list entry whose text is
' split into parts. If that split fails, the matching list is refilled and its first entry is
' selected, so saving can change what the form shows. The stream is never flushed or closed here.
Imports System.IO
Imports System.Globalization
Imports Impozycjoner

Namespace SettingsExport
Partial Module SettingsFileWriter

    ''' <summary>
    ''' Writes one setting group per line, with fields joined by " ". The order of lines and fields
    ''' is the file layout, so any insert or reorder shifts every later line.
    ''' </summary>
    Public Sub WriteSettings2(ByVal plik As IO.StreamWriter)

        ' The section marker is always the first line, ahead of the line count and the program version.
        plik.WriteLine(Resources2.StringTable.LookupText(193586))
        ' Major and minor version go on one line after the line count as two " " fields, not as a
        ' dotted version string.
        plik.WriteLine("20 " & My.Application.Info.Version.Major & " " & My.Application.Info.Version.Minor)

        plik.WriteLine(Form_Glowna.RB_TrybOffsetowy.Value)

        ' The If blocks in this chain run one after another with no Else, so a later match
        ' overwrites an earlier one. For example, if sb_RozmiarPlyty is checked with ZMB False (9)
        ' and sb_RozmiarMakiety is checked with ZMB True (12), the result is 12. If no box is
        ' checked, Padding keeps the value it held before this method ran.
        If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = False Then
            Padding = 1
        End If

        If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
            Padding = 2
        End If

        If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = False Then
            Padding = 3
        End If

        If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
            Padding = 4
        End If

        If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = False Then
            Padding = 5
        End If

        If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True Then
            Padding = 6
        End If

        If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = False Then
            Padding = 7
        End If

        If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True Then
            Padding = 8
        End If

        If Form_Glowna.sb_RozmiarPlyty.Checked = True And Form_Glowna.sb_RozmiarPlyty_ZMB.Value = False Then
            Padding = 9
        End If

        If Form_Glowna.sb_RozmiarPlyty.Checked = True And Form_Glowna.sb_RozmiarPlyty_ZMB.Value = True Then
            Padding = 10
        End If


        If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = False Then
            Padding = 11
        End If

        If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True Then
            Padding = 12
        End If

        ' Writes the code chosen above and then two list indexes, for example "12 0 3". A list
        ' with nothing selected gives -1.
        plik.WriteLine(Padding & " " & Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex & " " & Form_Glowna.CB_template_I.SelectedIndex)


        Try
            ' The entry is split on the separator the paper list puts before a paper's name. A
            ' temporary entry is written by its first part, any other entry by its name. Text with
            ' no name, or null text, throws and falls through to the Catch.
            Dim tSTRING_SPOLIT As String() = Split(Form_Glowna.CB_papier_offset_text, Resources2.StringTable.LookupText(60246)) 'rozbijamy na czesi

            ' These two conditions are opposites, so only one of the two writes runs. A temporary
            ' entry writes the temporary marker followed by width and height. Any other entry
            ' writes its name followed by width and height.
            If tSTRING_SPOLIT(0) = Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(0).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_I.Value & " " & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If


            If tSTRING_SPOLIT(0) <> Messages.txtTymczasowy Then
                ' Only the part after the first separator is kept. If the text contains more
                ' separators, the parts after them are dropped.
                plik.WriteLine(tSTRING_SPOLIT(1).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_I.Value & " " & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If

        Catch ex As Exception
            ' Fallback for entry text that could not be split. The paper lists are refilled and
            ' the first entry is selected. The line written then describes that entry, not the
            ' text that failed to split.
            FillPaperComboBoxes()
            Form_Glowna.CB_papier_I.SelectedIndex = 0

            ' Nothing in this fallback catches errors, so a first entry that also has no separator
            ' makes the exception leave the method.
            Dim tSTRING_SPOLIT As String() = Split(Form_Glowna.CB_papier_I.SelectedItem.ToString, Resources2.StringTable.LookupText(60246)) 'rozbijamy na czesi

            If tSTRING_SPOLIT(0) = Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(0).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_I.Value & " " & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If


            If tSTRING_SPOLIT(0) <> Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(1).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_I.Value & " " & Form_Glowna.NUD_RPapieru_Wys_I.Value)
            End If
        End Try


        ' The plate line works like the paper line above but has five fields: name or marker,
        ' width, height, bottom margin and the NUD_Lapki_I value.
        Try
            Dim tSTRING_SPOLIT As String() = Split(Form_Glowna.CB_plates_text, Resources2.StringTable.LookupText(60246)) 'rozbijamy na czesi

            If tSTRING_SPOLIT(0) = Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(0).ToString & " " & Form_Glowna.NUD_RPlyty_Szer_I.Value & " " & Form_Glowna.NUD_RPlyty_Wys_I.Value & " " & Form_Glowna.NUD_MarginesDolny_I.Value & " " & Form_Glowna.NUD_Lapki_I.Value)
            End If


            If tSTRING_SPOLIT(0) <> Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(1).ToString & " " & Form_Glowna.NUD_RPlyty_Szer_I.Value & " " & Form_Glowna.NUD_RPlyty_Wys_I.Value & " " & Form_Glowna.NUD_MarginesDolny_I.Value & " " & Form_Glowna.NUD_Lapki_I.Value)
            End If

        Catch ex As Exception
            ' On a failed split, the plate list is refilled, its first entry is selected, and that
            ' entry's text is used.
            FillDiscComboBox()
            Form_Glowna.CB_plyty_I.SelectedIndex = 0

            Dim tSTRING_SPOLIT As String() = Split(Form_Glowna.CB_plyty_I.SelectedItem.ToString, Resources2.StringTable.LookupText(60246)) 'rozbijamy na czesi

            If tSTRING_SPOLIT(0) = Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(0).ToString & " " & Form_Glowna.NUD_RPlyty_Szer_I.Value & " " & Form_Glowna.NUD_RPlyty_Wys_I.Value & " " & Form_Glowna.NUD_MarginesDolny_I.Value & " " & Form_Glowna.NUD_Lapki_I.Value)

            End If


            If tSTRING_SPOLIT(0) <> Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(1).ToString & " " & Form_Glowna.NUD_RPlyty_Szer_I.Value & " " & Form_Glowna.NUD_RPlyty_Wys_I.Value & " " & Form_Glowna.NUD_MarginesDolny_I.Value & " " & Form_Glowna.NUD_Lapki_I.Value)

            End If
        End Try

        ' Each of these two lines holds three values joined with spaces, which the reader must
        ' split in this same order.
        plik.WriteLine(Form_Glowna.ChB_CentrujOsPozioma_I.Value & " " & Form_Glowna.ChB_PasekKontrolnyPlyty_I.Value & " " & Form_Glowna.SB_ZMBNP_na13_I.Value)
        plik.WriteLine(Form_Glowna.SB_PZ_CyfraPapier.Value & " " & Form_Glowna.ChB_Cyfra_DodajParzysta.Value & " " & Form_Glowna.sb_DodajSummary.Value)


        ' Writes the CB_papier_cyfra entry in the same way as the first paper line, using the
        ' _Cyfra width and height inputs.
        Try
            Dim tSTRING_SPOLIT As String() = Split(Form_Glowna.CB_papier_cyfra_text, Resources2.StringTable.LookupText(60246)) 'rozbijamy na czesi

            If tSTRING_SPOLIT(0) = Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(0).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & " " & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If


            If tSTRING_SPOLIT(0) <> Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(1).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & " " & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If

        Catch ex As Exception
            ' Refills the paper lists and moves CB_papier_cyfra back to its first entry. As with
            ' the first paper line, this changes the form's selection.
            FillPaperComboBoxes()
            Form_Glowna.CB_papier_cyfra.SelectedIndex = 0

            Dim tSTRING_SPOLIT As String() = Split(Form_Glowna.CB_papier_cyfra.SelectedItem.ToString, Resources2.StringTable.LookupText(60246)) 'rozbijamy na czesi

            If tSTRING_SPOLIT(0) = Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(0).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & " " & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If


            If tSTRING_SPOLIT(0) <> Messages.txtTymczasowy Then
                plik.WriteLine(tSTRING_SPOLIT(1).ToString & " " & Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value & " " & Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
            End If
        End Try


        ' The DI values are formatted with the invariant culture, so the decimal separator is
        ' always ".". For example, 12,5 on a Polish system is written as "12.5", and the
        ' space-separated fields still line up.
        plik.WriteLine(Form_Glowna.sb_OstatniaScinka.Value & " " & Form_Glowna.DI_X_Nieparzysta.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.DI_Y_Nieparzysta.Value.ToString(CultureInfo.InvariantCulture))

        ' The KP symbol is compared against four items and the name of the side that matches is
        ' kept. If nothing matches, StatusText keeps the value it had before this method ran.
        If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
            StatusText = "Left"
        End If

        If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
            StatusText = "Right"
        End If

        If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
            StatusText = "Top"
        End If

        If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
            StatusText = "Bottom"
        End If

        ' The side word from above is the fifth and last field on this line.
        plik.WriteLine(Form_Glowna.sb_ParzystaNiezaleznie.Value & " " & Form_Glowna.sb_OsiePapieru.Value & " " & Form_Glowna.DI_X_Parzysta.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.DI_Y_Parzysta.Value.ToString(CultureInfo.InvariantCulture) & " " & StatusText)
        ' The two radio states are written as "True" or "False", followed by the two correction
        ' values in invariant format.
        plik.WriteLine(Form_Glowna.SB_KorektaRozmiaru.Value & " " & Form_Glowna.RB_korektaA4.Checked & " " & Form_Glowna.RB_korektaA3.Checked & " " & Form_Glowna.NUD_Korekta_H.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Korekta_V.Value.ToString(CultureInfo.InvariantCulture))
        plik.WriteLine(Form_Glowna.SB_Perfector.Value & " " & Form_Glowna.ChB_PolaczAll.Value & " " & Form_Glowna.ChB_UsunAll.Value & " " & Form_Glowna.ChB_OtworzOstatni.Value)

        ' This value also fed the Padding choice above, but here it is written again as a line of
        ' its own.
        plik.WriteLine(Form_Glowna.sb_RozmiarPlyty_ZMB.Value)

        plik.WriteLine(Form_Glowna.RB_MakietaNajwyzej.Value & " " & Form_Glowna.RB_MakietaCyfraNajwyzej.Value)
        ' The template index gives -1 when nothing is selected, in the same way as the indexes on
        ' the Padding line.
        plik.WriteLine(Form_Glowna.SB_DodajMakieteCyfra.Value & " " & Form_Glowna.CB_template_cyfra.SelectedIndex & " " & Form_Glowna.ChB_GenerujPrevJpg.Value)

        plik.WriteLine(Form_Glowna.SB_DodajTrimBox.Value)
        plik.WriteLine(Form_Glowna.sb_PokazujArkusz.Value)
        ' Line layout: the equal-bleed checkbox state first, then four numbers in invariant
        ' format.
        plik.WriteLine(Form_Glowna.ChB_SpadyRowne_i.Checked & " " & Form_Glowna.SpacingInput.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Sp_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Sg_i.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Sd_i.Value.ToString(CultureInfo.InvariantCulture))
        ' This line has the same layout as the one above it, but reads the _m inputs. It is the
        ' last line of the block.
        plik.WriteLine(Form_Glowna.ChB_SpadyRowne_m.Checked & " " & Form_Glowna.NUD_Sz_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Sw_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Sg_m.Value.ToString(CultureInfo.InvariantCulture) & " " & Form_Glowna.NUD_Sd_m.Value.ToString(CultureInfo.InvariantCulture))


    End Sub

End Module
End Namespace
