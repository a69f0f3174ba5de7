' Event handlers on the main form that keep the plate and paper preview in step with the
' print-layout controls, nearly all ending in rysuj_ctp, which chooses the normal or the
' multi-page renderer from the current open mode. ImpositionHelper.UseSpotColors serves as a
' shared busy flag: handlers that write several control values raise it, write, clear it and then
' redraw once. The ValueChanged handlers that test the flag skip their own redraw while it is
' raised. Many handlers act only when ImpositionHelper.OutputIsPdf is set. The last section
' recomputes the four bleed values from gaps on the Znaczniki_UCHIDA form, chosen by marker side
' and rotation.
Imports Impozycjoner.AppHost
Imports O2S.Components.PDFView4NET
Imports System.Drawing.Drawing2D
Imports System.Math
Imports DevComponents.DotNetBar
Imports DevComponents.SuperGrid
Imports Impozycjoner.Module_MathMethods
Imports Impozycjoner.Module_MathMethodsRefactoring
Imports Impozycjoner.Messages
Imports Impozycjoner.mojeFunkcje
Imports ceTe.DynamicPDF.Viewer
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.ConversionEngine
Imports ceTe.DynamicPDF.ImportEngine
Imports System.Globalization
Imports ceTe.DynamicPDF.ReportWriter.ReportElements
Imports ceTe.DynamicPDF.ReportWriter
Imports ceTe.DynamicPDF.ReportWriter.Data
Imports O2S.Components.PDFRender4NET
Imports DevComponents.Editors.IntegerInput
Imports Imposition
Imports SettingsExport
Imports PrintLayout

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Tab - Ustawienia ogólne drukarni - Buttony rozmiaru Papieru"

