' Part of a calendar wizard form. On load it maps the month, alignment and element controls into
' 1-based lookup tables, fills the font combo from the system fonts folder, reads saved settings
' and sizes the weekday, day and month text arrays. It then simulates the first selections and
' draws the first preview. All zoom handlers pass through nud_Zoom, whose ValueChanged handler
' pushes the value into the PDF viewer, so the fit modes set the viewer first and copy its zoom
' back. The save handler writes colour, font, element and sheet settings as space-separated lines,
' and closing the form deletes a temporary file under BasePath.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form


#Region "Definicje zmiennych"
    ''' <summary>
    ''' Folder searched for *.?tf files when the font list is built on load.
    ''' </summary>
    Private SciezkaFontyX As String = Environment.GetFolderPath(Environment.SpecialFolder.Fonts)
    ''' <summary>
    ''' Path of the last saved settings file. It starts as Nothing, which VB string comparison
    ''' treats as equal to "", so the first save opens the dialog with an empty file name.
    ''' </summary>
    Private SciezkaDoPliku As String
    Private _dayNames() As String
    ''' <summary>
    ''' File name from the string table; the load appends it to SettingsFileWriter.BasePath to read
    ''' the current wizard settings.
    ''' </summary>
    Private ReadOnly plikStalychTekstowychK As String = Resources2.StringTable.LookupText(17090)
    ''' <summary>
    ''' Placed between the fields of every saved settings line, the header included.
    ''' </summary>
    Private ReadOnly Separator As String = " "
