' Places one page's cell on an imposition sheet and, in one detail mode, draws a framed file-name
' label inside that cell. Cell size comes from SettingsFileWriter column and row steps and is
' written back into the shared ImpositionHelper SpacingG and SpacingH. The cell origin is
' converted from millimetres to points and kept in _originX and _originY. The second method only
' chooses the normal or the Kreator placement routine, depending on SingleCutMode.
Imports System.IO

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the cell size and origin for the given row, column and sheet side, then adds the
    ''' label table to ImpositionHelper.CurrentPage when the mode allows.
    ''' </summary>
    Sub Umiesc_Strone_Na_arkuszu_I_sum(ByVal wywolanie As String, ByVal Strona_arkusza As Integer, ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer)

        Dim Pozycja_pozioma_na_arkuszu As Single = 0
        Dim Pozycja_pionowa_na_arkuszu As Single = 0

        ' Both start positions are in millimetres, like the column and row values added to them
        ' below.
        Pozycja_pozioma_na_arkuszu = Imposition.ImpositionHelper.GripOffsetA
            Pozycja_pionowa_na_arkuszu = Imposition.ImpositionHelper.MarginTopA
        Dim El_szer As Single = 0
        Dim El_wys As Single = 0

        ' This branch and the 90/270 branch compute the same values. Any other rotation leaves
        ' SpacingG and SpacingH as they were.
        If obrot = 0 Or obrot = 180 Then
            El_szer = SettingsExport.SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza)
            Imposition.ImpositionHelper.SpacingG = El_szer

            El_wys = SettingsExport.SettingsFileWriter.RowStepY(wiersz, Strona_arkusza)
            Imposition.ImpositionHelper.SpacingH = El_wys


        End If

        If obrot = 90 Or obrot = 270 Then
            El_szer = SettingsExport.SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza)
            Imposition.ImpositionHelper.SpacingG = El_szer

            El_wys = SettingsExport.SettingsFileWriter.RowStepY(wiersz, Strona_arkusza)
            Imposition.ImpositionHelper.SpacingH = El_wys


        End If

        ' In single cut mode the sizes are read back from the shared SpacingG and SpacingH.
        If Imposition.ImpositionHelper.SingleCutMode = True Then
            El_szer = Imposition.ImpositionHelper.SpacingG
            El_wys = Imposition.ImpositionHelper.SpacingH
        End If


        SettingsExport.SettingsFileWriter.LineSpacing = 0
        SettingsExport.SettingsFileWriter.CharSpacing = 0

        ' The origin is the column or row start, plus the grip or top offset, plus the instance
        ' offset, all in millimetres.
        _originX = SettingsExport.SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + Pozycja_pozioma_na_arkuszu + _offsetX
        _originY = SettingsExport.SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + Pozycja_pionowa_na_arkuszu + _offsetY

        ' The factor 72/25.4 turns millimetres into PDF points. For example, 10 mm plus a 5 mm
        ' margin gives 15 × 2.8346 ≈ 42.52 pt.
        _originX = (_originX + My.Settings.MarginesLewy) * 2.8346456692913384
        _originY = (_originY + My.Settings.MarginesGorny) * 2.8346456692913384

        ' The label is drawn only outside single cut mode, and only when DetailLevel equals the
        ' looked-up text.
        If Imposition.ImpositionHelper.SingleCutMode = False Then


                If SettingsExport.SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118998) Then


                    Try


                        ' The inner table needs no position because it becomes the content of the
                        ' outer table's cell.
                        Dim pdfwork_adnotacji_stopka As New ceTe.DynamicPDF.PageElements.Table(0, 0, 0, 0)
                        Dim Cell_adnotacja_stopka As ceTe.DynamicPDF.PageElements.TableCell
                        pdfwork_adnotacji_stopka.BorderWidth = 1
                        pdfwork_adnotacji_stopka.Padding = 2
                        pdfwork_adnotacji_stopka.Align = ceTe.DynamicPDF.TextAlign.Right
                        pdfwork_adnotacji_stopka.VAlign = ceTe.DynamicPDF.VAlign.Bottom

                        pdfwork_adnotacji_stopka.Columns.Add(Imposition.ImpositionHelper.SpacingG * 2.8346456692913384)



                        ' The label is built from grid row Strona - 1, so Strona counts from 1. A
                        ' missing row or an empty cell throws, and the Catch below handles it.
                        Dim txt_nazwa_pliku As String = Path.GetFileNameWithoutExtension(Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Cells(2).Value.ToString()) + " - " + Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Cells(1).Value.ToString() + Resources2.StringTable.LookupText(26946)

                        Cell_adnotacja_stopka = pdfwork_adnotacji_stopka.Rows.Add(0, ceTe.DynamicPDF.Font.Helvetica, 12, ceTe.DynamicPDF.Grayscale.Black, ceTe.DynamicPDF.Grayscale.White).Cells.Add(txt_nazwa_pliku)
                        
                        ' The outer table is placed at the cell origin and sized to the whole
                        ' cell, drawing a 1-point frame around it.
                        Dim pdfwork_adnotacji_stopka2 As New ceTe.DynamicPDF.PageElements.Table(_originX, _originY, Imposition.ImpositionHelper.SpacingG * 2.8346456692913384, Imposition.ImpositionHelper.SpacingH * 2.8346456692913384)
                        Dim Cell_adnotacja_stopka2 As ceTe.DynamicPDF.PageElements.TableCell
                        pdfwork_adnotacji_stopka2.BorderWidth = 1
                        pdfwork_adnotacji_stopka2.Padding = 0
                        pdfwork_adnotacji_stopka2.Align = ceTe.DynamicPDF.TextAlign.Center
                        pdfwork_adnotacji_stopka2.VAlign = ceTe.DynamicPDF.VAlign.Bottom
                        pdfwork_adnotacji_stopka2.Columns.Add(Imposition.ImpositionHelper.SpacingG * 2.8346456692913384)


                        ' A single row as tall as the cell holds the inner table. Its bottom
                        ' alignment puts the label at the cell's lower edge.
                        Cell_adnotacja_stopka2 = pdfwork_adnotacji_stopka2.Rows.Add((Imposition.ImpositionHelper.SpacingH * 2.8346456692913384), Nothing, Nothing, Nothing, Nothing).Cells.Add(pdfwork_adnotacji_stopka)

                        ' CurrentPage must already hold the sheet page before this call.
                        Imposition.ImpositionHelper.CurrentPage.Elements.Add(pdfwork_adnotacji_stopka2)


                    Catch ex As Exception


                    End Try


                End If

            End If
    End Sub

    ''' <summary>
    ''' Próbuje umieścić daną strone na właściwym miejscu ( arkuszu i komórki na arkuszu)
    ''' </summary>
    ''' <param name="Strona">aktualna strona</param>
    ''' <param name="plik_pdf">plik z którego pochodzi strona</param>
    ''' <param name="wiersz">komórka na arkuszu</param>
    ''' <param name="kolumna">komórka na arkuszu</param>
    Sub Umiesc_Strone_Na_arkuszu_I(ByVal wywolanie As String, ByVal Strona_arkusza As Integer, ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer)

        'jeżeli nie włączony kreator to normalne umieszczanie stron na arkuszu
        If Imposition.ImpositionHelper.SingleCutMode <> True Then


            Umiesc_Strone_Na_arkuszu_I_Normal(wywolanie, Strona_arkusza, Strona, plik_pdf, wiersz, kolumna, obrot)


        Else
            ' With SingleCutMode set, the same arguments go to the Kreator placement instead.
            Umiesc_Strone_Na_arkuszu_I_Kreator(wywolanie, Strona_arkusza, Strona, plik_pdf, wiersz, kolumna, obrot)

        End If


    End Sub


End Class
End Namespace