#Region "Konfigurator buttonów - Do przesuwania pola zadruku - rozwijane dodatkowe funkcje"

    ''' <summary>
    ''' Handles all six size and print-field buttons. The loop marks the TK_PZ_Offset entry whose
    ''' name matches the clicked button. Each button is then restyled from its own Checked state.
    ''' Layout is recalculated and the preview redrawn only after every state has been set.
    ''' </summary>
    Private Sub UpdatePrintOptionStates(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_PoleZadruku.Click, sb_RozmiarMakiety.Click, sb_PoleZadrukuChwyt.Click, sb_RozmiarPapieruChwyt.Click, sb_RozmiarPapieru.Click, sb_RozmiarPlyty.Click

        ' Indices 1 to 6 are read and index 0 is never touched. The match is by displayed text
        ' through late-bound sender.Text, so two entries with the same name in TTK_PZ_Offset_nazwy
        ' would both become checked.
        For i = 1 To 6 'zmiana czcionki

            If sender.Text.ToString = TTK_PZ_Offset_nazwy(i).ToString Then

                Me.TK_PZ_Offset(i).Checked = True
                Me.TK_PZ_Offset(i).Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            Else
                Me.TK_PZ_Offset(i).Checked = False
                Me.TK_PZ_Offset(i).Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

            End If
        Next

        ' Each of the six blocks is independent: a checked button turns bold and enables its _ZMB
        ' companion, an unchecked one turns regular and disables it. Several buttons can therefore
        ' show bold at once if several are checked.
        If sb_PoleZadruku.Checked = True Then
            sb_PoleZadruku.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            sb_PoleZadruku_ZMB.Enabled = True
        Else
            sb_PoleZadruku.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
            sb_PoleZadruku_ZMB.Enabled = False
        End If
        If sb_PoleZadrukuChwyt.Checked = True Then
            sb_PoleZadrukuChwyt.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            sb_PoleZadrukuChwyt_ZMB.Enabled = True
        Else
            sb_PoleZadrukuChwyt.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
            sb_PoleZadrukuChwyt_ZMB.Enabled = False
        End If
        If sb_RozmiarPlyty.Checked = True Then
            sb_RozmiarPlyty.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarPlyty_ZMB.Enabled = True
        Else
            sb_RozmiarPlyty.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarPlyty_ZMB.Enabled = False
        End If
        If sb_RozmiarPapieru.Checked = True Then
            sb_RozmiarPapieru.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarPapieru_ZMB.Enabled = True
        Else
            sb_RozmiarPapieru.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarPapieru_ZMB.Enabled = False
        End If
        If sb_RozmiarPapieruChwyt.Checked = True Then
            sb_RozmiarPapieruChwyt.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarPapieruChwyt_ZMB.Enabled = True
        Else
            sb_RozmiarPapieruChwyt.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarPapieruChwyt_ZMB.Enabled = False
        End If
        If sb_RozmiarMakiety.Checked = True Then
            sb_RozmiarMakiety.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarMakiety_ZMB.Enabled = True
        Else
            sb_RozmiarMakiety.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))
            sb_RozmiarMakiety_ZMB.Enabled = False
        End If
        ' Only the plate and mockup buttons expand their sub-items, and only while they are
        ' checked.
        If sb_RozmiarPlyty.Checked = True Then
            sb_RozmiarPlyty.ShowSubItems = True
        Else
            sb_RozmiarPlyty.ShowSubItems = False
        End If

        If sb_RozmiarMakiety.Checked = True Then
            sb_RozmiarMakiety.ShowSubItems = True
        Else
            sb_RozmiarMakiety.ShowSubItems = False
        End If
        Call SettingsFileWriter.RecalculateLayout()

        rysuj_ctp()

    End Sub

    ''' <summary>
    ''' The open mode is compared with the mode names it is set to. The multi-page preview is drawn
    ''' only when the page count also validates.
    ''' </summary>
    Public Sub rysuj_ctp()
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            RenderCtpNormal()
        End If
        ' And does not short-circuit in VB, so ValidatePageCount is called every time rysuj_ctp
        ' runs, whatever the open mode. Both tests run, so one call can reach both renderers if
        ' the mode matched both texts.
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) And SheetLayout.ValidatePageCount() Then
            RenderCtpMulti()
        End If
    End Sub

#End Region

#End Region
    ''' <summary>
    ''' Zeroes the odd and even X/Y offsets, but only for PDF output and when no guarded update is
    ''' already running. The flag is raised while the four values are written, so the offset
    ''' handlers below skip their redraws, and a single redraw follows.
    ''' </summary>
    Private Sub ResetOffsetValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Centrowanie.Click
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then


            ImpositionHelper.UseSpotColors = True

            ' wyrónaj
            Me.DI_X_Nieparzysta.Value = 0
            Me.DI_Y_Nieparzysta.Value = 0
            Me.DI_X_Parzysta.Value = 0
            Me.DI_Y_Parzysta.Value = 0

            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If
    End Sub

