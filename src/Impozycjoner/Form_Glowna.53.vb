' Recomputes the print-area dimensions for the offset workflow and refreshes the PDF preview
' viewers, in a single-imposition and a multi-position variant. Both render methods run only when
' ImpositionHelper.OutputIsPdf is True and no colour change, offline or import state is active.
' Before loading, each calls oblicz_pole_zadruku_offset, which sets OutputIsPdf to False while it
' updates controls and sets it back to True at the end. The shared rysowanie_ctp flag blocks
' re-entry, so a render started while another is running returns at once. Previews come either
' from files under BasePath or from MemoryStreams filled by Form_PasekWykonaj's generator methods,
' and a failed file load switches the preview toggle off and falls back to the stream.
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm



    ''' <summary>
    ''' Works out the print-area width and height (Final_HPZ, Final_VPZ) and the grip offset from
    ''' the form's inputs and ImpositionHelper, and sets which option controls are enabled. In the
    ''' non-offset mode it only sets whether ChB_Cyfra_DodajParzysta is available. Both branches end
    ''' by calling ApplyMarginSettings and leaving OutputIsPdf True.
    ''' </summary>
    Sub oblicz_pole_zadruku_offset()




        If RB_TrybOffsetowy.Value Then

            Imposition.ImpositionHelper.ComputeGripMargin()
            ' OutputIsPdf stays False until the end of this branch, so the render methods, which
            ' need it True, do nothing if a control change below triggers them.
            Imposition.ImpositionHelper.OutputIsPdf = False

            If ChB_CentrujOsPozioma_I.Value = True Then

                ' Centres along the horizontal axis: half of the paper height less TopGutterMm,
                ' minus MarginRightB and the grip (NUD_Lapki_I), plus GripMarginValue. For
                ' example, height 700, gutter 20, MarginRightB 10, grip 10 and GripMarginValue 5
                ' give 340 − 10 − 10 + 5 = 325.
                Imposition.ImpositionHelper.GripOffset = (Convert.ToSingle(NUD_RPapieru_Wys_I.Value) - Imposition.ImpositionHelper.TopGutterMm) / 2.0F - Imposition.ImpositionHelper.MarginRightB - Convert.ToSingle(NUD_Lapki_I.Value) + Imposition.ImpositionHelper.GripMarginValue

                ' Rounded to one decimal so the value shown in the checkbox text matches the one
                ' used in the grip-based heights below.
                Imposition.ImpositionHelper.GripOffset = Math.Round(Imposition.ImpositionHelper.GripOffset, 1)

            Else

                ' Without centring the offset is zero, so the grip-based heights reduce to
                ' MarginBottomA plus the bottom margin minus GripMarginValue.
                Imposition.ImpositionHelper.GripOffset = 0

            End If
            ChB_CentrujOsPozioma_I.OnText = Messages.txtWysrodkuj_os_pozioma & Resources2.StringTable.LookupText(183872) & Imposition.ImpositionHelper.GripOffset & Resources2.StringTable.LookupText(183882)

            ' The plate control strip can only be enabled when the bottom margin exceeds
            ' SheetBottomMm scaled by 0.35278, and then only if fold marks are shown.
            If Convert.ToDouble(NUD_MarginesDolny_I.Value) <= Math.Round(Imposition.ImpositionHelper.SheetBottomMm * 0.35278, 5) Then
                ChB_PasekKontrolnyPlyty_I.Enabled = False
            ElseIf Imposition.ImpositionHelper.ShowFoldMarks Then
                ChB_PasekKontrolnyPlyty_I.Enabled = True
            Else
                ChB_PasekKontrolnyPlyty_I.Enabled = False
            End If

            ' Runs after the block above, so a checked print-area option always wins over it.
            If Me.sb_PoleZadruku.Checked = True Then
                ChB_PasekKontrolnyPlyty_I.Enabled = False
            End If

            If Me.sb_RozmiarPlyty.Checked = True Then
                sb_RozmiarPlyty_ZMB.Enabled = True
            Else
                sb_RozmiarPlyty_ZMB.Enabled = False
            End If
            ' Mockup and print-area modes clear and lock centring. GripOffset for this pass was
            ' already computed from the checkbox's earlier state, so the cleared state takes
            ' effect on the next call.
            If Me.sb_RozmiarMakiety.Checked = True Or Me.sb_PoleZadruku.Checked = True Then

                ChB_CentrujOsPozioma_I.Value = False
                ChB_CentrujOsPozioma_I.Enabled = False
            Else
                ChB_CentrujOsPozioma_I.Enabled = True
            End If

            ' The size blocks below run in order and each one overwrites Final_HPZ and Final_VPZ,
            ' so when several options are checked the last one wins, and the mockup size beats
            ' all. If none is checked, the previous values are kept.
            If Me.sb_PoleZadruku.Checked = True And Me.sb_PoleZadruku_ZMB.Value = False Then

                Final_HPZ = Math.Round(Imposition.ImpositionHelper.MarginTopB, 1)
                Final_VPZ = Math.Round(Imposition.ImpositionHelper.MarginBottomA, 1)

            End If
            If Me.sb_PoleZadruku.Checked = True And Me.sb_PoleZadruku_ZMB.Value = True Then

                ' With the _ZMB toggle on, the width is the paper width plus PaperWidthMm scaled
                ' by 0.35278 and rounded to one decimal. For example, width 500 and PaperWidthMm
                ' 100 give 500 + 35.3 = 535.3.
                Final_HPZ = Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(Imposition.ImpositionHelper.PaperWidthMm * 0.35278, 1)
                Final_VPZ = Math.Round(Imposition.ImpositionHelper.MarginBottomA, 1)

            End If

            ' Grip variant: the height adds the bottom margin and GripOffset to MarginBottomA and
            ' subtracts GripMarginValue. For example, 500 + 15 + 325 − 5 = 835.
            If Me.sb_PoleZadrukuChwyt.Checked = True And Me.sb_PoleZadrukuChwyt_ZMB.Value = False Then

                Final_HPZ = Math.Round(Imposition.ImpositionHelper.MarginTopB, 1)
                Final_VPZ = Math.Round(Imposition.ImpositionHelper.MarginBottomA + Convert.ToSingle(NUD_MarginesDolny_I.Value) + Imposition.ImpositionHelper.GripOffset - Imposition.ImpositionHelper.GripMarginValue, 1)

            End If
            If Me.sb_PoleZadrukuChwyt.Checked = True And Me.sb_PoleZadrukuChwyt_ZMB.Value = True Then

                Final_HPZ = Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(Imposition.ImpositionHelper.PaperWidthMm * 0.35278, 1)
                Final_VPZ = Math.Round(Imposition.ImpositionHelper.MarginBottomA + Convert.ToSingle(NUD_MarginesDolny_I.Value) + Imposition.ImpositionHelper.GripOffset - Imposition.ImpositionHelper.GripMarginValue, 1)

            End If

            If Me.sb_RozmiarPapieru.Checked = True And Me.sb_RozmiarPapieru_ZMB.Value = False Then

                Final_HPZ = Convert.ToSingle(NUD_RPapieru_Szer_I.Value)
                Final_VPZ = Convert.ToSingle(NUD_RPapieru_Wys_I.Value)

            End If
            If Me.sb_RozmiarPapieru.Checked = True And Me.sb_RozmiarPapieru_ZMB.Value = True Then

                Final_HPZ = Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(Imposition.ImpositionHelper.PaperWidthMm * 0.35278, 1)
                Final_VPZ = Convert.ToSingle(NUD_RPapieru_Wys_I.Value)

            End If

            If Me.sb_RozmiarPapieruChwyt.Checked = True And Me.sb_RozmiarPapieruChwyt_ZMB.Value = False Then

                Final_HPZ = Convert.ToSingle(NUD_RPapieru_Szer_I.Value)
                ' The decimal inputs are summed before conversion, giving paper height plus bottom
                ' margin minus grip. For example, 700 + 15 − 10 = 705.
                Final_VPZ = Convert.ToSingle(NUD_RPapieru_Wys_I.Value + NUD_MarginesDolny_I.Value - NUD_Lapki_I.Value)

            End If
            If Me.sb_RozmiarPapieruChwyt.Checked = True And Me.sb_RozmiarPapieruChwyt_ZMB.Value = True Then

                Final_HPZ = Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(Imposition.ImpositionHelper.PaperWidthMm * 0.35278, 1)
                Final_VPZ = Convert.ToSingle(NUD_RPapieru_Wys_I.Value + NUD_MarginesDolny_I.Value - NUD_Lapki_I.Value)

            End If

            If Me.sb_RozmiarPlyty.Checked = True Then

                Final_HPZ = Convert.ToSingle(NUD_RPlyty_Szer_I.Value)
                Final_VPZ = Convert.ToSingle(NUD_RPlyty_Wys_I.Value)

            End If
            If Me.sb_RozmiarMakiety.Checked = True Then

                ' Because of SelectedIndex + 1, TemplateHeightsMm and TemplateHeightsPt are read
                ' from index 1 upward, one slot per template entry. Both values are scaled by
                ' 0.35278 and rounded to one decimal.
                Final_HPZ = Math.Round(Convert.ToSingle(CDbl(Imposition.ImpositionHelper.TemplateHeightsMm(CB_template_I.SelectedIndex + 1)) * 0.35278), 1)
                Final_VPZ = Math.Round(Convert.ToSingle(CDbl(Imposition.ImpositionHelper.TemplateHeightsPt(CB_template_I.SelectedIndex + 1)) * 0.35278), 1)

            End If
            ' Both dimensions are rounded again to one decimal and joined with looked-up separator
            ' texts.
            LabelX_PZ_I.Text = Math.Round(Final_HPZ, 1) & Resources2.StringTable.LookupText(10634) & Math.Round(Final_VPZ, 1) & Resources2.StringTable.LookupText(10640)


            ' Settings are applied while OutputIsPdf is still False; it is set True only
            ' afterwards, which allows rendering again.
            Imposition.ImpositionHelper.ApplyMarginSettings()

            Imposition.ImpositionHelper.OutputIsPdf = True

        End If

        If Not RB_TrybOffsetowy.Value Then


            Imposition.ImpositionHelper.OutputIsPdf = False
            ' In this open mode, whether an even page can be added depends on the duplex choice
            ' or, in single-cut mode, on the GridLabelModule flags. The checks run in sequence, so
            ' the last matching one decides, and if none matches the enabled state stays as it
            ' was.
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                If Imposition.ImpositionHelper.SingleCutMode = False Then

                    If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then

                        Me.ChB_Cyfra_DodajParzysta.Enabled = False

                    End If
                    If ButtonX_DwustronnyNiepelnyB.Checked = True Or ButtonX_DwustronnyNiepelnyC.Checked = True Then

                        Me.ChB_Cyfra_DodajParzysta.Enabled = True

                    End If
                    If ButtonX_Jednostronny.Checked = True Then

                        Me.ChB_Cyfra_DodajParzysta.Enabled = False

                    End If

                End If
                If Imposition.ImpositionHelper.SingleCutMode = True Then

                    ' HasBottomBorder is checked last, so it disables the option even if the check
                    ' before it enabled it.
                    If LabelGridLayout.GridLabelModule.ShowSideBorders = True Or LabelGridLayout.GridLabelModule.ExtraLayerEnabledB = True Then

                        Me.ChB_Cyfra_DodajParzysta.Enabled = False

                    End If
                    If LabelGridLayout.GridLabelModule.IsEnabledByDefault = True Or LabelGridLayout.GridLabelModule.ShowRowBorders = True Then

                        Me.ChB_Cyfra_DodajParzysta.Enabled = True

                    End If
                    If LabelGridLayout.GridLabelModule.HasBottomBorder = True Then
                        Me.ChB_Cyfra_DodajParzysta.Enabled = False

                    End If

                End If
            End If
            ' The other open mode always enables the option, overriding anything set above.
            If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                ChB_Cyfra_DodajParzysta.Enabled = True
            End If
            Imposition.ImpositionHelper.ApplyMarginSettings()

            Imposition.ImpositionHelper.OutputIsPdf = True

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the preview documents for the single-imposition view and restores the first
    ''' viewer's scroll position. If the render condition fails, it only shows the viewers and
    ''' resets the cursor and the flag.
    ''' </summary>
    Public Sub RenderCtpNormal()


        ' rysowanie_ctp blocks re-entry while a render is running; it is cleared at the end
        ' whether or not anything was rendered.
        If rysowanie_ctp = False Then

            rysowanie_ctp = True

            If Imposition.ImpositionHelper.OutputIsPdf = True And Imposition.ImpositionHelper.UseSpotColors = False And zmiana_kolorow = False And SettingsExport.SettingsFileWriter.IsOffline = False And SettingsExport.SettingsFileWriter.IsImporting = False Then


                Me.Viewer1I.Visible = False
                Me.Viewer2I.Visible = False

                oblicz_pole_zadruku_offset()

                SettingsExport.SettingsFileWriter.IsLoaded = True

                ' The scroll position is read after the print-area recalculation and before the
                ' documents are closed, then written back once they are reloaded.
                Dim pozycja_h1 As Integer = Me.Viewer1I.ScrollPosition.X
                Dim pozycja_v1 As Integer = Me.Viewer1I.ScrollPosition.Y
                Dim aktualne_powiekszenie As Single = CSng(Me.Viewer1I.Zoom)

                ' The non-detailed path generates the normal preview for ActiveSheetColumn into
                ' fresh outputStreamN streams. The detailed path below uses the creator preview
                ' and outputStreamK; the two conditions are opposite.
                If SettingsExport.SettingsFileWriter.DetailLevel <> Resources2.StringTable.LookupText(118980) Then

                    ' Both documents are closed before their streams are replaced and regenerated.
                    GetPdfDocumentOne().Close()
                    GetPdfDocumentTwo().Close()

                    outputStreamN(1) = New System.IO.MemoryStream
                    outputStreamN(2) = New System.IO.MemoryStream

                    My.Forms.Form_PasekWykonaj.GenerujSkladke_NormalPreview(Imposition.ImpositionHelper.ActiveSheetColumn)

                    Try
                        ' With the true-preview toggle on, page one comes from the file under
                        ' BasePath, loaded only if it exists. A load failure turns the toggle off,
                        ' so the next block loads the stream instead.
                        If Me.btn_PreviewTrueI.Checked = True Then
                            If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183894)) Then
                                GetPdfDocumentOne().Load(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183894))
                            End If
                        End If
                    Catch ex As Exception
                        Me.btn_PreviewTrueI.Checked = False
                        rysuj_ctp()
                    End Try

                    Try
                        ' Runs after the block above, so a toggle switched off there falls back to
                        ' the in-memory stream. A stream that fails to load is replaced by an
                        ' empty one.
                        If Me.btn_PreviewTrueI.Checked = False Then
                            GetPdfDocumentOne().Load(outputStreamN(1))
                        End If
                    Catch ex As Exception
                        outputStreamN(1) = New System.IO.MemoryStream
                        rysuj_ctp()
                    End Try
                    ' A second document is loaded only for the full duplex variants B and C;
                    ' otherwise it stays closed.
                    If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then
                        If Me.btn_PreviewTrueI.Checked = True Then
                            Try
                                If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183938)) Then
                                    GetPdfDocumentTwo().Load(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183938))
                                End If
                            Catch ex As Exception
                                Me.btn_PreviewTrueI.Checked = False
                                Try
                                    ' With the toggle on, the streams were left empty; they are drawn now.
                                    My.Forms.Form_PasekWykonaj.GenerujSkladke_NormalPreview(Imposition.ImpositionHelper.ActiveSheetColumn)
                                    GetPdfDocumentTwo().Load(outputStreamN(2))
                                Catch ex2 As Exception
                                    outputStreamN(2) = New System.IO.MemoryStream
                                End Try
                                rysuj_ctp()
                            End Try
                        Else
                            Try
                                GetPdfDocumentTwo().Load(outputStreamN(2))
                            Catch ex As Exception
                                outputStreamN(2) = New System.IO.MemoryStream
                                rysuj_ctp()
                            End Try
                        End If

                    End If

                End If

                ' For the detailed level, the same sequence uses the creator preview and
                ' outputStreamK, with the file and stream loads for page one in one Try.
                If SettingsExport.SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118980) Then

                    GetPdfDocumentOne().Close()
                    GetPdfDocumentTwo().Close()
                    outputStreamK(1) = New System.IO.MemoryStream
                    outputStreamK(2) = New System.IO.MemoryStream

                    My.Forms.Form_PasekWykonaj.GenerujSkladke_KreatorPreview()

                    Try
                        If Me.btn_PreviewTrueI.Checked = True Then
                            If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183894)) Then
                                GetPdfDocumentOne().Load(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183894))
                            End If
                        Else
                            GetPdfDocumentOne().Load(outputStreamK(1))
                        End If
                    Catch ex As Exception
                        ' If the file load failed, the toggle is switched off and the preview is
                        ' generated again before page one is loaded from the stream. If the stream
                        ' load failed, the stream is replaced by an empty one.
                        If Me.btn_PreviewTrueI.Checked = True Then
                            Me.btn_PreviewTrueI.Checked = False
                            Try
                                ' With the toggle on, the streams were left empty; they are drawn now.
                                My.Forms.Form_PasekWykonaj.GenerujSkladke_KreatorPreview()
                                GetPdfDocumentOne().Load(outputStreamK(1))
                            Catch ex2 As Exception
                                outputStreamK(1) = New System.IO.MemoryStream
                            End Try
                        Else
                            outputStreamK(1) = New System.IO.MemoryStream
                        End If
                        rysuj_ctp()
                    End Try
                    ' On this path the duplex choice is read from Form_WyborKreatora rather than
                    ' from this form's buttons.
                    If My.Forms.Form_WyborKreatora.ButtonX_DwustronnyPelnyKB.Checked = True Or My.Forms.Form_WyborKreatora.ButtonX_DwustronnyPelnyKC.Checked = True Then
                        If Me.btn_PreviewTrueI.Checked = True Then
                            Try
                                If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183938)) Then
                                    GetPdfDocumentTwo().Load(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183938))
                                End If
                            Catch ex As Exception
                                Me.btn_PreviewTrueI.Checked = False
                                rysuj_ctp()
                            End Try
                        Else
                            Try
                                GetPdfDocumentTwo().Load(outputStreamK(2))
                            Catch ex As Exception
                                outputStreamK(2) = New System.IO.MemoryStream
                                rysuj_ctp()
                            End Try
                        End If

                    End If

                End If

                ' The saved coordinates are written back through Math.Abs, so they are never
                ' negative.
                Me.Viewer1I.ScrollPosition() = New Point(Math.Abs(pozycja_h1), Math.Abs(pozycja_v1))

            End If

            ' Reached whether or not the render condition held.
            Me.Viewer1I.Visible = True
            Me.Viewer2I.Visible = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            rysowanie_ctp = False

        End If

    End Sub
    ''' <summary>
    ''' Multi-position variant: renders the preview for the position selected in
    ''' DataGridView_Skladka_M into outputStreamM. A Try/Finally restores the viewers, cursor and
    ''' flag even when an exception escapes.
    ''' </summary>
    Public Sub RenderCtpMulti()

        If rysowanie_ctp = False Then

            rysowanie_ctp = True

            Try
            If Imposition.ImpositionHelper.OutputIsPdf = True And Imposition.ImpositionHelper.UseSpotColors = False And zmiana_kolorow = False And SettingsExport.SettingsFileWriter.IsOffline = False And SettingsExport.SettingsFileWriter.IsImporting = False Then


                Me.Viewer1M.Visible = False
                Me.Viewer2M.Visible = False

                oblicz_pole_zadruku_offset()

                SettingsExport.SettingsFileWriter.IsLoaded = True

                Dim pozycja_h1 As Integer = Me.Viewer1M.ScrollPosition.X
                Dim pozycja_v1 As Integer = Me.Viewer1M.ScrollPosition.Y
                Dim aktualne_powiekszenie As Single = CSng(Me.Viewer1M.Zoom)

                GetPdfDocument1().Close()
                GetPdfDocument2().Close()

                outputStreamM(1) = New System.IO.MemoryStream
                outputStreamM(2) = New System.IO.MemoryStream

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                ' With no current row, the cell in column 1 of row 0 is selected so there is a
                ' position to preview; this needs the grid to have at least one row.
                If Me.DataGridView_Skladka_M.CurrentCellAddress.Y = -1 Then
                    Me.DataGridView_Skladka_M.CurrentCell = Me.DataGridView_Skladka_M(1, 0)
                    Me.DataGridView_Skladka_M.Focus()
                End If

                ' col_Id_Pozycji holds a 1-based position id, and subtracting one gives the
                ' zero-based index; for example, id 3 previews position 2.
                My.Forms.Form_PasekWykonaj.GenerujSkladke_MultiPreview(CInt(Me.DataGridView_Skladka_M(col_Id_Pozycji, Me.DataGridView_Skladka_M.CurrentCellAddress.Y).Value) - 1)

                Try
                    If Me.btn_PreviewTrueM.Checked = True Then
                        If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183982)) Then
                            GetPdfDocument1().Load(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(183982))
                        End If
                    End If
                Catch ex As Exception
                    ' The nested RenderCtpMulti call returns at once because rysowanie_ctp is
                    ' still True. The real fallback is the stream load in the next Try, which now
                    ' sees the toggle off.
                    Me.btn_PreviewTrueM.Checked = False
                    RenderCtpMulti()
                End Try

                Try
                    If Me.btn_PreviewTrueM.Checked = False Then
                        GetPdfDocument1().Load(outputStreamM(1))
                    End If
                Catch ex As Exception
                    outputStreamM(1) = New System.IO.MemoryStream
                    ' The nested call again does nothing, so a failed stream is only replaced by
                    ' an empty one.
                    RenderCtpMulti()
                End Try
                ' The second document is loaded only when the second viewer's panel is not
                ' collapsed.
                If sc_VieweryM.Panel2Collapsed = False Then
                    Try
                        If Me.btn_PreviewTrueM.Checked = True Then
                            If System.IO.File.Exists(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(184026)) Then
                                GetPdfDocument2().Load(SettingsExport.SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(184026))
                            End If
                        End If
                    Catch ex As Exception
                        Me.btn_PreviewTrueM.Checked = False
                        RenderCtpMulti()
                    End Try

                    Try
                        If Me.btn_PreviewTrueM.Checked = False Then
                            GetPdfDocument2().Load(outputStreamM(2))
                        End If
                    Catch ex As Exception
                        outputStreamM(2) = New System.IO.MemoryStream
                        RenderCtpMulti()
                    End Try
                End If

                Me.Viewer1M.ScrollPosition() = New Point(Math.Abs(pozycja_h1), Math.Abs(pozycja_v1))

            End If

            Finally
            ' Inside Finally, so these also run after an exception escapes from the render.
            Me.Viewer1M.Visible = True
            Me.Viewer2M.Visible = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            rysowanie_ctp = False
            End Try

        End If

    End Sub

End Class
End Namespace
