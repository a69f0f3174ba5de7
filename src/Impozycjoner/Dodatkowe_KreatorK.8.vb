' Saves and loads the calendar wizard's layout settings as a line-based text file.
' SaveSettingsClick writes a version header and then 50 lines in a fixed order: 17 color and
' shading entries, 15 font file names, 15 size, offset and alignment entries, then one line each
' for sheet size and margins, table options, and header, day-color and bleed options.
' LoadSettingsClick reads a user-chosen file back into the same shared arrays and controls purely
' by line position, so both methods must keep the same line order and field order. After a load it
' updates the window title and the frame and fill button captions, then redraws the preview.
Imports DevComponents.DotNetBar
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text
Imports SettingsExport.SettingsFileWriter
Imports Imposition.ImpositionHelper
Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits Office2007Form



    ''' <summary>
    ''' System Fonts folder. Fonts are stored by file name only, so on load every font is looked up
    ''' here.
    ''' </summary>
    Dim sdbfontow_fonty As String = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
    ''' <summary>
    ''' Path of the last file picked in LoadSettingsClick. It is used for the window title.
    ''' </summary>
    Dim nazwapliku As String



    Private Sub SaveSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_SaveDefault.Click
        ' Defaults are written to one fixed file under BasePath. StreamWriter(String) overwrites
        ' any existing file.
        Dim nazwa As String = BasePath & Resources2.StringTable.LookupText(17090)
        Dim zapisz As IO.StreamWriter = Nothing
        ' The writer is opened inside the Try, so the Catch covers both a failure to create
        ' the file and write errors.
        Try
            zapisz = New IO.StreamWriter(nazwa)
            Cursor.Current = Cursors.WaitCursor
            ' Header line holding the application's major and minor version, joined by the field
            ' separator used on every line below.
            zapisz.WriteLine(Resources2.StringTable.LookupText(17186) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
            Dim Prz_Pozio As String = ""
            Dim Prz_Pioni As String = ""
            ' Entries 1 to 17 each write seven fields: shaded flag, four border colors, color name
            ' and shade level. Entry 17 feeds the frame button on load, and the fill button starts
            ' from entry 1.
            For PageIndexA = 1 To 17
                ' The separator is swapped out of the color name, so the name stays a single field
                ' when the line is split on load. Load reverses this swap.
                zapisz.WriteLine(IsShaded(PageIndexA) & Resources2.StringTable.LookupText(10574) & BorderColorFirst(PageIndexA) & Resources2.StringTable.LookupText(10574) & BorderColorSecond(PageIndexA) & Resources2.StringTable.LookupText(10574) & BorderColorThird(PageIndexA) & Resources2.StringTable.LookupText(10574) & BorderColorFourth(PageIndexA) & Resources2.StringTable.LookupText(10574) & ColorName(PageIndexA).Replace(Resources2.StringTable.LookupText(10574), Resources2.StringTable.LookupText(17196)) & Resources2.StringTable.LookupText(10574) & ShadeLevel(PageIndexA))
            Next
            ' Only the file name is kept, not the folder. A font outside the system Fonts folder
            ' therefore falls back on load.
            For PageIndexA = 1 To 15
                zapisz.WriteLine(Path.GetFileName(_fontNames(PageIndexA)))
            Next
            For PageIndexA = 1 To 15
                ' Prz_Pozio and Prz_Pioni are declared outside the loop. An alignment that matches
                ' none of the three tests writes the previous element's token, or "" for element
                ' 1.
                If _horizontalAligns(PageIndexA) = TextAlign.Left Then Prz_Pozio = Resources2.StringTable.LookupText(17202)
                If _horizontalAligns(PageIndexA) = TextAlign.Center Then Prz_Pozio = Resources2.StringTable.LookupText(17146)
                If _horizontalAligns(PageIndexA) = TextAlign.Right Then Prz_Pozio = Resources2.StringTable.LookupText(17208)


                ' Vertical alignment reuses the TextAlign Left/Center/Right values. Its tokens
                ' differ from the horizontal ones except for Center, which shares 17146.
                If _verticalAligns(PageIndexA) = TextAlign.Left Then Prz_Pioni = Resources2.StringTable.LookupText(17214)
                If _verticalAligns(PageIndexA) = TextAlign.Center Then Prz_Pioni = Resources2.StringTable.LookupText(17146)
                If _verticalAligns(PageIndexA) = TextAlign.Right Then Prz_Pioni = Resources2.StringTable.LookupText(17220)

                ' Numbers are formatted with the invariant culture, which matches the invariant
                ' parsing in LoadSettingsClick.
                zapisz.WriteLine(FontSizes(PageIndexA).ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & ElementOffsetsX(PageIndexA).ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & ElementOffsetsY(PageIndexA).ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & Prz_Pozio & Resources2.StringTable.LookupText(10574) & Prz_Pioni)
            Next

            zapisz.WriteLine(nud_SzerArkusz.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_WysArkusz.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_Boczek.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_Glowka.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_Top.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_Left.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_Bottom.Value.ToString(Globalization.CultureInfo.InvariantCulture) & Resources2.StringTable.LookupText(10574) & nud_Right.Value.ToString(Globalization.CultureInfo.InvariantCulture))
            zapisz.WriteLine(sb_RysujTabele.Value & Resources2.StringTable.LookupText(10574) & nud_GruboscKreski.Value.ToString(Globalization.CultureInfo.InvariantCulture))

            ' nud_Spad.Value is concatenated without invariant formatting, so it follows the
            ' current culture. Its implicit conversion on load does the same.
            zapisz.WriteLine(sb_GlowkaPodKolumnami.Value & Resources2.StringTable.LookupText(10574) & sb_DniTygodniaKolorKolumn.Value & Resources2.StringTable.LookupText(10574) & sb_ImieninyKolorDnia.Value & Resources2.StringTable.LookupText(10574) & nud_Spad.Value)
            zapisz.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(17372), Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            If zapisz IsNot Nothing Then zapisz.Close()
        End Try
    End Sub


    Private Sub LoadSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Wczytaj.Click
        If OpenFileDialog_GK.ShowDialog = DialogResult.OK Then
            nazwapliku = OpenFileDialog_GK.FileName
            'wczytaj ustawienia z pliku
            IsLoaded = False
            Dim czytaj As StreamReader

            ' The reader is created before the Try, so a failure to open the file is not handled
            ' by the Catch below.
            czytaj = New StreamReader(nazwapliku)
            Try
                Dim indeks, iil As Integer

                indeks = 1 'tylko po to żeby się nie zgłaszało błąd że indeks nigdzie nie wykorzystany - normalnie wiadomo o co chodzi, ale tak jest szybciej
                ' Split() with no arguments splits on whitespace. The first token of the header
                ' line becomes the count of lines read into temp. temp is indexed up to 50 below,
                ' so a count under 50 throws, and the outer Catch reports it.
                iil = czytaj.ReadLine.Split()(0)
                Dim temp(iil) As String
                For indeks = 1 To iil
                    temp(indeks) = czytaj.ReadLine
                Next

                Dim ii As Integer = 1

                ' temp(1..17) are the color entries. The same ii keeps counting through the
                ' following loops, so each block starts where the previous one ended.
                Do While ii <= 17
                    Dim temp2() As String = temp(ii).Split()
                    ' The string fields are converted implicitly to the arrays' element types. A
                    ' malformed value throws and ends the whole load.
                    IsShaded(ii) = temp2(0)
                    BorderColorFirst(ii) = temp2(1)
                    BorderColorSecond(ii) = temp2(2)
                    BorderColorThird(ii) = temp2(3)
                    BorderColorFourth(ii) = temp2(4)
                    ColorName(ii) = temp2(5).Replace(Resources2.StringTable.LookupText(17196), Resources2.StringTable.LookupText(10574))
                    If ColorName(ii) = Resources2.StringTable.LookupText(17250) Then ColorName(ii) = Resources2.StringTable.LookupText(16958) 'przerzuceynie, bo w starszej tylko NazwaKoloru
                    ShadeLevel(ii) = temp2(6)
                    ii += 1
                Loop
                Dim problemzciezkami As Boolean = True

                ' temp(18..32) map to font slots 1..15 through ii - 17. For example, ii = 20 fills
                ' slot 3.
                Do While ii <= 32
                    Dim nazwaplikupom As String
                    nazwaplikupom = temp(ii)
                    nazwaplikupom = Path.Combine(sdbfontow_fonty, nazwaplikupom)
                    If IO.File.Exists(nazwaplikupom) Then
                        _fontNames(ii - 17) = nazwaplikupom
                        _fonts(ii - 17) = New OpenTypeFont(nazwaplikupom)
                        ' Embed makes DynamicPDF embed the font in the generated PDF.
                        _fonts(ii - 17).Embed = True
                    Else
                        ' A missing font file loads the fallback font from the same folder, and
                        ' _fontNames records the fallback as well.
                        _fontNames(ii - 17) = Path.Combine(sdbfontow_fonty, Resources2.StringTable.LookupText(17292))
                        _fonts(ii - 17) = New OpenTypeFont(Path.Combine(sdbfontow_fonty, Resources2.StringTable.LookupText(17292)))
                        _fonts(ii - 17).Embed = True
                        ' The False value marks at least one missing font. A single message is
                        ' shown after the loop, however many fonts were replaced.
                        problemzciezkami = False
                    End If

                    ii += 1
                Loop
                If problemzciezkami = False Then ShowMessageDialog(Messages.txtKK_blad_fonty, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)

                ' temp(33..47) map to elements 1..15 through ii - 32. For example, ii = 40 fills
                ' element 8.
                Do While ii <= 47
                    Dim temp2() As String = temp(ii).Split()
                    ' Each numeric field has one token replaced before an invariant-culture
                    ' Decimal.Parse. Convert.ToInt32 then rounds half to even, so 10.5 gives 10
                    ' and 11.5 gives 12.
                    FontSizes(ii - 32) = System.Convert.ToInt32(System.Decimal.Parse(temp2(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture))
                    ElementOffsetsX(ii - 32) = System.Convert.ToSingle(System.Decimal.Parse(temp2(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture))
                    ElementOffsetsY(ii - 32) = System.Convert.ToSingle(System.Decimal.Parse(temp2(2).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture))
                    ' An alignment token that matches no case leaves the element's current
                    ' alignment unchanged.
                    If temp2(3) = Resources2.StringTable.LookupText(17202) Then _horizontalAligns(ii - 32) = TextAlign.Left
                    If temp2(3) = Resources2.StringTable.LookupText(17146) Then _horizontalAligns(ii - 32) = TextAlign.Center
                    If temp2(3) = Resources2.StringTable.LookupText(17208) Then _horizontalAligns(ii - 32) = TextAlign.Right

                    If temp2(4) = Resources2.StringTable.LookupText(17214) Then _verticalAligns(ii - 32) = TextAlign.Left
                    If temp2(4) = Resources2.StringTable.LookupText(17146) Then _verticalAligns(ii - 32) = TextAlign.Center
                    If temp2(4) = Resources2.StringTable.LookupText(17220) Then _verticalAligns(ii - 32) = TextAlign.Right

                    ii += 1
                Loop

                ' temp(48) is the sheet line. Width, height, side margin and head are required
                ' here, and a failure on any of them goes to the outer Catch.
                Dim elem() As String = temp(48).Split()

                nud_SzerArkusz.Value = System.Decimal.Parse(elem(0).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                nud_WysArkusz.Value = System.Decimal.Parse(elem(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                nud_Boczek.Value = System.Decimal.Parse(elem(2).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                nud_Glowka.Value = System.Decimal.Parse(elem(3).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                ' Each margin has its own Try, so a missing field (index out of range), an
                ' unparsable value, or a value the control rejects falls back to 13, 10, 7 or 10.
                ' The rest of the load then continues.
                Try
                    nud_Top.Value = System.Decimal.Parse(elem(4).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    nud_Top.Value = 13
                End Try
                Try
                    nud_Left.Value = System.Decimal.Parse(elem(5).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    nud_Left.Value = 10
                End Try
                Try
                    nud_Bottom.Value = System.Decimal.Parse(elem(6).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    nud_Bottom.Value = 7
                End Try
                Try
                    nud_Right.Value = System.Decimal.Parse(elem(7).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    nud_Right.Value = 10
                End Try

                elem = temp(49).Split()
                ' The switch value and nud_Spad below are set from raw strings by implicit
                ' conversion.
                sb_RysujTabele.Value = elem(0)
                nud_GruboscKreski.Value = System.Decimal.Parse(elem(1).Replace(Resources2.StringTable.LookupText(16998), Resources2.StringTable.LookupText(17332)), Globalization.CultureInfo.InvariantCulture)

                elem = temp(50).Split()

                sb_GlowkaPodKolumnami.Value = elem(0)
                sb_DniTygodniaKolorKolumn.Value = elem(1)
                sb_ImieninyKolorDnia.Value = elem(2)
                nud_Spad.Value = elem(3)

                czytaj.Close()
                Me.Text = Messages.txtKreator_kalendarzy & Resources2.StringTable.LookupText(17226) & Path.GetFileName(nazwapliku)
                ' Raises ToolItem1's click after all values are loaded, so its handler sees the
                ' new settings.
                ToolItem1.RaiseClick()

                ' Entry 17 drives the frame button caption. Unshaded, it lists the border colors
                ' in the order first, third, fourth, second. Shaded, it shows the color name and
                ' shade level.
                If IsShaded(17) = False Then
                    btn_KolorRamki.Text = Resources2.StringTable.LookupText(17146) & BorderColorFirst(17) & Resources2.StringTable.LookupText(10450) & BorderColorThird(17) & Resources2.StringTable.LookupText(10462) & BorderColorFourth(17) & Resources2.StringTable.LookupText(10474) & BorderColorSecond(17)
                End If
                If IsShaded(17) = True Then
                    btn_KolorRamki.Text = ColorName(17) & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & ShadeLevel(17) & Resources2.StringTable.LookupText(17152)
                End If

                    ' The fill button always restarts at entry 1. Its caption is prefixed with the
                    ' text of the sub-item whose name ends in that index.
                    CurrentFillIndex = 1
                    If IsShaded(CurrentFillIndex) = False Then

                    btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(Resources2.StringTable.LookupText(17160) & CurrentFillIndex).Text & Resources2.StringTable.LookupText(17168) & BorderColorFirst(CurrentFillIndex) & Resources2.StringTable.LookupText(10450) & BorderColorThird(CurrentFillIndex) & Resources2.StringTable.LookupText(10462) & BorderColorFourth(CurrentFillIndex) & Resources2.StringTable.LookupText(10474) & BorderColorSecond(CurrentFillIndex)
                    End If

                    If IsShaded(CurrentFillIndex) = True Then

                    btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(Resources2.StringTable.LookupText(17160) & CurrentFillIndex).Text & Resources2.StringTable.LookupText(17058) & ColorName(CurrentFillIndex) & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & ShadeLevel(CurrentFillIndex) & Resources2.StringTable.LookupText(17152)
                    End If

            Catch ex As Exception
                ' Any failure closes the reader and shows the error. Arrays and controls set before
                ' the failing line keep their new values.
                czytaj.Close()
                ShowMessageDialog(ex.Message, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try

            ' IsLoaded is set back to True and the preview is redrawn whether or not the load
            ' succeeded.
            IsLoaded = True
            Narysuj_podglad(False, _previewIndex)

        End If
    End Sub

End Class
End Namespace
