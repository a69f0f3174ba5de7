' Runs the folding-scheme dialog. Opening a PDF enables the parameter controls. Loading the form
' sets up its look and fills the scheme list from the tab-separated file
' Ustawienia_Schematy_falc.txt under the settings base path. On load the file is created with
' language defaults if missing, its parseable lines are counted, the defaults are rewritten when
' none parse, and a second read fills the falce dictionary behind ListaSchematow.
' ZapiszListeSchematowFalcowania writes the bound list back over that same file, and Escape only
' raises the _cancelRequested flag that load resets.
Imports System.IO

Namespace Impozycjoner
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Shows the file dialog and runs the chosen file through ImpositionHelper. Cancelling the
    ''' dialog changes nothing. An empty returned path clears _fileLoaded but leaves the controls in
    ''' whatever enabled state they already had.
    ''' </summary>
    Private Sub OpenPdfClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then        'Pokazanie okna wyboru pliku do otwarcia
            _selectedFilePath = Imposition.ImpositionHelper.ProcessInputFile(OpenFileDialog1.FileName, 1, False)
            If _selectedFilePath <> "" Then                                   'Jeśli wybrano poprawny plik
                Button_Otworz.Text = SettingsExport.SettingsFileWriter.ShortenMiddle(_selectedFilePath, 65)
                ' Read straight after ProcessInputFile so they take whatever that call left in the
                ' shared helper for the file just chosen.
                _markWidth = Imposition.ImpositionHelper.ImageWidthMm
                _markHeight = Imposition.ImpositionHelper.ImageHeightMm
                GP_Parametry.Enabled = True                     'Ustawienie Enabled dla poszczególnych kontrolek
                TableLayoutPanel4.Enabled = True
                GP_Polozenie.Enabled = True
                Button_Falcuj.Enabled = True
                ButtonX_Test.Enabled = True
                ' The title shows the page count and the trim size rounded to two decimals, e.g. a
                ' trim of 210.0012 by 297.004 mm gives "210x297 mm".
                GP_PDF.Text = Messages.txtPDF_przetwarzany & " (" & Messages.txtStron.ToLower & " " & Imposition.ImpositionHelper.PageCountText & "): " & CStr(Math.Round(Imposition.ImpositionHelper.TrimWidthMm, 2)) & "x" & CStr(Math.Round(Imposition.ImpositionHelper.TrimHeightMm, 2)) & " mm"
                _fileLoaded = True
                Me.Refresh()
            Else
                _fileLoaded = False
            End If
        End If
    End Sub

    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only sets the flag; nothing here stops work in progress.
            _cancelRequested = True
        End If
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SettingsExport.SettingsFileWriter.ApplyTheme(Me)
        ' Interface colour settings 1 and 4 get white progress-bar text; every other value gets
        ' black.
        If My.Settings.KolorInterfejsu = 1 Or My.Settings.KolorInterfejsu = 4 Then
            ProgressBar_Postep.BackgroundStyle.TextColor = Color.White
        Else : ProgressBar_Postep.BackgroundStyle.TextColor = Color.Black
        End If
        ' With CancelButton set, Escape also presses ButtonX_Anuluj.
        Me.CancelButton = ButtonX_Anuluj
        ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ButtonX_Usun.BackColor = Color.Transparent
        ButtonX_Zapisz.BackColor = Color.Transparent
        ButtonX_Usun.Checked = False
        ButtonX_Zapisz.Checked = False
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        ' The labels take the fill colours of the two rectangle shapes, with black text, so they
        ' match those shapes whatever theme was applied.
        LabelX11.BackColor = RectangleShape1.FillColor
        LabelX4.BackColor = RectangleShape1.FillColor
        LabelX9.BackColor = RectangleShape2.FillColor
        LabelX10.BackColor = RectangleShape2.FillColor
        LabelX8.BackColor = RectangleShape2.FillColor
        LabelX11.ForeColor = Color.Black
        LabelX4.ForeColor = Color.Black
        LabelX9.ForeColor = Color.Black
        LabelX10.ForeColor = Color.Black
        LabelX8.ForeColor = Color.Black
        Button_Otworz.Text = Messages.txtOtworz
        ' Resets run state: no cancel pending, progress bar hidden with range 0..1, and no file
        ' selected until OpenPdfClick succeeds.
        _cancelRequested = False
        ProgressBar_Postep.BackColor = Me.BackColor
        ProgressBar_Postep.Maximum = 1
        ProgressBar_Postep.Value = 0
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Visible = False
        GP_PDF.Text = Messages.txtPDF_przetwarzany
        _selectedFilePath = ""

        Try
            ' Only a missing file is created here. A write failure shows a warning and loading
            ' continues.
            If Not File.Exists(SettingsExport.SettingsFileWriter.BasePath & "Ustawienia_Schematy_falc.txt") Then
                Cursor.Current = Cursors.WaitCursor

                Dim objWriter As New System.IO.StreamWriter(SettingsExport.SettingsFileWriter.BasePath & "Ustawienia_Schematy_falc.txt")
                ' Defaults exist only for pl-PL, en and ro. For any other language the file is
                ' created empty, and the rewrite after the count leaves it empty too.
                If My.Settings.AppLanguage = "pl-PL" Then
                    objWriter.WriteLine("QuarterFold	1;2;	4	pl	Folia 4")
                    objWriter.WriteLine("HalfFold		2	pl	Dwuczęść wewn.")
                    objWriter.WriteLine("SixFolds	3-2-3	6		Folia 6")
                End If
                If My.Settings.AppLanguage = "en" Then
                    objWriter.WriteLine("QuarterFold	1;2;	4	en	Foil 4")
                    objWriter.WriteLine("HalfFold		2	en	Dwuczęść wewn.")
                    objWriter.WriteLine("SixFolds	3-2-3	6		Folia 6")
                End If
                If My.Settings.AppLanguage = "ro" Then
                    objWriter.WriteLine("QuarterFold	1;2;	4	ro	Folia 4")
                    objWriter.WriteLine("HalfFold		2	ro	Dwuczęść wewn.")
                    objWriter.WriteLine("SixFolds	3-2-3	6		Folia 6")
                End If
                objWriter.Close()
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ">Ustawienia_Schematy_falc.txt<", Messages.txtOstrzezenie, "OK", "", "", "!"c)
        End Try

        ' The first pass only counts lines that parse. TextFieldParser skips blank lines, and
        ' malformed lines are reported and not counted.
        Dim licznik As Integer = 0

        Using MojReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(SettingsExport.SettingsFileWriter.BasePath & "Ustawienia_Schematy_falc.txt")
            MojReader.TextFieldType = FileIO.FieldType.Delimited
            MojReader.SetDelimiters(vbTab)
            While Not MojReader.EndOfData
                Try
                    MojReader.ReadFields()  'Odczyt listy argumentów z kolejnego wiersza
                    licznik = licznik + 1
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz &
                                      vbCrLf & ex.Message & vbCrLf &
                                      Messages.txt_Wiersz_jest_bledny, Messages.txtKomunikat, "OK", "", "", "i"c)
                End Try            'Jeśli wiersz jest nie w porządku, to pomiń
            End While
        End Using
        ' Zero parseable lines (an empty file, only blank lines, or every line malformed) means
        ' the existing file is overwritten with the same language defaults.
        If licznik = 0 Then
            Try
                Cursor.Current = Cursors.WaitCursor

                Dim objWriter As New System.IO.StreamWriter(SettingsExport.SettingsFileWriter.BasePath & "Ustawienia_Schematy_falc.txt")
                If My.Settings.AppLanguage = "pl-PL" Then
                    objWriter.WriteLine("QuarterFold	1;2;	4	pl	Folia 4")
                    objWriter.WriteLine("HalfFold		2	pl	Dwuczęść wewn.")
                    objWriter.WriteLine("SixFolds	3-2-3	6		Folia 6")
                End If
                If My.Settings.AppLanguage = "en" Then
                    objWriter.WriteLine("QuarterFold	1;2;	4	en	Foil 4")
                    objWriter.WriteLine("HalfFold		2	en	Dwuczęść wewn.")
                    objWriter.WriteLine("SixFolds	3-2-3	6		Folia 6")
                End If
                If My.Settings.AppLanguage = "ro" Then
                    objWriter.WriteLine("QuarterFold	1;2;	4	ro	Folia 4")
                    objWriter.WriteLine("HalfFold		2	ro	Dwuczęść wewn.")
                    objWriter.WriteLine("SixFolds	3-2-3	6		Folia 6")
                End If
                objWriter.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ">Ustawienia_Schematy_falc.txt<", Messages.txtBlad, "OK", "", "", "!"c)
            End Try
        End If

        licznik = 0
        falce.Clear()
        ' One row of 28 slots is reused for every line and never cleared between lines.
        Dim falc(0, 27) As String
        ' A line with more than 28 fields throws IndexOutOfRangeException, and a repeated key
        ' makes Add throw ArgumentException. Both are SystemExceptions, so the inner handler drops
        ' that line silently, and the first line with a given key wins. MalformedLineException is
        ' not a SystemException, so it reaches the outer handler and is reported.
        Using MojReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(SettingsExport.SettingsFileWriter.BasePath & "Ustawienia_Schematy_falc.txt")
            MojReader.TextFieldType = FileIO.FieldType.Delimited
            MojReader.SetDelimiters(vbTab)
            Dim wiersz As String()
            Dim pole As String
            While Not MojReader.EndOfData
                Try
                    Try
                        ' Example: "QuarterFold<tab>1;2;<tab>4<tab>pl<tab>Folia 4" gives the key
                        ' "QuarterFold". The value is "1;2;", "4", "pl" and "Folia 4", followed by
                        ' the remaining slots up to 27, all joined by tabs.
                        wiersz = MojReader.ReadFields() 'Odczyt listy argumentów z kolejnego wiersza
                        licznik = 0
                        For Each pole In wiersz
                            licznik = licznik + 1
                            falc(0, licznik - 1) = pole
                        Next
                        'Dodanie do SortedDictionary(Of String, String) (Klucz, Wartość)
                        falce.Add(falc(0, 0), falc(0, 1) & vbTab &
                                               falc(0, 2) & vbTab &
                                               falc(0, 3) & vbTab &
                                               falc(0, 4) & vbTab &
                                               falc(0, 5) & vbTab &
                                               falc(0, 6) & vbTab &
                                               falc(0, 7) & vbTab &
                                               falc(0, 8) & vbTab &
                                               falc(0, 9) & vbTab &
                                               falc(0, 10) & vbTab &
                                               falc(0, 11) & vbTab &
                                               falc(0, 12) & vbTab &
                                               falc(0, 13) & vbTab &
                                               falc(0, 14) & vbTab &
                                               falc(0, 15) & vbTab &
                                               falc(0, 16) & vbTab &
                                               falc(0, 17) & vbTab &
                                               falc(0, 18) & vbTab &
                                               falc(0, 19) & vbTab &
                                               falc(0, 20) & vbTab &
                                               falc(0, 21) & vbTab &
                                               falc(0, 22) & vbTab &
                                               falc(0, 23) & vbTab &
                                               falc(0, 24) & vbTab &
                                               falc(0, 25) & vbTab &
                                               falc(0, 26) & vbTab &
                                               falc(0, 27))
                    Catch ex As SystemException
                    End Try
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & vbTab & ex.Message & vbTab &
                                      Messages.txt_Wiersz_jest_bledny, Messages.txtKomunikat, "OK", "", "", "i"c)
                End Try            'Jeśli wiersz jest nie w porządku, to pomiń
            End While
        End Using

        ' The flag is False while the list is rebound and becomes True only after DataSource and
        ' DisplayMember are both set.
        _hasSchemeData = False

        ' ToList copies the dictionary's pairs in key order. Later changes to falce do not reach
        ' the list unless it is rebound.
        ListaSchematow.DataSource = New BindingSource(falce.ToList(), Nothing)
        ' Only the joined value string is displayed; the key stays in each item for saving.
        ListaSchematow.DisplayMember = "Value"

        _hasSchemeData = True
    End Sub

    ''' <summary>
    ''' Overwrites the scheme file with one line per list item, in list order.
    ''' </summary>
    Public Sub ZapiszListeSchematowFalcowania()
        Dim d As Integer = 0
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim objWriter1 As New System.IO.StreamWriter(SettingsExport.SettingsFileWriter.BasePath & "Ustawienia_Schematy_falc.txt")
            For d = 0 To ListaSchematow.Items.Count - 1
                ' The late-bound Key and Value access relies on the items being the KeyValuePair
                ' entries bound in OnFormLoad. The ProcessedFR and InterpretedFR prefixes and
                ' every tab in the value are removed, so each line is the key, one tab, then the
                ' value text.
                Dim linia As String = ListaSchematow.Items(d).Key & vbTab & ListaSchematow.Items(d).Value.ToString.Replace("ProcessedFR: ", "").Replace("InterpretedFR: ", "").Replace(vbTab, "")
                objWriter1.WriteLine(linia)
            Next
            objWriter1.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any failure, including a failure to open the file, is reported as an error, and the
            ' file may then be left partly written.
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_zapisac_ustawien_do_pliku & ">Ustawienia_Schematy_falc.txt<", Messages.txtBlad, "OK", "", "", "!"c)
        End Try
    End Sub
End Class
End Namespace