#End Region

    ''' <summary>
    ''' Runs after the form has closed and removes k.cherry from BasePath; if the file is absent,
    ''' nothing is done.
    ''' </summary>
    Private Sub DeleteTempFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        If IO.File.Exists(SettingsFileWriter.BasePath & "k.cherry") Then
            IO.File.Delete(SettingsFileWriter.BasePath & "k.cherry")
        End If
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' jako tablice liczymy od 1 zamiast zera

        Me.IsLoaded = False
        ' Both flags start False. _fontSelectionReady turns True only once the combo is bound and
        ' its first entry selected, and IsLoaded only just before the first preview is drawn.
        Me._fontSelectionReady = False

        ' A month number 1 to 12 picks its button here and that button's control name in
        ' Tabela_Miesiecy_nazwy at the same index.
        Tabela_Miesiecy(1) = Me.MonthButton1
        Tabela_Miesiecy(2) = Me.MonthButton2
        Tabela_Miesiecy(3) = Me.MonthButton3
        Tabela_Miesiecy(4) = Me.MonthButton4
        Tabela_Miesiecy(5) = Me.MonthButton5
        Tabela_Miesiecy(6) = Me.MonthButton6
        Tabela_Miesiecy(7) = Me.MonthButton7
        Tabela_Miesiecy(8) = Me.MonthButton8
        Tabela_Miesiecy(9) = Me.MonthButton9
        Tabela_Miesiecy(10) = Me.MonthButton10
        Tabela_Miesiecy(11) = Me.MonthButton11
        Tabela_Miesiecy(12) = Me.MonthButton12

        Tabela_Miesiecy_nazwy(1) = Me.MonthButton1.Name
        Tabela_Miesiecy_nazwy(2) = Me.MonthButton2.Name
        Tabela_Miesiecy_nazwy(3) = Me.MonthButton3.Name
        Tabela_Miesiecy_nazwy(4) = Me.MonthButton4.Name
        Tabela_Miesiecy_nazwy(5) = Me.MonthButton5.Name
        Tabela_Miesiecy_nazwy(6) = Me.MonthButton6.Name
        Tabela_Miesiecy_nazwy(7) = Me.MonthButton7.Name
        Tabela_Miesiecy_nazwy(8) = Me.MonthButton8.Name
        Tabela_Miesiecy_nazwy(9) = Me.MonthButton9.Name
        Tabela_Miesiecy_nazwy(10) = Me.MonthButton10.Name
        Tabela_Miesiecy_nazwy(11) = Me.MonthButton11.Name
        Tabela_Miesiecy_nazwy(12) = Me.MonthButton12.Name

        ' Horizontal buttons 1 to 3 are left, centre and right, and the vertical ones below are
        ' top, centre and bottom, so the same index means the same position on both axes.
        Tabela_WyrownanH(1) = Me.btn_Left
        Tabela_WyrownanH(2) = Me.btn_CenterH
        Tabela_WyrownanH(3) = Me.btn_Right

        Tabela_WyrownanH_nazwy(1) = Me.btn_Left.Name
        Tabela_WyrownanH_nazwy(2) = Me.btn_CenterH.Name
        Tabela_WyrownanH_nazwy(3) = Me.btn_Right.Name

        Tabela_WyrownanV(1) = Me.btn_Top
        Tabela_WyrownanV(2) = Me.btn_CenterV
        Tabela_WyrownanV(3) = Me.btn_Bottom

        Tabela_WyrownanV_nazwy(1) = Me.btn_Top.Name
        Tabela_WyrownanV_nazwy(2) = Me.btn_CenterV.Name
        Tabela_WyrownanV_nazwy(3) = Me.btn_Bottom.Name

        ' The fifteen element slots, 1 to 15, match the 15 font lines and 15 element lines written
        ' by the save.
        ElementItems(1) = Me.ToolItem1
        ElementItems(2) = Me.ToolItem2
        ElementItems(3) = Me.OptionsMenuItem
        ElementItems(4) = Me.ToolItem4
        ElementItems(5) = Me.HelpMenuItem
        ElementItems(6) = Me.ToolItem6
        ElementItems(7) = Me.ToolItem7
        ElementItems(8) = Me.ToolItem8
        ElementItems(9) = Me.ExitMenuItem
        ElementItems(10) = Me.ToolItem10
        ElementItems(11) = Me.MenuItem11
        ElementItems(12) = Me.MenuItem12
        ElementItems(13) = Me.AboutMenuItem
        ElementItems(14) = Me.MenuItem14
        ElementItems(15) = Me.MenuItem15

        Cursor.Current = Cursors.WaitCursor
        cb_NameFont.DataSource = Nothing

        _fontDictionary = New SortedDictionary(Of String, String)
        _fontDictionary.Clear()
        Dim my_fontss As OpenTypeFont = Nothing
        ' The pattern matches any three-letter extension ending in "tf", such as .ttf and .otf.
        ' The empty Catch skips any file OpenTypeFont cannot read and any font whose name is
        ' already a key, because Add throws on a duplicate, so the first file seen for each name
        ' wins.
        For Each otf_f As String In System.IO.Directory.GetFiles(Me.SciezkaFontyX, "*.?tf")
            Try
                my_fontss = New OpenTypeFont(otf_f)
                _fontDictionary.Add(my_fontss.Name, otf_f)
            Catch ex As Exception
            End Try
        Next


        ' Entries are sorted by font name. Because DisplayMember is "Key", the list shows the
        ' font name, not the file path.
        cb_NameFont.DataSource = New BindingSource(_fontDictionary, Nothing)
        cb_NameFont.DisplayMember = "Key"
        ' Index 0 is the alphabetically first font name, because the dictionary is sorted.
        cb_NameFont.SelectedIndex = 0
        cb_NameFont.Refresh()

        Me._fontSelectionReady = True


        SettingsFileWriter.ApplyTheme(Me)

        Me.OdczytajBiezaceUstawienia_KreatorK(SettingsFileWriter.BasePath & plikStalychTekstowychK)

        ' ReDim without Preserve discards the old contents, so these arrays come out empty and the
        ' second ReDim sets their final sizes.
        ReDim _weekdayNames(0)
        ReDim _weekdayShortNames(0)
        ReDim _dayNames(0)
        ReDim _dayNotes(0)
        ReDim _dayTitles(0)
        ReDim _monthNames(0)
        ReDim _monthShortNames(0)

        ' Upper bounds of 7, 366 and 12 give ranges 0 to 7, 0 to 366 and 0 to 12, so 1-based
        ' counts up to those limits fit, with index 0 unused.
        ReDim _weekdayNames(7)
        ReDim _weekdayShortNames(7)
        ReDim _dayNames(366)
        ReDim _dayNotes(366)
        ReDim _dayTitles(366)
        ReDim _monthNames(12)
        ReDim _monthShortNames(12)

        ' Simulated click on the first element tool item, raised while IsLoaded is still False.
        ToolItem1.RaiseClick()

        ' Element slot 1 becomes current, and the button caption is copied from its sub-item keyed
        ' "M1".
        _elementIndex = 1
        btn_ElementTekstowy.Text = btn_ElementTekstowy.SubItems("M" & _elementIndex).Text

        ' Entry 17 feeds the frame colour button. When unshaded, the caption lists the components
        ' as First, Third, Fourth, Second: First 0, Second 20, Third 100, Fourth 0 gives
        ' "C0,100,0,20". When shaded, it shows the colour name and shade level instead.
        If IsShaded(17) = False Then
            btn_KolorRamki.Text = "C" & BorderColorFirst(17) & "," & BorderColorThird(17) & "," & BorderColorFourth(17) & "," & BorderColorSecond(17)
        End If
        If IsShaded(17) = True Then
            btn_KolorRamki.Text = ColorName(17) & " " & Messages.txtOdcien & " " & ShadeLevel(17) & "%"
        End If

        ' Fill colours start at entry 1; the caption is the "I1" sub-item text followed by the
        ' same component order or shade text as the frame button.
        CurrentFillIndex = 1
        If IsShaded(CurrentFillIndex) = False Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("I" & CurrentFillIndex).Text & " " & BorderColorFirst(CurrentFillIndex) & "," & BorderColorThird(CurrentFillIndex) & "," & BorderColorFourth(CurrentFillIndex) & "," & BorderColorSecond(CurrentFillIndex)
        End If
        If IsShaded(CurrentFillIndex) = True Then
            btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("I" & CurrentFillIndex).Text & " " & ColorName(CurrentFillIndex) & " " & Messages.txtOdcien & " " & ShadeLevel(CurrentFillIndex) & "%"
        End If

        ' All four file slots start empty, so the open button shows the "D1" sub-item text with
        ' Messages.txtBrak_wyboru, and the non-empty branch below does not run on load.
        Me._filePaths(1) = ""
        Me._filePaths(2) = ""
        Me._filePaths(3) = ""
        Me._filePaths(4) = ""

        _fileIndex = 1
        If Me._filePaths(_fileIndex) = "" Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("D" & _fileIndex).Text & " " & Messages.txtBrak_wyboru
        End If
        If Me._filePaths(_fileIndex) <> "" Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("D" & _fileIndex).Text & " " & System.IO.Path.GetFileName(Me._filePaths(_fileIndex))
        End If

        Year2015Item.RaiseClick()
        MonthButton1.PerformClick()
        Me.ButtonX_Wykonaj.Enabled = True
        Me.GP_Powiekszenie.Enabled = True
        Viewer.Visible = False
        ' IsLoaded is set False again while the panels collapse and tlp_Spad follows sb_DodajSpad,
        ' and it becomes True only just before the preview for index 1 is drawn.
        Me.IsLoaded = False
        Me.ExpandablePanel1.Expanded = False
        Me.ExpandablePanel2.Expanded = False
        Me.ExpandablePanel3.Expanded = False
        Me.ExpandablePanel4.Expanded = False
        Me.ExpandablePanel5.Expanded = False
        Me.tlp_Spad.Enabled = sb_DodajSpad.Value
        Me.IsLoaded = True
        Narysuj_podglad(False, 1)
        ' Fit-page is applied after the preview exists. Copying Viewer.Zoom into nud_Zoom then
        ' fires ApplyZoomFromInput if the value differs, which writes the same value back.
        Viewer.ZoomMode = PDFZoomMode.FitPage
        Me.nud_Zoom.Value = CDec(Viewer.Zoom)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Each fit handler sets the viewer mode first and then copies the resulting zoom into nud_Zoom
    ''' so that the spinner shows it.
    ''' </summary>
    Private Sub ZoomFitWidth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Szer.Click
        Viewer.ZoomMode = PDFZoomMode.FitWidth
        Me.nud_Zoom.Value = CDec(Viewer.Zoom)
    End Sub

    Private Sub ZoomFitHeight(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Wys.Click
        Viewer.ZoomMode = PDFZoomMode.FitHeight
        Me.nud_Zoom.Value = CDec(Viewer.Zoom)
    End Sub

    ''' <summary>
    ''' The only place where the spinner drives the viewer; the preset buttons just change nud_Zoom.
    ''' NumericUpDown raises ValueChanged only on a real change, so setting the value it already
    ''' holds reassigns nothing.
    ''' </summary>
    Private Sub ApplyZoomFromInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Zoom.ValueChanged
        Viewer.Zoom = CDbl(nud_Zoom.Value)
    End Sub
    Private Sub ResetZoomTo100(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom100Button.Click
        Me.nud_Zoom.Value = 100
    End Sub
    ''' <summary>
    ''' Sets zoom 200 through the spinner, the same way ResetZoomTo100 sets 100.
    ''' </summary>
    Private Sub SetZoomTo200(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom500Button.Click
        Me.nud_Zoom.Value = 200
    End Sub
    Private Sub ZoomFitPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fit.Click
        Viewer.ZoomMode = PDFZoomMode.FitPage
        Me.nud_Zoom.Value = CDec(Viewer.Zoom)
    End Sub

    ''' <summary>
    ''' Redraws the preview for the current _previewIndex on every change of nud_Top, with the
    ''' spinner disabled during the redraw and enabled again afterwards.
    ''' </summary>
    Private Sub nud_Top_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Top.ValueChanged
        Me.nud_Top.Enabled = False
        Me.Narysuj_podglad(False, _previewIndex)
        Me.nud_Top.Enabled = True
    End Sub

    ''' <summary>
    ''' The dialog reopens on the folder and name of the last saved file, or with an empty name if
    ''' there is none. Cancelling writes nothing.
    ''' </summary>
    Private Sub ExportSettingsToFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Zapisz.Click
        If SciezkaDoPliku <> "" Then
            SaveFileDialog_GK.InitialDirectory = System.IO.Path.GetDirectoryName(SciezkaDoPliku)
            SaveFileDialog_GK.FileName = System.IO.Path.GetFileName(SciezkaDoPliku)
        Else
            SaveFileDialog_GK.FileName = ""
        End If

        If SaveFileDialog_GK.ShowDialog = Windows.Forms.DialogResult.OK Then

            SciezkaDoPliku = SaveFileDialog_GK.FileName

            Dim sw As New StreamWriter(SciezkaDoPliku)
            Try
                Cursor.Current = Cursors.WaitCursor
                ' The header holds the count of the 50 lines that follow, then the major and minor
                ' version numbers, joined by Separator.
                sw.WriteLine("50" & Separator & "impozycjoner_ver" & My.Application.Info.Version.Major & Separator & My.Application.Info.Version.Minor)

                ' With version 3.2 the header reads "50 impozycjoner_ver3 2". Both alignment
                ' variables live outside the loop, so an alignment matching no branch writes the
                ' code left over from the previous element.
                Dim wyrownanieH As String = ""
                Dim wyrownanieV As String = ""

                ' The loop counter is the shared field ImpositionHelper.PageIndexA, so after each
                ' loop it holds one past the last index. Each colour line holds the shaded flag,
                ' the four components in First, Second, Third, Fourth order, the name and the
                ' shade level, e.g. "False 0 100 0 0", then the name and "0".
                For ImpositionHelper.PageIndexA = 1 To 17
                    ' A colour name is written with the replacement the load reverses, so the name
                    ' cannot split the line into extra fields.
                    sw.WriteLine(IsShaded(ImpositionHelper.PageIndexA) & Separator & BorderColorFirst(ImpositionHelper.PageIndexA) & Separator & BorderColorSecond(ImpositionHelper.PageIndexA) & Separator & BorderColorThird(ImpositionHelper.PageIndexA) & Separator & BorderColorFourth(ImpositionHelper.PageIndexA) & Separator & ColorName(ImpositionHelper.PageIndexA).Replace(Resources2.StringTable.LookupText(10574), Resources2.StringTable.LookupText(17196)) & Separator & ShadeLevel(ImpositionHelper.PageIndexA))
                Next
                ' Only the font file name is stored, without its folder, one line per element
                ' slot.
                For ImpositionHelper.PageIndexA = 1 To 15
                    sw.WriteLine(IO.Path.GetFileName(_fontNames(ImpositionHelper.PageIndexA)))
                Next
                ' Each element line holds the size, X offset, Y offset and the two alignment
                ' codes; size 12 with offsets 5.5 and 10 starts "12 5.5 10". Centre uses the same
                ' code, 17146, on both axes.
                For ImpositionHelper.PageIndexA = 1 To 15
                    If _horizontalAligns(ImpositionHelper.PageIndexA) = TextAlign.Left Then
                        wyrownanieH = Resources2.StringTable.LookupText(17202)
                    End If
                    If _horizontalAligns(ImpositionHelper.PageIndexA) = TextAlign.Center Then
                        wyrownanieH = Resources2.StringTable.LookupText(17146)
                    End If
                    If _horizontalAligns(ImpositionHelper.PageIndexA) = TextAlign.Right Then
                        wyrownanieH = Resources2.StringTable.LookupText(17208)
                    End If

                    ' Vertical alignment is held in TextAlign values: Left means top, Center means
                    ' middle, Right means bottom. They are written as the codes the load compares.
                    If _verticalAligns(ImpositionHelper.PageIndexA) = TextAlign.Left Then
                        wyrownanieV = Resources2.StringTable.LookupText(17214)
                    End If
                    If _verticalAligns(ImpositionHelper.PageIndexA) = TextAlign.Center Then
                        wyrownanieV = Resources2.StringTable.LookupText(17146)
                    End If
                    If _verticalAligns(ImpositionHelper.PageIndexA) = TextAlign.Right Then
                        wyrownanieV = Resources2.StringTable.LookupText(17220)
                    End If

                    sw.WriteLine(FontSizes(ImpositionHelper.PageIndexA).ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & ElementOffsetsX(ImpositionHelper.PageIndexA).ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & ElementOffsetsY(ImpositionHelper.PageIndexA).ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & wyrownanieH & Separator & wyrownanieV)
                Next
                ' Sheet line: the two sheet sizes, nud_Boczek, nud_Glowka, then nud_Top, nud_Left,
                ' nud_Bottom and nud_Right. Invariant culture keeps the decimal point a dot
                ' whatever the system locale.
                sw.WriteLine(nud_SzerArkusz.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_WysArkusz.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_Boczek.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_Glowka.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_Top.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_Left.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_Bottom.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & Separator & nud_Right.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
                ' Switch values are concatenated as the strings True or False.
                sw.WriteLine(sb_RysujTabele.Value & Separator & nud_GruboscKreski.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))
                sw.WriteLine(sb_GlowkaPodKolumnami.Value & Separator & sb_DniTygodniaKolorKolumn.Value & Separator & sb_ImieninyKolorDnia.Value & Separator & Me.nud_Spad.Value)
                ' Closing flushes the writer before the title bar is updated with the saved file
                ' name.
                sw.Close()
                Me.Text = Messages.txtKreator_kalendarzy & " " & System.IO.Path.GetFileName(SciezkaDoPliku)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' On a write error the message names the chosen file and the writer is closed.
                ' SciezkaDoPliku already holds the new path at this point.
                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Separator & SaveFileDialog_GK.FileName, Messages.txtKomunikat, "OK", "", "", "!"c)
                sw.Close()
            End Try
        End If
    End Sub
End Class
End Namespace
