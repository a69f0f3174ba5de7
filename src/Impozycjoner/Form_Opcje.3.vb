' Holds the options dialog's save, load and close handlers, which persist its settings to files
' and reload them. On OK, the paper grid, plate grid and general options are each written to their
' own file. The main form's combo boxes are then refilled, the PDF version is set, _closedWithOk
' is raised and the form closes. Every close, OK or not, reloads sizes and options from the files.
' The main view is redrawn only when the dialog was not closed with OK. Load reads opcje.txt
' before styling labels and deriving the cut-mark button text and panel states from the zc fields
' and SB_ChwytNew.
Imports System.IO
Imports System.Globalization
Imports System.Management
Imports O2S.Components.PDFView4NET
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Cut-mark CMYK components. They are shown on the button in C,M,Y,K order but written to
    ''' opcje.txt in C;K;M;Y order.
    ''' </summary>
    Public zcC As Integer
    Public zcM As Integer
    Public zcY As Integer
    Public zcK As Integer

    ''' <summary>
    ''' Each of the three file writes sits in its own Try, so a failure in one shows its message and
    ''' the later writes and main-form updates still run.
    ''' </summary>
    Private Sub SaveSettingsAndClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim str As System.IO.StreamWriter

        Dim i_rozmiar As Integer

        'zapisz papiery
        Try
            Cursor.Current = Cursors.WaitCursor
            'strumien
            str = New StreamWriter(SettingsFileWriter.BasePath & "\Rozmiary_papierow.ini", False)
            'zapisz liczbe rozmiarow
            str.WriteLine(DGWX_RozmiaryPapierow.RowCount)
            ' The count line holds RowCount including rows skipped below, so it can be larger than
            ' the number of data lines that follow.
            For i_rozmiar = 0 To DGWX_RozmiaryPapierow.RowCount - 1 Step +1
                ' A row is skipped only when its first three cells are all empty; the two check
                ' columns are not consulted here.
                If DGWX_RozmiaryPapierow.Item(1, i_rozmiar).Value = Nothing And DGWX_RozmiaryPapierow.Item(2, i_rozmiar).Value = Nothing And DGWX_RozmiaryPapierow.Item(0, i_rozmiar).Value = Nothing Then Continue For
                Dim tekst As String = DGWX_RozmiaryPapierow.Item(0, i_rozmiar).Value.ToString + " "
                tekst &= DGWX_RozmiaryPapierow.Item(1, i_rozmiar).Value.ToString + " "
                tekst &= DGWX_RozmiaryPapierow.Item(2, i_rozmiar).Value.ToString + " "
                ' The two check columns are saved as * or -, so each row has five
                ' space-separated fields.
                If DGWX_RozmiaryPapierow.Item(3, i_rozmiar).Value = True Then
                    ' For example, cells X, 100, 200, checked and unchecked produce the line "X
                    ' 100 200 * -".
                    tekst &= "* "
                Else
                    tekst &= "- "
                End If
                If DGWX_RozmiaryPapierow.Item(4, i_rozmiar).Value = True Then
                    tekst &= "*"
                Else
                    tekst &= "-"
                End If
                str.WriteLine(tekst)
            Next
            str.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            If str IsNot Nothing Then str.Close()
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_papierow, Messages.txtKomunikat, "OK", "", "", "!"c)
        End Try

        'zapisz plyty
        Try
            Cursor.Current = Cursors.WaitCursor
            'strumien
            str = New StreamWriter(SettingsFileWriter.BasePath & "\Rozmiary_plyt.ini", False)
            'zapisz liczbe rozmiarow
            str.WriteLine(DGWX_RozmiaryPlyt.RowCount)
            For i_rozmiar = 0 To DGWX_RozmiaryPlyt.RowCount - 1 Step +1
                ' Plate rows are skipped only when all five cells are empty, and every cell is
                ' written through ToString with no marker conversion.
                If DGWX_RozmiaryPlyt.Item(1, i_rozmiar).Value = Nothing And DGWX_RozmiaryPlyt.Item(2, i_rozmiar).Value = Nothing And DGWX_RozmiaryPlyt.Item(0, i_rozmiar).Value = Nothing And DGWX_RozmiaryPlyt.Item(3, i_rozmiar).Value = Nothing And DGWX_RozmiaryPlyt.Item(4, i_rozmiar).Value = Nothing Then Continue For
                Dim tekst As String = DGWX_RozmiaryPlyt.Item(0, i_rozmiar).Value.ToString + " "
                tekst &= DGWX_RozmiaryPlyt.Item(1, i_rozmiar).Value.ToString + " "
                tekst &= DGWX_RozmiaryPlyt.Item(2, i_rozmiar).Value.ToString + " "
                tekst &= DGWX_RozmiaryPlyt.Item(3, i_rozmiar).Value.ToString + " "
                tekst &= DGWX_RozmiaryPlyt.Item(4, i_rozmiar).Value.ToString
                str.WriteLine(tekst)
            Next
            str.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            If str IsNot Nothing Then str.Close()
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_plyt, Messages.txtKomunikat, "OK", "", "", "!"c)
        End Try

        Try
            Cursor.Current = Cursors.WaitCursor
            'strumien
            str = New StreamWriter(SettingsFileWriter.BasePath & "opcje.txt", False)
            ' Resource text is written first, then a line of the form "8;major;minor" built from
            ' the running application's version.
            str.WriteLine(My.Resources.ustawienia_pozostale)
            str.WriteLine("8;" & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
            ' The field order here defines the line's format, so inserting a value shifts every
            ' later field for anything reading the file by position.
            str.WriteLine(SB_Aktualizacje.Value & ";" & SB_zmiana_rozmiaru.Value & ";" & SB_fraza.Value & ";" & SB_DodakowyObrot.Value & ";" & SB_ZapisujUstawienia.Value & ";" & SB_Nadpisuj.Value & ";" & SB_ChwytNew.Value & ";" & SB_KreatorRoznicaRozmiarow.Value & ";" & NUD_RoznicaRozmiarow.Value & ";" & NUD_Odstep12.Value & ";" & SB_ObliczAutomatycznie.Value & ";" & SB_RozdzielczoscWPliku.Value & ";" & II_Rozdzielczosc.Value & ";" & SB_Ukryj.Value)
            ' Numbers are formatted with InvariantCulture so the decimal separator is '.' under
            ' any locale. Semicolons in zcName become underscores so the name cannot split into
            ' extra fields.
            str.WriteLine(ZnacznikiCieciaOdleglosc.Value.ToString(CultureInfo.InvariantCulture) + ";" + ZnacznikiCieciaGrubosc.Value.ToString(CultureInfo.InvariantCulture) + ";" & zcSpot & ";" & zcC & ";" & zcK & ";" & zcM & ";" & zcY & ";" & zcName.Replace(";", "_") & ";" & zcTinta & ";" & SB_KreatorDodajZnacznikiCiecia.Value)
            str.WriteLine(TextBoxX_Tytul.Text)
            str.WriteLine(TextBoxX_Autor.Text)
            str.WriteLine(TextBoxX_Temat.Text)
            str.WriteLine(TextBoxX_Keywords.Text)
            str.WriteLine(SwitchButton_UsuwajPdfy.Value)
            str.WriteLine(My.Settings.Kod_default)
            ' My.Settings is saved here and again after the PDF version is chosen below.
            My.Settings.Save()
            str.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien, Messages.txtKomunikat, "OK", "", "", "!"c)
        End Try

        ' Runs after all three files have been written, whether or not any write failed.
        Form_Glowna.Wyrownaj_ustawienia_na_arkuszach(Imposition.ImpositionHelper.ActiveSheetColumn)

        ' The selections are remembered before FillPaperComboBoxes repopulates the lists. If an
        ' old index no longer fits, say 7 when only 5 items remain, the setter throws and the
        ' catch falls back to 0.
        Dim ind As Integer = Form_Glowna.CB_papier_I.SelectedIndex
        Dim ind2 As Integer = Form_Glowna.CB_papier_cyfra.SelectedIndex
        SettingsFileWriter.FillPaperComboBoxes()
        Try
            Form_Glowna.CB_papier_I.SelectedIndex = ind
        Catch ev As Exception
            Form_Glowna.CB_papier_I.SelectedIndex = 0
        End Try
        Try
            Form_Glowna.CB_papier_cyfra.SelectedIndex = ind2
        Catch ev As Exception
            Form_Glowna.CB_papier_cyfra.SelectedIndex = 0
        End Try

        ' The plate combo keeps its selection the same way, falling back to 0 when the refilled
        ' list is too short.
        ind = Form_Glowna.CB_plyty_I.SelectedIndex
        SettingsFileWriter.FillDiscComboBox()
        Try
            Form_Glowna.CB_plyty_I.SelectedIndex = ind
        Catch ev As Exception
            Form_Glowna.CB_plyty_I.SelectedIndex = 0
        End Try

        'wersja pdf
        If ChB_PdfVersion_13.Checked = True Then My.Settings.Pdf_version = Resources2.StringTable.LookupText(104802)
        ' These checks run in order, so if several boxes are checked the last checked one wins.
        If ChB_PdfVersion_14.Checked = True Then My.Settings.Pdf_version = Resources2.StringTable.LookupText(104814)
        If ChB_PdfVersion_15.Checked = True Then My.Settings.Pdf_version = Resources2.StringTable.LookupText(104826)
        If ChB_PdfVersion_16.Checked = True Then My.Settings.Pdf_version = Resources2.StringTable.LookupText(104838)
        My.Settings.Save()
        ' The stored text is mapped to a DynamicPDF default version. A value matching none of the
        ' four leaves the default unchanged.
        If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104802) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_3
        If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104814) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_4
        If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104826) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_5
        If My.Settings.Pdf_version = Resources2.StringTable.LookupText(104838) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_6

        ' HandleFormClosing reads this flag to skip the redraw after a confirmed save.
        _closedWithOk = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs on every close, so in-memory sizes and options are rebuilt from the files. After a
    ''' cancel this restores the last saved values. zmiana_kolorow is held True only while these
    ''' reloads run.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Form_Glowna.zmiana_kolorow = True
        SettingsFileWriter.LoadPaperSizes()
        SettingsFileWriter.LoadPlateSizes()
        SettingsFileWriter.LoadFormOptions(SettingsFileWriter.BasePath & "opcje.txt")
        Form_Glowna.zmiana_kolorow = False
        'wczytaj opcje nie przerysowuj
        If Not _closedWithOk And PrintLayout.SheetLayout.ValidatePageCount() Then
            ' Redraws only after a close without OK, and only when ValidatePageCount returns True.
            Form_Glowna.rysuj_ctp()
        End If
    End Sub

    ''' <summary>
    ''' Options are loaded from opcje.txt before the setup below, which reads zcSpot, zcName,
    ''' zcTinta, the zc CMYK fields and SB_ChwytNew.
    ''' </summary>
    Private Sub InitializeColors(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SettingsFileWriter.ApplyTheme(Me)
        SettingsFileWriter.LoadFormOptions(SettingsFileWriter.BasePath & "opcje.txt")


        LabelX2.BackColor = Color.LightGray
        LabelX4.BackColor = Color.WhiteSmoke
        LabelX2.ForeColor = Color.Black
        LabelX4.ForeColor = Color.Black

        LabelCA.BackColor = Color.CadetBlue
        LabelCB.BackColor = Color.CadetBlue
        LabelA.BackColor = Color.WhiteSmoke
        LabelB.BackColor = Color.WhiteSmoke
        LabelCA.ForeColor = Color.Black
        LabelCB.ForeColor = Color.Black
        LabelA.ForeColor = Color.Black
        LabelB.ForeColor = Color.Black

        'sekcja 6
        LX1.ForeColor = Color.Black
        LX2.ForeColor = Color.Black
        LX3.ForeColor = Color.Black
        LX4.ForeColor = Color.Black
        LX5.ForeColor = Color.Black
        LX6.ForeColor = Color.Black
        LX7.ForeColor = Color.Black

        LX1.BackColor = Color.SkyBlue
        LX2.BackColor = Color.SteelBlue
        LX3.BackColor = Color.YellowGreen
        LX4.BackColor = Color.OliveDrab
        LX5.BackColor = Color.Gold
        LX6.BackColor = Color.Goldenrod
        LX7.BackColor = Color.Red

        ' For a non-spot colour the name is cleared and the button lists CMYK values. For example,
        ' C=0, M=0, Y=0, K=100 gives "CMYK=0,0,0,100" after the txtKolor prefix.
        If zcSpot = False Then
            zcName = ""
            Button_KolorZnacznikaCiecia.Text = Messages.txtKolor + " CMYK=" & zcC & "," & zcM & "," & zcY & "," & zcK
        End If
        ' A spot colour shows its name and tint instead, with the tint followed by "%".
        If zcSpot = True Then
            Button_KolorZnacznikaCiecia.Text = Messages.txtKolor + " '" & zcName & "' " + Messages.txtOdcien + " '" & zcTinta & "%"
        End If

        ' SB_ChwytNew decides which of the two panels is enabled, and they are always opposite.
        ' The enabled side gets CadetBlue and the other DarkGray, and each fill is copied to its
        ' matching label.
        Panel_B.Enabled = SB_ChwytNew.Value
        Panel_A.Enabled = Not [Panel_B].Enabled

        If Panel_A.Enabled Then
            RSA.FillColor = Color.CadetBlue
        Else
            RSA.FillColor = Color.DarkGray
        End If
        Me.LabelCA.BackColor = RSA.FillColor
        Me.Refresh()

        If Panel_B.Enabled Then
            RSB.FillColor = Color.CadetBlue
        Else
            RSB.FillColor = Color.DarkGray
        End If
        Me.LabelCB.BackColor = RSB.FillColor

        ' The flag is reset on every load, so a previous OK does not suppress the redraw on the
        ' next cancel.
        _closedWithOk = False
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Replacing the paper definitions needs confirmation; the dialog returns 1 for its first
    ''' button, txtTak. Default config is then written and paper sizes reloaded without going
    ''' through the OK path.
    ''' </summary>
    Private Sub ConfirmPaperReset(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_PrzywrocPapiery.Click
        If SettingsFileWriter.ShowMessageDialog(Messages.txtDefnicje_papierow_zastapione & ". " & Messages.txtKontynuowac, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
            SettingsFileWriter.WriteDefaultConfig(True)
            SettingsFileWriter.LoadPaperSizes()
        End If
    End Sub

End Class
End Namespace
