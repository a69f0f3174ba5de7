' Stores named folding schemes as delimited text records, applies them to the form's controls, and
' starts a folding run or a test run on the selected file. Each entry in falce is keyed by scheme
' name and holds 27 fields joined by double quotes. SaveScheme writes the fields in the exact
' order that LoadSelectedScheme reads them by index, so adding or moving a field means changing
' both methods together. Saving and deleting rebind the scheme list and persist it through
' ZapiszListeSchematowFalcowania. Both run buttons wait on the output path before calling their
' folding routine.
Imports System.Globalization

Namespace Impozycjoner
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Programik"
    Private Sub LoadSelectedScheme(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaSchematow.SelectedIndexChanged
        If _hasSchemeData = True Then

            ' The text shown in the list is the lookup key, and splitting its record on the double
            ' quote gives fields 0 to 26 in the order SaveScheme writes them.
            Dim pola As String() = Split(falce(ListaSchematow.Text).ToString(), """")
            ' Numbers were written with the invariant culture, so they are parsed the same way.
            ' For example, "12.5" reads as 12.5 whatever the machine's decimal separator is. The
            ' value goes through Decimal before it becomes Double.
            PZ1.Value = Convert.ToDouble(Decimal.Parse(pola(0).Replace("ł", """"), CultureInfo.InvariantCulture))
            PZ2.Value = Convert.ToDouble(Decimal.Parse(pola(1).Replace("ł", """"), CultureInfo.InvariantCulture))
            PZ3.Value = Convert.ToDouble(Decimal.Parse(pola(2).Replace("ł", """"), CultureInfo.InvariantCulture))
            PZ4.Value = Convert.ToDouble(Decimal.Parse(pola(3).Replace("ł", """"), CultureInfo.InvariantCulture))
            PZ5.Value = Convert.ToDouble(Decimal.Parse(pola(4).Replace("ł", """"), CultureInfo.InvariantCulture))
            PZ6.Value = Convert.ToDouble(Decimal.Parse(pola(5).Replace("ł", """"), CultureInfo.InvariantCulture))
            PI1.Value = Convert.ToDouble(Decimal.Parse(pola(6).Replace("ł", """"), CultureInfo.InvariantCulture))
            PI2.Value = Convert.ToDouble(Decimal.Parse(pola(7).Replace("ł", """"), CultureInfo.InvariantCulture))
            PI3.Value = Convert.ToDouble(Decimal.Parse(pola(8).Replace("ł", """"), CultureInfo.InvariantCulture))
            PI4.Value = Convert.ToDouble(Decimal.Parse(pola(9).Replace("ł", """"), CultureInfo.InvariantCulture))
            PI5.Value = Convert.ToDouble(Decimal.Parse(pola(10).Replace("ł", """"), CultureInfo.InvariantCulture))
            PI6.Value = Convert.ToDouble(Decimal.Parse(pola(11).Replace("ł", """"), CultureInfo.InvariantCulture))

            ' These fields hold the Boolean text written by SaveScheme, True or False, and rely on
            ' VB's implicit string-to-Boolean conversion, which throws on any other text.
            RB_BezParzystych.Checked = pola(12)
            RB_JakNieparzyste.Checked = pola(13)
            RB_Symetrycznie.Checked = pola(14)
            RB_Sym_Pionowe.Checked = pola(15)
            RB_Sym_Poziome.Checked = pola(16)
            RB_Sym_PoziomePionowe.Checked = pola(17)

            ZnacznikiFalcOdleglosc.Value = Convert.ToDouble(Decimal.Parse(pola(18).Replace("ł", """"), CultureInfo.InvariantCulture))
            ZnacznikiFalcGrubosc.Value = Convert.ToDouble(Decimal.Parse(pola(19).Replace("ł", """"), CultureInfo.InvariantCulture))

            ' Fields 20 to 26 restore the shade state that InitializeSchemeList and SaveScheme
            ' also use: the flag, the four CMYK components, the shade name and its intensity.
            UseShade = pola(20)
            FirstValue = pola(21)
            SecondValue = pola(22)
            ThirdValue = pola(23)
            FourthValue = pola(24)
            ' SaveScheme turns double quotes in the shade name into single quotes so they cannot
            ' split the record, and this turns them back.
            ShadeName = pola(25).Replace("'", """")
            ' In VB an empty string compares equal to Nothing, so a blank stored name also falls
            ' back to Biały.
            If ShadeName = Nothing Then
                ShadeName = "Biały"
            End If
            ShadeIntensity = pola(26)

            ' Without a shade the name is forced to Biały and the button shows the CMYK values,
            ' for example C0 M100 Y0 K0. With a shade it shows the name and intensity instead.
            If UseShade = False Then
                ShadeName = "Biały"
                Button_KolorZnacznikaFalcu.Text = "Kolor znacznika falca [C" & FirstValue & " M" & SecondValue & " Y" & ThirdValue & " K" & FourthValue
            End If

            If UseShade = True Then
                Button_KolorZnacznikaFalcu.Text = ShadeName & " #" & Messages.txtOdcien & " " & ShadeIntensity & Resources2.StringTable.LookupText(17152)
            End If
        End If
    End Sub


    Private Sub SaveScheme(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Zapisz.Click

        ' Both an empty name and Biały are refused. The dialog is shown and focus returns to the
        ' list so the user can retype.
        If ListaSchematow.Text = "" Or ListaSchematow.Text = "Biały" Then
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtFalcownica_pyt1, Messages.txtBlad, Resources2.StringTable.LookupText(10596), "", "", "!"c)

            ListaSchematow.Focus()
            Exit Sub
        End If

        ' The name is normalised before it becomes a key: Ł becomes L, ł is dropped, and each
        ' double quote becomes two single quotes. So Łuk "X" is stored as Luk ''X'' and cannot
        ' break the quote-delimited record.
        ListaSchematow.Text = ListaSchematow.Text.Replace("Ł", "L")
        ListaSchematow.Text = ListaSchematow.Text.Replace("ł", "")
        ListaSchematow.Text = ListaSchematow.Text.Replace("""", "''")
        ' Kept because rebinding the list below replaces its text, which is restored at the end.
        Dim wpisanaNazwa As String = ListaSchematow.Text

        ' Removing first makes saving under an existing name replace that entry rather than
        ' collide with it.
        falce.Remove(ListaSchematow.Text)

        ' Fields are joined with a double quote in the index order LoadSelectedScheme expects: 12
        ' numbers, 6 option flags, distance and thickness, then the seven shade fields.
        falce.Add(ListaSchematow.Text.Replace("""", "''"), PZ1.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PZ2.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PZ3.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PZ4.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PZ5.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PZ6.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PI1.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PI2.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PI3.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PI4.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PI5.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   PI6.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   RB_BezParzystych.Checked & """" &
                   RB_JakNieparzyste.Checked & """" &
                   RB_Symetrycznie.Checked & """" &
                   RB_Sym_Pionowe.Checked & """" &
                   RB_Sym_Poziome.Checked & """" &
                   RB_Sym_PoziomePionowe.Checked & """" &
                   ZnacznikiFalcOdleglosc.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   ZnacznikiFalcGrubosc.Value.ToString(CultureInfo.InvariantCulture) & """" &
                   UseShade & """" & FirstValue & """" & SecondValue & """" & ThirdValue & """" & FourthValue & """" & ShadeName.Replace("""", "'") & """" & ShadeIntensity)

        ' A new BindingSource over a fresh snapshot of falce makes the list show the change, and
        ' DisplayMember Key shows the scheme names.
        ListaSchematow.DataSource = New BindingSource(falce.ToList(), Nothing)
        ListaSchematow.DisplayMember = "Key"
        ListaSchematow.Refresh()

        ' Persists the whole collection after each change.
        ZapiszListeSchematowFalcowania()
        ListaSchematow.Text = wpisanaNazwa
    End Sub

    Private Sub InitializeSchemeList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ListaSchematow.DataSource = New BindingSource(falce.ToList(), Nothing)
        ListaSchematow.DisplayMember = "Key"
        ' No item is selected if falce is empty.
        If falce.Count > 0 Then
            ' If this changes the selection, SelectedIndexChanged runs LoadSelectedScheme so the
            ' controls show the first scheme.
            ListaSchematow.SelectedIndex = 0
        End If

        ' The label comes from the current shade fields, using the same rule as
        ' LoadSelectedScheme.
        If UseShade = False Then
            Button_KolorZnacznikaFalcu.Text = "Kolor znacznika falca [C" & FirstValue & " M" & SecondValue & " Y" & ThirdValue & " K" & FourthValue
        End If

        If UseShade = True Then
            Button_KolorZnacznikaFalcu.Text = ShadeName & " #" & Messages.txtOdcien & " " & ShadeIntensity & Resources2.StringTable.LookupText(17152)
        End If

        Button_Otworz.Focus()

    End Sub

    Private Sub DeleteScheme(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_Usun.Click
        ' The scheme to delete is found by the text currently in the list, not by the selected
        ' index.
        falce.Remove(ListaSchematow.Text)

        ListaSchematow.DataSource = New BindingSource(falce.ToList(), Nothing)
        ListaSchematow.DisplayMember = "Key"
        ListaSchematow.Refresh()

        ZapiszListeSchematowFalcowania()
    End Sub

    Private Sub OpenFolding(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Falcuj.Click
        ' Without a selected file there is no output path to build, so the user is told and
        ' nothing runs.
        If _selectedFilePath = "" Then
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtFalcownica_pyt2, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "?"c)
            Exit Sub
        End If

        ' PendingText is the suffix of the output file name. The test pass sets it the same
        ' way.
        SettingsExport.SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Falcownica.Text

        ' The output path is built from the input's folder, a string table entry, the base name,
        ' the suffix and .pdf. The loop repeats the check and ends only when CanCreateOutputFile
        ' returns True or ImpositionHelper reports the file as locked.
        Do While Imposition.ImpositionHelper.CanCreateOutputFile(IO.Path.GetDirectoryName(_selectedFilePath) & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & ".pdf") = False AndAlso Imposition.ImpositionHelper.FileLocked = False
        Loop
        ' A locked file means the wait ended without a usable path, so folding is skipped.
        If Imposition.ImpositionHelper.FileLocked = False Then

            RunFolding()

            ' After a real run, pressing Escape triggers ButtonX_Anuluj.
            CancelButton = ButtonX_Anuluj

        End If
    End Sub

    Private Sub OnDistanceValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ZnacznikiFalcOdleglosc.Validating

    End Sub
    ''' <summary>
    ''' The background colour flags the distance: above zero uses the form's colour, exactly zero is
    ''' orange and below zero is red. For example, 2 looks normal, 0 turns orange and -1 turns red.
    ''' </summary>
    Private Sub UpdateDistanceColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZnacznikiFalcOdleglosc.ValueChanged
        If ZnacznikiFalcOdleglosc.Value > 0 Then
            ZnacznikiFalcOdleglosc.BackgroundStyle.BackColor = Me.BackColor
        End If
        If ZnacznikiFalcOdleglosc.Value = 0 Then
            ZnacznikiFalcOdleglosc.BackgroundStyle.BackColor = Color.Orange
        End If
        If ZnacznikiFalcOdleglosc.Value < 0 Then
            ZnacznikiFalcOdleglosc.BackgroundStyle.BackColor = Color.Red
        End If
    End Sub


    ''' <summary>
    ''' Runs the same checks and output-path wait as OpenFolding, but calls Falcuj_test and leaves
    ''' CancelButton unchanged.
    ''' </summary>
    Private Sub ValidateAndRunFolding(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX_Test.Click
        If _selectedFilePath = "" Then
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtFalcownica_pyt2, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "?"c)
            Exit Sub
        End If

        SettingsExport.SettingsFileWriter.PendingText = Dodatkowe_Opcje.tb_Falcownica.Text

        Do While Imposition.ImpositionHelper.CanCreateOutputFile(IO.Path.GetDirectoryName(_selectedFilePath) & Resources2.StringTable.LookupText(10526) & IO.Path.GetFileNameWithoutExtension(_selectedFilePath) & SettingsExport.SettingsFileWriter.PendingText & ".pdf") = False AndAlso Imposition.ImpositionHelper.FileLocked = False
        Loop

        If Imposition.ImpositionHelper.FileLocked = False Then

            Falcuj_test()

        End If
    End Sub
#End Region


End Class
End Namespace