#Region "Tab - Ustawienia ogólne drukarni - Buttony rozmiaru Papieru - Format cyfrowy"

    Private Sub OnPaperSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_papier_cyfra.SelectedIndexChanged
        ' While another guarded update is running, a selection change here only records the item
        ' text at the end.
        If ImpositionHelper.UseSpotColors = False Then
            ' The txtTymczasowy entry means a custom size: the inputs are unlocked, their values
            ' are kept, and no redraw happens.
            If CB_papier_cyfra.SelectedItem = txtTymczasowy Then
                NUD_RPapieru_Szer_Cyfra.Enabled = True
                NUD_RPapieru_Wys_Cyfra.Enabled = True

            Else
                ' The first split keeps the text before the first separator, and the second split
                ' divides that text into width and height, so the item text must contain both
                ' separators. Val reads the leading number of each piece and CInt rounds it to
                ' even, so "210 " gives 210, "12.5" gives 12, and a non-numeric piece gives 0.
                Dim a = Split(CB_papier_cyfra.SelectedItem.ToString, Resources2.StringTable.LookupText(60246))
                Dim b = Split(a(0), Resources2.StringTable.LookupText(10634))
                ' With the flag raised, the width and height ValueChanged handlers skip their
                ' redraws, leaving one redraw after both values and the lock state are set.
                ImpositionHelper.UseSpotColors = True
                NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(b(0)))
                NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(b(1)))
                NUD_RPapieru_Szer_Cyfra.Enabled = False
                NUD_RPapieru_Wys_Cyfra.Enabled = False
                ButtonX_Zamiana.Enabled = True
                ImpositionHelper.UseSpotColors = False
                rysuj_ctp()
            End If
        End If

        ' Runs on every path, including custom size and a guarded update.
        CB_papier_cyfra_text = CB_papier_cyfra.SelectedItem.ToString
    End Sub


    Private Sub OnPlaceholderChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChB_Cyfra_DodajParzysta.ValueChanged

    End Sub

    ''' <summary>
    ''' Swaps only for PDF output when no guarded update is running. With 210 x 297, the first write
    ''' alone would give 297 x 297. The flag keeps the two ValueChanged handlers from drawing that
    ''' state, and the single redraw sees 297 x 210.
    ''' </summary>
    Private Sub SwapPaperDimensions(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Zamiana.Click
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True

            Dim temp As Single = NUD_RPapieru_Szer_Cyfra.Value
            NUD_RPapieru_Szer_Cyfra.Value = NUD_RPapieru_Wys_Cyfra.Value
            NUD_RPapieru_Wys_Cyfra.Value = temp

            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If
    End Sub

    Private Sub RedrawOnDigitalPaperWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_RPapieru_Szer_Cyfra.ValueChanged
        ' The flag is set and cleared with nothing in between, so in effect this redraws for PDF
        ' output when no guarded update is running, and does nothing during one.
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then

            ImpositionHelper.UseSpotColors = True

            ImpositionHelper.UseSpotColors = False
            rysuj_ctp()
        End If
    End Sub

    Private Sub RedrawOnDigitalPaperHeightChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_RPapieru_Wys_Cyfra.ValueChanged
        ' Same behaviour as the width handler, for the height input.
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True
            ImpositionHelper.UseSpotColors = False
            rysuj_ctp()
        End If
    End Sub


#End Region
    ''' <summary>
    ''' The switch value is used as a Boolean for both visibility and the expander's Enabled state.
    ''' A disabled expander is also collapsed so it cannot stay open. The redraw ignores OutputIsPdf
    ''' and the flag.
    ''' </summary>
    Private Sub SetPaperFieldVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_PZ_CyfraPapier.ValueChanged
        TLP_PZPapier_I.Visible = SB_PZ_CyfraPapier.Value
        Me.exp_PrzesunieciePolaZadruku_I.Enabled = SB_PZ_CyfraPapier.Value
        If exp_PrzesunieciePolaZadruku_I.Enabled = False Then
            exp_PrzesunieciePolaZadruku_I.Expanded = False
        End If
        rysuj_ctp()
    End Sub

    Private Sub SetCorrectionPanelVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_KorektaRozmiaru.ValueChanged
        ' Only toggles the correction panel; unlike its neighbours it does not redraw.
        TLP_Korekta_I.Visible = SB_KorektaRozmiaru.Value
    End Sub

