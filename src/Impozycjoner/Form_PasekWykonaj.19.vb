' Builds the description texts that are stored in this form's _labelText fields, reading switch
' and checkbox states and text boxes from other forms, numbers from ImpositionHelper, and
' SettingsFileWriter.CurrentOpenMode. Each field is set from its own flag: the entered or computed
' text when the flag is on, and an empty string when it is off. The result depends on
' CurrentOpenMode, which is compared with the strings that StringTable.LookupText returns for keys
' 104850 and 96570. When it matches 104850, some fields take a different form. The three arguments
' are used only when building _labelTextFifteen.
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports Resources2
Imports Imposition
Imports SettingsExport
Imports PrintLayout
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills _labelTextOne to _labelTextFifteen in order and returns nothing; the caller passes the
    ''' current skladka, arkusz and strona as strings, and these go into the sheet and page text.
    ''' </summary>
    Public Sub PrzygotujOpis(ByVal aktualna_skladka As String, ByVal aktualny_arkusz As String, ByVal aktualna_strona As String)

        ' Each of the four K texts is copied from its text box only when its switch is on.
        ' Otherwise it is set to an empty string, so no text is kept from an earlier call.
        If Znaczniki_Opis.sb_K1.Value Then
            _labelTextOne = CType(Znaczniki_Opis.K1_text, TextBox).Text
        Else
            _labelTextOne = ""
        End If

        If Znaczniki_Opis.sb_K2.Value Then
            _labelTextTwo = CType(Znaczniki_Opis.K2_text, TextBox).Text
        Else
            _labelTextTwo = ""
        End If

        If Znaczniki_Opis.sb_K3.Value Then
            _labelTextThree = CType(Znaczniki_Opis.K3_text, TextBox).Text
        Else
            _labelTextThree = ""
        End If

        If Znaczniki_Opis.sb_K4.Value Then
            _labelTextFour = CType(Znaczniki_Opis.K4_text, TextBox).Text
        Else
            _labelTextFour = ""
        End If

        If Znaczniki_Opis.sb_OpisPlik.Value Then
            ' Only the file name part of ProgressMessage is kept, so "dir\job.pdf" becomes
            ' "job.pdf".
            _labelTextFive = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage)
        Else
            _labelTextFive = ""
        End If

        If Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked Then
            ' Both margins are rounded to one decimal with Math.Round's default
            ' round-half-to-even, so 12.36 gives "12.4" and 2.25 gives "2.2".
            _labelTextNine = Messages.txtPZ & StringTable.LookupText(10486) & CStr(Math.Round(ImpositionHelper.MarginTopB, 1)) & StringTable.LookupText(10634) & CStr(Math.Round(ImpositionHelper.MarginBottomA, 1))
        Else
            _labelTextNine = ""
        End If

        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then
            If Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked Then
                _labelTextTen = ""
            Else
                _labelTextTen = ""
            End If
        Else
            ' The length test guards the Left call below, because Len - 1 is negative for an empty
            ' string. VB's And evaluates both sides, but Len on an empty string is still 0.
            If Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked And Len(CurrentPageText) > 0 Then
                ' The last character of CurrentPageText is dropped, so "abc" becomes "ab".
                _labelTextTen = Messages.txtStrony & StringTable.LookupText(10486) & Microsoft.VisualBasic.Left(CurrentPageText, Len(CurrentPageText) - 1)
            Else
                _labelTextTen = ""
            End If
        End If

        ' The two branches build the same net and gross spacing text and differ only in the bleed
        ' part. Under key 104850 it reads SpacingInput and the NUD_S*_i controls with the
        ' ResourceStringL/P labels. Otherwise it reads the NUD_S*_m controls with the txtW_F/txtZ
        ' labels.
        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then

            If Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked Then
                _labelTextEleven = Messages.txtNetto & StringTable.LookupText(10486) & CStr(Math.Round(ImpositionHelper.SpacingA, 1)) & StringTable.LookupText(10634) & CStr(Math.Round(ImpositionHelper.SpacingB, 1)) & StringTable.LookupText(10574) &
                   Messages.txtBrutto & StringTable.LookupText(10486) & CStr(Math.Round(ImpositionHelper.SpacingG, 1)) & StringTable.LookupText(10634) & CStr(Math.Round(ImpositionHelper.SpacingH, 1)) & StringTable.LookupText(60236) &
                   Messages.txtSpady & StringTable.LookupText(10486) & Messages.ResourceStringL & StringTable.LookupText(17046) & CStr(Form_Glowna.SpacingInput.Value) & StringTable.LookupText(10574) &
                   Messages.ResourceStringP & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sp_i.Value) & StringTable.LookupText(10574) &
                   Messages.ResourceStringG & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sg_i.Value) & StringTable.LookupText(10574) &
                   Messages.ResourceStringD & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sd_i.Value)
            Else
                _labelTextEleven = ""
            End If

        Else
            If Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked Then
                _labelTextEleven = Messages.txtNetto & StringTable.LookupText(10486) & CStr(Math.Round(ImpositionHelper.SpacingA, 1)) & StringTable.LookupText(10634) & CStr(Math.Round(ImpositionHelper.SpacingB, 1)) & StringTable.LookupText(10574) &
                   Messages.txtBrutto & StringTable.LookupText(10486) & CStr(Math.Round(ImpositionHelper.SpacingG, 1)) & StringTable.LookupText(10634) & CStr(Math.Round(ImpositionHelper.SpacingH, 1)) & StringTable.LookupText(60236) &
                   Messages.txtSpady & StringTable.LookupText(10486) & Messages.txtW_F & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sw_m.Value) & StringTable.LookupText(10574) &
                   Messages.txtZ & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sz_m.Value) & StringTable.LookupText(10574) &
                   Messages.ResourceStringG & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sg_m.Value) & StringTable.LookupText(10574) &
                   Messages.ResourceStringD & StringTable.LookupText(17046) & CStr(Form_Glowna.NUD_Sd_m.Value)
            Else
                _labelTextEleven = ""
            End If
        End If

        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then
            If Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked Then
                _labelTextTwelve = ""
            Else
                _labelTextTwelve = ""
            End If
        Else
            ' symbolD4 starts empty, so if none of the binding buttons below is checked, the
            ' twelfth text holds only separators, the fold label and the first fold name.
            Dim symbolD4 As String = ""

            ' These are separate If blocks, not ElseIf, so if several buttons are checked the last
            ' one tested wins. For example, KlejonaAOA and KartyPowielone both checked give
            ' SignatureSize followed by txtZ_KP.
            If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtK_AOA
            End If
            If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtK_ANA
            End If
            If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtZ_AWA
            End If
            If Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtZ_ANA
            End If
            If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
                ' SzytoKlejona and SzytoKlejonaCyfra (below) build identical text, adding
                ' SettingsFileWriter.RetryCount between two lookup strings.
                symbolD4 = SheetLayout.SignatureSize & Messages.txtSymbol_SK & StringTable.LookupText(55920) & CStr(SettingsFileWriter.RetryCount) & StringTable.LookupText(26946)
            End If
            If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtK_SP
            End If
            If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtZ_KP
            End If
            If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtK_KP
            End If
            If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                symbolD4 = SheetLayout.SignatureSize & Messages.txtSymbol_SK & StringTable.LookupText(55920) & CStr(SettingsFileWriter.RetryCount) & StringTable.LookupText(26946)
            End If

            If Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked Then
                ' Only element 0 of SheetLayout.FoldNames is used, so FoldNames must hold at least
                ' one entry when this box is checked.
                _labelTextTwelve = StringTable.LookupText(60236) & symbolD4 & StringTable.LookupText(60236) & Messages.txtFalc & StringTable.LookupText(10486) & SheetLayout.FoldNames(0)
            Else
                _labelTextTwelve = ""
            End If

        End If

        If Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked Then
            ' Concatenating the Date values uses VB's string conversion. Date.Today has a midnight
            ' time, so it gives only the date, and TimeOfDay gives only the time.
            _labelTextThirteen = Date.Today & StringTable.LookupText(10574) & TimeOfDay
        Else
            _labelTextThirteen = ""
        End If

        If Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked Then
            ' The free text is taken from the OpisD6_OK_text box as it stands, without checking
            ' whether it is empty.
            _labelTextFourteen = CType(Form_InfoDodatkoweDefinicja.OpisD6_OK_text, TextBox).Text
        Else
            _labelTextFourteen = ""
        End If


        ' _labelTextFifteen is set to an empty string only when this switch is off. When the
        ' switch is on but CurrentOpenMode matches neither key 96570 nor key 104850, neither
        ' branch runs and the field keeps its value from the previous call.
        If Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value Then
            If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(96570) Then
                Dim numeracja_stron As String = ""

                ' With arabic numbering the page argument is used as given. Without it, only three
                ' specific page values are mapped to replacement strings, and any other value
                ' leaves numeracja_stron empty.
                If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                    numeracja_stron = aktualna_strona
                End If

                If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                    If aktualna_strona = StringTable.LookupText(15130) Then
                        numeracja_stron = StringTable.LookupText(69496)
                    End If

                    If aktualna_strona = StringTable.LookupText(15146) Then
                        numeracja_stron = StringTable.LookupText(118744)
                    End If

                    If aktualna_strona = StringTable.LookupText(117104) Then
                        numeracja_stron = StringTable.LookupText(118752)
                    End If

                End If

                ' The skladka label and value are prepended only for the two SzytoKlejona binding
                ' styles, and every other style shows just sheet and page.
                If Form_Glowna.ButtonItem_SzytoKlejona.Checked Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked Then
                    _labelTextFifteen = CType(Form_ArkuszStronaDefinicja.TextBox_Skladka, TextBox).Text & StringTable.LookupText(10574) & aktualna_skladka & StringTable.LookupText(60236) &
                   CType(Form_ArkuszStronaDefinicja.TextBox_Arkusz, TextBox).Text & StringTable.LookupText(10574) & aktualny_arkusz & StringTable.LookupText(60236) &
                   CType(Form_ArkuszStronaDefinicja.TextBox_Strona, TextBox).Text & StringTable.LookupText(10574) & numeracja_stron
                Else
                    _labelTextFifteen = CType(Form_ArkuszStronaDefinicja.TextBox_Arkusz, TextBox).Text & StringTable.LookupText(10574) & aktualny_arkusz & StringTable.LookupText(60236) &
                 CType(Form_ArkuszStronaDefinicja.TextBox_Strona, TextBox).Text & StringTable.LookupText(10574) & numeracja_stron
                End If

            End If

            ' In this mode the page text is chosen from the print side settings rather than copied
            ' from aktualna_strona, except in the full double-sided B and C cases. There the page
            ' value is used directly, or mapped from two known values.
            If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then

                Dim numeracja_stron As String = ""

                ' SingleCutMode selects which flags decide the page text. When it is off, the
                ' ButtonX side buttons on Form_Glowna decide, and when it is on, the
                ' GridLabelModule flags do. The two blocks use the same suffixes in the same
                ' order.
                If ImpositionHelper.SingleCutMode = False Then

                    ' As with the binding symbol, these are independent If blocks, so if more than
                    ' one side button is checked the last one tested sets numeracja_stron. If none
                    ' is checked, it stays empty.
                    If Form_Glowna.ButtonX_Jednostronny.Checked Then
                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118764) & Messages.txtDJ
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118776) & Messages.txtDJ
                        End If
                    End If

                    ' The two full double-sided variants differ only in their suffix, txtDPB
                    ' versus txtDPC. Without arabic numbering, a page value other than the two
                    ' tested ones leaves the text empty.
                    If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Then
                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = aktualna_strona & StringTable.LookupText(60236) & Messages.txtDPB
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            If aktualna_strona = StringTable.LookupText(15130) Then
                                numeracja_stron = StringTable.LookupText(118776) & Messages.txtDPB
                            End If

                            If aktualna_strona = StringTable.LookupText(15146) Then
                                numeracja_stron = StringTable.LookupText(118788) & Messages.txtDPB
                            End If
                        End If

                    End If

                    If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = aktualna_strona & StringTable.LookupText(60236) & Messages.txtDPC
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            If aktualna_strona = StringTable.LookupText(15130) Then
                                numeracja_stron = StringTable.LookupText(118776) & Messages.txtDPC
                            End If

                            If aktualna_strona = StringTable.LookupText(15146) Then
                                numeracja_stron = StringTable.LookupText(118788) & Messages.txtDPC
                            End If
                        End If

                    End If

                    ' The partial double-sided variants ignore aktualna_strona and pick a fixed
                    ' lookup string, depending only on the numbering switch, then add txtDNB or
                    ' txtDNC.
                    If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118802) & Messages.txtDNB
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118818) & Messages.txtDNB
                        End If

                    End If

                    If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118802) & Messages.txtDNC
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118818) & Messages.txtDNC
                        End If

                    End If

                End If

                If ImpositionHelper.SingleCutMode Then

                    ' Here HasBottomBorder produces the same single-sided text as
                    ' ButtonX_Jednostronny does above, and ShowSideBorders and ExtraLayerEnabledB
                    ' match the full B and C cases.
                    If GridLabelModule.HasBottomBorder Then
                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118764) & Messages.txtDJ
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118776) & Messages.txtDJ
                        End If
                    End If

                    If GridLabelModule.ShowSideBorders Then
                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = aktualna_strona & StringTable.LookupText(60236) & Messages.txtDPB
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            If aktualna_strona = StringTable.LookupText(15130) Then
                                numeracja_stron = StringTable.LookupText(118776) & Messages.txtDPB
                            End If

                            If aktualna_strona = StringTable.LookupText(15146) Then
                                numeracja_stron = StringTable.LookupText(118788) & Messages.txtDPB
                            End If
                        End If

                    End If

                    If GridLabelModule.ExtraLayerEnabledB Then
                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = aktualna_strona & StringTable.LookupText(60236) & Messages.txtDPC
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            If aktualna_strona = StringTable.LookupText(15130) Then
                                numeracja_stron = StringTable.LookupText(118776) & Messages.txtDPC
                            End If

                            If aktualna_strona = StringTable.LookupText(15146) Then
                                numeracja_stron = StringTable.LookupText(118788) & Messages.txtDPC
                            End If
                        End If

                    End If

                    ' IsEnabledByDefault and ShowRowBorders play the part of the partial B and C
                    ' buttons. Because ShowRowBorders is tested last, it takes precedence when
                    ' both are set.
                    If GridLabelModule.IsEnabledByDefault Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118802) & Messages.txtDNB
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118818) & Messages.txtDNB
                        End If

                    End If

                    If GridLabelModule.ShowRowBorders Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118802) & Messages.txtDNC
                        End If

                        If Not Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value Then
                            numeracja_stron = StringTable.LookupText(118818) & Messages.txtDNC
                        End If

                    End If

                End If

                ' In this mode the skladka part is never included, whatever binding button is
                ' checked. The sheet and page labels are read from Form_ArkuszStronaDefinicja as
                ' in the other mode.
                _labelTextFifteen = CType(Form_ArkuszStronaDefinicja.TextBox_Arkusz, TextBox).Text & StringTable.LookupText(10574) & aktualny_arkusz & StringTable.LookupText(60236) &
                                 CType(Form_ArkuszStronaDefinicja.TextBox_Strona, TextBox).Text & StringTable.LookupText(10574) & numeracja_stron

            End If
        Else
            ' Clearing the field when the switch is off means no sheet or page text from an
            ' earlier call remains.
            _labelTextFifteen = ""
        End If

    End Sub

End Class
End Namespace