#Region "Tab - Makieta - Makieta Format cyfrowy"

    Private Sub SetMockupPanelVisible(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_DodajMakieteCyfra.ValueChanged
        ' Shows or hides the mockup panel, then redraws without testing OutputIsPdf or the flag.
        TLP_Makieta.Visible = SB_DodajMakieteCyfra.Value
        rysuj_ctp()

    End Sub

    Private Sub RedrawOnPlateControlStripChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChB_PasekKontrolnyPlyty_I.ValueChanged
        ' Like the next two handlers, this redraws unconditionally, so it also redraws if the
        ' control changes during a guarded update.
        rysuj_ctp()
    End Sub

    Private Sub RedrawOnHorizontalCentringChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChB_CentrujOsPozioma_I.ValueChanged
        rysuj_ctp()
    End Sub

    Private Sub RedrawOnPaperAxesChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_OsiePapieru.ValueChanged
        rysuj_ctp()
    End Sub

    Private Sub RedrawOnEvenOffsetXChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DI_X_Parzysta.ValueChanged
        ' Same guard pattern as the odd-offset handlers; it is skipped while ResetOffsetValues
        ' zeroes the offsets.
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True

            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If
    End Sub

    Private Sub RedrawOnEvenOffsetYChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DI_Y_Parzysta.ValueChanged
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True
            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If
    End Sub

    'Funkcja odpowiedzialna za rysowanie znacznikow - Ostatnia scinka
    Private Sub ApplyLastStripMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_OstatniaScinka.ValueChanged

        ' Turning the last strip on forces independent even placement off and locks it, disables
        ' both offset panels, enables the strip amount and locks centring. Turning it off reverses
        ' this, except that the even panel follows sb_ParzystaNiezaleznie. All of this runs with
        ' the flag raised, including the forced Value = False.
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True

            If sb_OstatniaScinka.Value = True Then

                'Odznaczanie checkboxow - Jezeli Ostatnia scinka jest zaznaczona
                sb_ParzystaNiezaleznie.Value = False

                'schowanie czesci okna /nie potzrebne parametry/
                sb_ParzystaNiezaleznie.Enabled = False
                TLP_PrzesuniecieNieparzystej_I.Enabled = False
                TLP_PrzesuniecieParzystej_I.Enabled = False
                nud_OstatniaScinka.Enabled = True

                'Centrowanie gdy ostatnia scinka jest zaznaczona
                btn_Centrowanie.Enabled = False
            Else
                'Gdy ostatnia scinka nie jest zaznaczona

                btn_Centrowanie.Enabled = True
                nud_OstatniaScinka.Enabled = False


                'jezeli sb_OstatniaScinka nie jest zaznaczony to mozna zaznaczyc sb_ParzystaNiezaleznie
                sb_ParzystaNiezaleznie.Enabled = True
                TLP_PrzesuniecieNieparzystej_I.Enabled = True

                ' The even-page offsets are editable only when even pages are placed
                ' independently.
                If sb_ParzystaNiezaleznie.Value = True Then
                    TLP_PrzesuniecieParzystej_I.Enabled = True
                Else
                    TLP_PrzesuniecieParzystej_I.Enabled = False
                End If

            End If

            If sb_OstatniaScinka.Value = True Then
                ' Focus moves to the strip amount so it can be typed straight away.
                nud_OstatniaScinka.Focus()
            End If

            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()


        End If



    End Sub

    Private Sub OnEvenOffsetPanelEnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GP_PrzesuniecieParzystej_I.EnabledChanged

    End Sub

#End Region

#Region "Actions in Subpanels - Wytnieniki / Podcięcia"

    Private Sub RedrawIfEnabled(ByVal sender As Object, ByVal e As EventArgs) Handles NUD_Lapki_I.ValueChanged, _
    NUD_MarginesDolny_I.ValueChanged
        ' The tab and bottom-margin inputs redraw for PDF output only. They do not test the flag,
        ' so they also redraw during guarded updates.
        If ImpositionHelper.OutputIsPdf Then

            rysuj_ctp()
        End If
    End Sub

#End Region
    Private Sub OnPaperIChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NUD_RPapieru_Szer_I.ValueChanged, NUD_RPapieru_Wys_I.ValueChanged

        If ImpositionHelper.OutputIsPdf Then
            ' The redraw happens before the enable check. The inputs are re-enabled only for the
            ' custom entry; otherwise their Enabled state is left as it was.
            rysuj_ctp()
            If CB_papier_I.SelectedItem = txtTymczasowy Then
                NUD_RPapieru_Szer_I.Enabled = True
                NUD_RPapieru_Wys_I.Enabled = True
            End If
        End If

    End Sub

#Region "Actions in Subpanels - Gdzie umieścić"

    Private Sub OnPlateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NUD_RPlyty_Szer_I.ValueChanged, NUD_RPlyty_Wys_I.ValueChanged
        If ImpositionHelper.OutputIsPdf Then
            ' Mirrors OnPaperIChanged, for the plate size inputs and CB_plyty_I.
            rysuj_ctp()
            If CB_plyty_I.SelectedItem = txtTymczasowy Then
                NUD_RPlyty_Szer_I.Enabled = True
                NUD_RPlyty_Wys_I.Enabled = True
            End If
        End If
    End Sub
#End Region
    Private Sub RedrawOnOddOffsetXChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DI_X_Nieparzysta.ValueChanged
        ' The odd-page offsets follow the same guard pattern as the even ones.
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True
            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If
    End Sub

    Private Sub RedrawOnOddOffsetYChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DI_Y_Nieparzysta.ValueChanged
        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True
            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If
    End Sub

    Private Sub RedrawOnMockupOnTopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_MakietaNajwyzej.ValueChanged
        rysuj_ctp()
    End Sub

    Private Sub RedrawOnTemplateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_template_cyfra.SelectedIndexChanged
        rysuj_ctp()
    End Sub

    Private Sub RedrawOnDigitalMockupOnTopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_MakietaCyfraNajwyzej.ValueChanged
        rysuj_ctp()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler or called
    ''' directly.
    ''' </summary>
    Private Sub RedrawOnFrameChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        rysuj_ctp()
    End Sub


#Region "Obsługa Buttonow - Spady wstawiane za pomocą find textbox Tw_TabGroup_ZnacznikiWycinarek"

    ''' <summary>
    ''' Recomputes the four bleed controls from the Znaczniki_UCHIDA gaps of
    ''' SettingsFileWriter.ActiveSetNumber, and does so only while ButtonX_ZnacznikiWycinarek is
    ''' checked. Otherwise it only flips the cursor. The stored bleeds come from the _temp fields,
    ''' not from the controls this method writes.
    ''' </summary>
    Public Sub Zmien_Spady_Wycinarka()
        Me.Cursor = Cursors.WaitCursor

        If ButtonX_ZnacznikiWycinarek.Checked = True Then
            ChB_SpadyRowne_i.Checked = False

            Dim odstepGoraDol As Single = 0
            Dim odstepLewoPrawo As Single = 0
            Dim spadLewy As Single = 0
            Dim spadPrawy As Single = 0
            Dim spadGorny As Single = 0
            Dim spadDolny As Single = 0

            ' Left/right at 0° and top/bottom at 90° take the top-bottom gap from OdstepWzdluzne
            ' and the left-right gap from OdstepPoprzeczne; the other two combinations swap them.
            ' If no side matches or neither rotation is checked, the gaps and bleed locals stay 0,
            ' so all four bleeds end up 0. If both rotations are checked, the 90° values win
            ' because they are assigned last.
            If KP.Symbol = itemLeft.Symbol Or KP.Symbol = itemRight.Symbol Then
                If ButtonX_Obrot_0.Checked = True Then
                    odstepGoraDol = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsFileWriter.ActiveSetNumber)
                    odstepLewoPrawo = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsFileWriter.ActiveSetNumber)
                    spadLewy = NUD_Sl_i_temp
                    spadPrawy = NUD_Sp_i_temp
                    spadGorny = NUD_Sg_i_temp
                    spadDolny = NUD_Sd_i_temp
                End If
                If ButtonX_Obrot_90.Checked = True Then
                    odstepGoraDol = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsFileWriter.ActiveSetNumber)
                    odstepLewoPrawo = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsFileWriter.ActiveSetNumber)
                    spadLewy = NUD_Sl_i_temp
                    spadPrawy = NUD_Sp_i_temp
                    spadGorny = NUD_Sg_i_temp
                    spadDolny = NUD_Sd_i_temp
                End If
            End If

            If KP.Symbol = itemTop.Symbol Or KP.Symbol = itemBottom.Symbol Then
                If ButtonX_Obrot_0.Checked = True Then
                    odstepGoraDol = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsFileWriter.ActiveSetNumber)
                    odstepLewoPrawo = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsFileWriter.ActiveSetNumber)
                    spadLewy = NUD_Sl_i_temp
                    spadPrawy = NUD_Sp_i_temp
                    spadGorny = NUD_Sg_i_temp
                    spadDolny = NUD_Sd_i_temp
                End If
                If ButtonX_Obrot_90.Checked = True Then
                    odstepGoraDol = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(SettingsFileWriter.ActiveSetNumber)
                    odstepLewoPrawo = My.Forms.Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(SettingsFileWriter.ActiveSetNumber)
                    spadLewy = NUD_Sl_i_temp
                    spadPrawy = NUD_Sp_i_temp
                    spadGorny = NUD_Sg_i_temp
                    spadDolny = NUD_Sd_i_temp
                End If
            End If

            ' True in exactly the cases where odstepGoraDol came from OdstepWzdluzne. With no
            ' rotation checked, it follows the side alone. Each pair below therefore tests the
            ' minimum flag that matches its own gap.
            Dim wzdluzneGoraDol As Boolean = ((KP.Symbol = itemLeft.Symbol Or KP.Symbol = itemRight.Symbol) = (Not ButtonX_Obrot_90.Checked))
            ' With the matching minimum flag set, the gap acts as a floor for the left and right
            ' bleeds. With a gap of 6, stored bleeds 2 and 3 (sum 5) become 3 and 3, while 4 and 3
            ' (sum 7) are kept. With the flag off, both sides always get half the gap: 3 and 3.
            If If(wzdluzneGoraDol, My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_OdstepPoprzeczneMinimalny(SettingsFileWriter.ActiveSetNumber), My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_OdstepWzdluzneMinimalny(SettingsFileWriter.ActiveSetNumber)) = True Then
                If NUD_Sl_i_temp + NUD_Sp_i_temp < odstepLewoPrawo Then
                    NUD_Sl_i.Value = odstepLewoPrawo / 2
                    NUD_Sp_i.Value = odstepLewoPrawo / 2
                Else
                    NUD_Sl_i.Value = spadLewy
                    NUD_Sp_i.Value = spadPrawy
                End If
            Else
                NUD_Sl_i.Value = odstepLewoPrawo / 2
                NUD_Sp_i.Value = odstepLewoPrawo / 2
            End If

            ' Same rule for the top and bottom bleeds, using the other minimum flag and
            ' odstepGoraDol.
            If If(wzdluzneGoraDol, My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_OdstepWzdluzneMinimalny(SettingsFileWriter.ActiveSetNumber), My.Forms.Znaczniki_UCHIDA.UCHIDA_SB_OdstepPoprzeczneMinimalny(SettingsFileWriter.ActiveSetNumber)) = True Then
                If NUD_Sg_i_temp + NUD_Sd_i_temp < odstepGoraDol Then
                    NUD_Sg_i.Value = odstepGoraDol / 2
                    NUD_Sd_i.Value = odstepGoraDol / 2
                Else
                    NUD_Sg_i.Value = spadGorny
                    NUD_Sd_i.Value = spadDolny
                End If
            Else
                NUD_Sg_i.Value = odstepGoraDol / 2
                NUD_Sd_i.Value = odstepGoraDol / 2
            End If
        End If

        ' Restored on both paths, so the wait cursor lasts only for this method.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' sender.Symbol is late-bound, so only controls with a Symbol member can reach here. KP shows
    ''' the chosen side at size 28 even when the output is not PDF. The bleeds are recomputed and
    ''' redrawn only for PDF output with no guarded update running. The flag raised around the call
    ''' makes flag-testing handlers skip their work while the four bleeds change, leaving one
    ''' redraw.
    ''' </summary>
    Private Sub OnSymbolChanged(ByVal sender As Object, ByVal e As EventArgs) Handles itemTop.Click, _
    itemRight.Click, _
    itemBottom.Click, _
    itemLeft.Click

        KP.Symbol = sender.Symbol
        KP.SymbolSize = 28

        If ImpositionHelper.OutputIsPdf And ImpositionHelper.UseSpotColors = False Then
            ImpositionHelper.UseSpotColors = True

            Call Zmien_Spady_Wycinarka()

            ImpositionHelper.UseSpotColors = False

            rysuj_ctp()
        End If

    End Sub

#End Region

End Class
End Namespace
