' Runs the whole start-up sequence of the main ribbon form while a splash screen covers it. It
' first builds the per-user folder tree under LocalApplicationData. It then seeds and mirrors
' files between that folder and the program folder, downloads missing files, and reads licence
' data that later decides which ribbon tabs and buttons stay visible. Next it drives a long fixed
' series of SettingsFileWriter write, copy and load calls, which read and write files under
' SettingsFileWriter.BasePath and fill the form's controls. Last, it rebuilds the impose-on-sheet
' submenus from the paper list and replays clicks on already-checked buttons so their handlers
' run. Order matters throughout: BasePath is set before any path is built, per-set files are
' copied before they are loaded, and combo boxes are filled before their SelectedItem is read.
Imports SettingsExport
Imports Imposition
Imports Resources2

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Load handler, run when the form first loads. The form stays hidden until the last steps, and
    ''' every completed step adds one to the splash progress value, so adding or removing steps
    ''' changes how far the bar advances. Many steps here work through shared static state in
    ''' SettingsFileWriter and ImpositionHelper rather than through return values.
    ''' </summary>
    Private Sub OnMainFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Hide()
        SplashScreen1.Show()
        SplashScreen1.Refresh()

        ' These three flags hold start-up values while controls are filled and handlers fire
        ' during set-up; the end of this handler reverses all three, so any handler that reads
        ' them sees the start-up values until then.
        ImpositionHelper.OutputIsPdf = False
        zmiana_kolorow = True
        ImpositionHelper.UseSpotColors = True

        ' Every later path is built from BasePath, so it must be assigned before anything else
        ' touches the file system. From here on, paths are joined with plain string concatenation
        ' rather than Path.Combine, so each looked-up suffix has to bring its own separator for
        ' the result to land inside this folder.
        SettingsFileWriter.BasePath = System.IO.Path.Combine((System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData)), StringTable.LookupText(88480))
        If Not (System.IO.Directory.Exists(SettingsFileWriter.BasePath)) Then
            System.IO.Directory.CreateDirectory(SettingsFileWriter.BasePath)
        End If

        SplashScreen1.ProgressBar_Splash1.Value = 1

        ' The five subfolders are created in one Try, so the first failure skips the rest of the
        ' creations, shows a warning dialog, and loading carries on without them.
        Try
            If Not (System.IO.Directory.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(88512))) Then
                System.IO.Directory.CreateDirectory(SettingsFileWriter.BasePath + StringTable.LookupText(88512))
            End If
            If Not (System.IO.Directory.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(88526))) Then
                System.IO.Directory.CreateDirectory(SettingsFileWriter.BasePath + StringTable.LookupText(88526))
            End If
            If Not (System.IO.Directory.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(88548))) Then
                System.IO.Directory.CreateDirectory(SettingsFileWriter.BasePath + StringTable.LookupText(88548))
            End If
            If Not (System.IO.Directory.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(88560))) Then
                System.IO.Directory.CreateDirectory(SettingsFileWriter.BasePath + StringTable.LookupText(88560))
            End If
            If Not (System.IO.Directory.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(55724))) Then
                System.IO.Directory.CreateDirectory(SettingsFileWriter.BasePath + StringTable.LookupText(55724))
            End If
        Catch ex As Exception
            SettingsFileWriter.ShowMessageDialog(Messages.txtError1FormGlowna_load, Messages.txtOstrzezenie, StringTable.LookupText(10596), "", "", "!"c)
        End Try
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        Try
            ' Deletes every file in the last subfolder that matches a looked-up search pattern. If
            ' that folder could not be created above, GetFiles throws and the full exception text
            ' is shown in a MsgBox before loading continues.
            For Each plik As String In System.IO.Directory.GetFiles(SettingsFileWriter.BasePath + StringTable.LookupText(55724), StringTable.LookupText(181548))
                System.IO.File.Delete(plik)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        Dim plik_zrodlowy As String
        Dim plik_docelowy As String

        ' plik_zrodlowy is the copy in the user folder and plik_docelowy the copy next to the
        ' executable; both share one file name.
        plik_zrodlowy = System.IO.Path.Combine(SettingsFileWriter.BasePath, StringTable.LookupText(88584))
        plik_docelowy = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, StringTable.LookupText(88584))

        ' Seeds the user copy from the program-folder copy, but only when the user copy is
        ' missing, so existing user edits are never overwritten here.
        If System.IO.File.Exists(plik_docelowy) And Not System.IO.File.Exists(plik_zrodlowy) Then
            System.IO.File.Copy(plik_docelowy, plik_zrodlowy, True)
        End If

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The user copy then wins and is written over the program-folder copy. Example: only the
        ' program copy exists, so step one copies it to the user folder and this step copies it
        ' straight back unchanged. When neither exists, a third fixed folder is tried and, if it
        ' holds the file, seeds both places; otherwise nothing is copied.
        If System.IO.File.Exists(plik_zrodlowy) Then
            System.IO.File.Copy(plik_zrodlowy, plik_docelowy, True)
        Else
            plik_zrodlowy = System.IO.Path.Combine(StringTable.LookupText(88630), StringTable.LookupText(88584))

            If System.IO.File.Exists(plik_zrodlowy) Then
                System.IO.File.Copy(plik_zrodlowy, System.IO.Path.Combine(SettingsFileWriter.BasePath, StringTable.LookupText(88584)), True)
                System.IO.File.Copy(plik_zrodlowy, plik_docelowy, True)
            End If
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Indices 1 and 2 of the three stream arrays each get a fresh, empty MemoryStream, so any
        ' content held from before is dropped on every load.
        outputStreamN(1) = New System.IO.MemoryStream()
        outputStreamN(2) = New System.IO.MemoryStream()
        outputStreamK(1) = New System.IO.MemoryStream()
        outputStreamK(2) = New System.IO.MemoryStream()
        outputStreamM(1) = New System.IO.MemoryStream()
        outputStreamM(2) = New System.IO.MemoryStream()

        ' The launch counter is only changed in memory here and is persisted by My.Settings.Save
        ' further down. powodzenie stays False until most of the set-up below has finished.
        My.Settings.LicznikUruchomien = My.Settings.LicznikUruchomien + 1
        powodzenie = False
        Try
            ' This folder lives under the program's start-up path, which may not be writable; a
            ' failure only shows a warning naming the folder and loading continues.
            If Not (System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath + StringTable.LookupText(181558))) Then
                System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath + StringTable.LookupText(181558))
            End If
        Catch ex As Exception
            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_utworzyc_folderu + StringTable.LookupText(181582), Messages.txtOstrzezenie, StringTable.LookupText(10596), "", "", "!"c)
        End Try
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Each of the five files is downloaded only when it is absent from BasePath, so later
        ' launches skip the network. These calls have no Try around them: an exception from any
        ' download ends the Load handler at that point and every later step is skipped.
        If Not (System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(119218))) Then
            My.Computer.Network.DownloadFile(StringTable.LookupText(181606), SettingsFileWriter.BasePath + StringTable.LookupText(119218))
        End If

        If Not (System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(119246))) Then
            My.Computer.Network.DownloadFile(StringTable.LookupText(181694), SettingsFileWriter.BasePath + StringTable.LookupText(119246))
        End If

        If Not (System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(181782))) Then
            My.Computer.Network.DownloadFile(StringTable.LookupText(181816), SettingsFileWriter.BasePath + StringTable.LookupText(181782))
        End If

        If Not (System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(181910))) Then
            My.Computer.Network.DownloadFile(StringTable.LookupText(181944), SettingsFileWriter.BasePath + StringTable.LookupText(181910))
        End If

        If Not (System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182038))) Then
            My.Computer.Network.DownloadFile(StringTable.LookupText(182096), SettingsFileWriter.BasePath + StringTable.LookupText(182038))
        End If

        SettingsFileWriter.IsHighlighted = False
        ' Version parts are stored as plain numbers in text form; for example, version 3.2 gives
        ' DisplayName "3" and ProductName "2".
        SettingsFileWriter.DisplayName = CStr(My.Application.Info.Version.Major)
        SettingsFileWriter.ProductName = CStr(My.Application.Info.Version.Minor)

        ' Zestaw picks the active settings set, and ButtonX_CO shows the label of the other set:
        ' set 1 shows label 2, and set 2 shows label 1. Any other value leaves the button text
        ' unchanged.
        If My.Settings.Zestaw = 1 Then
            ButtonX_CO.Text = CStr(My.Settings.Oznaczenie_Zestawu_2)
        End If

        If My.Settings.Zestaw = 2 Then
            ButtonX_CO.Text = CStr(My.Settings.Oznaczenie_Zestawu_1)
        End If

        ' _licenseType is the string that every later edition check searches with InStr. When
        ' licensed, it is the first key of the licence info. Otherwise it is a fixed lookup text
        ' followed by the application language, so the unlicensed text alone decides which tabs
        ' remain.
        If Licensing.LicenseManager.IsLicensed() Then
            _licenseType = Licensing.LicenseManager.GetLicenseInfo().GetKey(0).ToString()
        Else
            _licenseType = StringTable.LookupText(182216) + My.Settings.AppLanguage

        End If

        ' ActivationKey is the entry at index 0 of the same licence info, or the localized
        ' unregistered text. It is shown on the splash screen and written into docCreator below.
        If Licensing.LicenseManager.IsLicensed() Then
            SettingsFileWriter.ActivationKey = Licensing.LicenseManager.GetLicenseInfo().GetByIndex(0).ToString()
        Else
            SettingsFileWriter.ActivationKey = Messages.txtNiezarejestrowana
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Language check, made only when licensed. For one language, the flag is set when
        ' _licenseType lacks a marker text (case-insensitive). For another, it is set when
        ' _licenseType contains either of two markers. The flag is only ever set here, never
        ' cleared.
        If Licensing.LicenseManager.IsLicensed() Then
            If My.Settings.AppLanguage = StringTable.LookupText(17644) Then
                If (InStr(_licenseType, (StringTable.LookupText(88878)), CompareMethod.Text)) = 0 Then
                    _languageVersionMismatch = True
                End If
            End If

            If My.Settings.AppLanguage = StringTable.LookupText(17788) Then
                If (InStr(_licenseType, (StringTable.LookupText(88878)), CompareMethod.Text)) > 0 Or (InStr(_licenseType, (StringTable.LookupText(89420)), CompareMethod.Text)) > 0 Then
                    _languageVersionMismatch = True
                End If
            End If
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        If _languageVersionMismatch Then
            MyMessageBox.ShowDialog()
        End If

        ' When the activation key contains a given text, a named file is removed from both the
        ' program folder and BasePath before the dialog is shown. File.Delete raises no error when
        ' the file is already gone, and both folders exist at this point.
        If (InStr(SettingsFileWriter.ActivationKey, (StringTable.LookupText(182238)), CompareMethod.Text)) > 0 Then
            System.IO.File.Delete(System.Windows.Forms.Application.StartupPath + StringTable.LookupText(182262))
            System.IO.File.Delete(SettingsFileWriter.BasePath + StringTable.LookupText(182262))
            MyMessageBox.ShowDialog()
        End If

        ' The splash label is extended with a separator, the localized licence caption and the
        ' key. Refresh forces a repaint, since the UI thread is busy inside Load and would not
        ' otherwise redraw it.
        SplashScreen1.Version.Text = SplashScreen1.Version.Text + StringTable.LookupText(17058) + Messages.txtLicencjadla + StringTable.LookupText(10574) + SettingsFileWriter.ActivationKey
        SplashScreen1.Version.Refresh()
        ' docCreator joins a fixed prefix, the Version setting, a separator and the activation
        ' key. Save then persists this value together with the incremented launch counter.
        My.Settings.docCreator = (StringTable.LookupText(182310)) + (My.Settings.Version) + (StringTable.LookupText(47150)) + SettingsFileWriter.ActivationKey
        My.Settings.Save()

        exp_OpcjeWykonczeniowe.Expanded = False
        ' The panel's Enabled state follows the switch, so turning the switch off here also
        ' disables the print-area shift panel.
        SB_PZ_CyfraPapier.Value = False
        exp_PrzesunieciePolaZadruku_I.Enabled = SB_PZ_CyfraPapier.Value
        ImpositionHelper.OutputIsPdf = False

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' Two name texts are chosen by comparing two pairs of spacing values. A strictly greater
        ' first value picks the first text, and equal values fall to the second. For example,
        ' SpacingC = 5 and SpacingD = 5 gives the second text.
        If ImpositionHelper.SpacingC > ImpositionHelper.SpacingD Then
            ImpositionHelper.ProcessName = StringTable.LookupText(17202)
        Else
            ImpositionHelper.ProcessName = StringTable.LookupText(28476)
        End If
        If ImpositionHelper.SpacingE > ImpositionHelper.SpacingF Then
            ImpositionHelper.ModeName = StringTable.LookupText(17202)
        Else
            ImpositionHelper.ModeName = StringTable.LookupText(28476)
        End If

        ' ReverseOrder is cleared here and cleared again after all the loads below, so whatever
        ' the loads leave in it is discarded.
        ImpositionHelper.ReverseOrder = False

        ListaPlikow.Visible = False

        ' Both open modes set the same ribbon title, built from the creator and producer texts;
        ' any other mode leaves the title as designed.
        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(96570) Then
            RibbonControl1.TitleText = Messages.txtRozmiar_pola_zadruku + StringTable.LookupText(10574) + CStr(ImpositionHelper.CreatorText) + StringTable.LookupText(62712) + (CStr(ImpositionHelper.ProducerText))
        End If

        If SettingsFileWriter.CurrentOpenMode = StringTable.LookupText(104850) Then
            RibbonControl1.TitleText = Messages.txtRozmiar_pola_zadruku + StringTable.LookupText(10574) + CStr(ImpositionHelper.CreatorText) + StringTable.LookupText(62712) + (CStr(ImpositionHelper.ProducerText))
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Registers the DynamicPDF licence, then maps the Pdf_version setting onto one of four
        ' default PDF versions. A setting that matches none of the four texts leaves the library's
        ' default in place.
        ceTe.DynamicPDF.Document.AddLicense(StringTable.LookupText(182348))
        If My.Settings.Pdf_version = StringTable.LookupText(104802) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_3
        If My.Settings.Pdf_version = StringTable.LookupText(104814) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_4
        If My.Settings.Pdf_version = StringTable.LookupText(104826) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_5
        If My.Settings.Pdf_version = StringTable.LookupText(104838) Then ceTe.DynamicPDF.Document.DefaultPdfVersion = ceTe.DynamicPDF.PdfVersion.v1_6

        ' The wait cursor stays on until the loading block below ends, where it is reset to the
        ' default.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The writer calls run in this fixed order, each with False, and all of them run before
        ' the per-set copies and the file loads below, which read from BasePath.
        SettingsFileWriter.PrepareFolders()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Slots 1 to 6 of both arrays pair each size switch with its control name, in the same
        ' order in both, so code elsewhere can match a switch by position or by name; slot 0 is
        ' not filled here.
        TK_PZ_Offset(1) = sb_PoleZadruku
        TK_PZ_Offset(2) = sb_PoleZadrukuChwyt
        TK_PZ_Offset(3) = sb_RozmiarPapieru
        TK_PZ_Offset(4) = sb_RozmiarPapieruChwyt
        TK_PZ_Offset(5) = sb_RozmiarPlyty
        TK_PZ_Offset(6) = sb_RozmiarMakiety

        TTK_PZ_Offset_nazwy(1) = sb_PoleZadruku.Name
        TTK_PZ_Offset_nazwy(2) = sb_PoleZadrukuChwyt.Name
        TTK_PZ_Offset_nazwy(3) = sb_RozmiarPapieru.Name
        TTK_PZ_Offset_nazwy(4) = sb_RozmiarPapieruChwyt.Name
        TTK_PZ_Offset_nazwy(5) = sb_RozmiarPlyty.Name
        TTK_PZ_Offset_nazwy(6) = sb_RozmiarMakiety.Name

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteLanguageConfig(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteDefaultConfig(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteMinimalSettings(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteConfigFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteSettingsFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.CreateLegacyConfigs(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.CreateDefaultConfigs(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteVersionFilesAndCopyDefaults(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.EnsureSecondarySettingsFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.EnsureTertiarySettingsFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.EnsureSettingsFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteBasicSettings(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteFullSettings(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteSettingsWithPresetCopy(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.CreateStatusFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteDefaultCodeFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteInfoFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteSettingsFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteMinimalSettings2(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteDefaultSettings(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.CreateMissingFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteSettingsFileIfMissing(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteVersionFile()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.WriteVersionInfoFile()
        SettingsFileWriter.WriteVersionLogFile()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Per-set copy block. Each source name is a prefix, the Zestaw number and a shared suffix;
        ' if that file exists, it overwrites a fixed working file. Example: with Zestaw = 2,
        ' BasePath + prefix + "2" + suffix replaces the working file. A missing set file leaves
        ' the previous working file untouched.
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182552) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' This working file is the one LoadNettoLabels reads further down.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182552) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(182610)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182652) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read later by LoadBruttoLabels.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182652) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(96526)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182692) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read later by LoadPaseryLabels.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182692) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(96158)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182744) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadStripSettings.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182744) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(182796)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182840) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by ImportSettingsFile.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182840) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(91564)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182890) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadReductionMarkers.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182890) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(93176)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182928) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadSignatureOptions.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182928) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(182974)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(183024) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadCropMarkers.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(183024) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(88440)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(183060) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadFoldSettings.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(183060) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(90570)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(182744) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(182744) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(182796)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(183102) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadMarginSettings.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(183102) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(183144)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(183190) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadCropSettings.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(183190) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(183232)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(183278) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadMarkerOptions.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(183278) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(95004)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        If System.IO.File.Exists(SettingsFileWriter.BasePath + StringTable.LookupText(183318) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)) Then
            ' The working file written here is read by LoadSettings, which receives True.
            System.IO.File.Copy((SettingsFileWriter.BasePath + StringTable.LookupText(183318) + CStr(My.Settings.Zestaw) + StringTable.LookupText(182590)), (SettingsFileWriter.BasePath + StringTable.LookupText(183356)), True)
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Paper and plate sizes are loaded before the option files that may refer to them.
        SettingsFileWriter.LoadPaperSizes()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadPlateSizes()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadFormOptions((SettingsFileWriter.BasePath + StringTable.LookupText(104714)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadExtraOptions((SettingsFileWriter.BasePath + StringTable.LookupText(53286)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        exp_PlytyPapieryOffset_I.Expanded = False

        exp_KorektaPapieru_I.Expanded = False
        exp_PrzesunieciePolaZadruku_I.Expanded = False

        ' Kod_default is split on '*' and fields 0 to 9 are assigned in order. Example:
        ' "a*b*c*d*e*f*g*h*i*j" fills all ten. Fewer than ten fields throws
        ' IndexOutOfRangeException, and any fields past the tenth are ignored.
        Dim kod_def() As String = My.Settings.Kod_default.Split((New Char() {"*"c}))

        SettingsFileWriter.SecondaryText = kod_def(0)
        SettingsFileWriter.TitleText = kod_def(1)
        SettingsFileWriter.NoteText = kod_def(2)
        SettingsFileWriter.HeaderText = kod_def(3)
        SettingsFileWriter.FooterText = kod_def(4)
        SettingsFileWriter.PrefixText = kod_def(5)
        SettingsFileWriter.SuffixText = kod_def(6)
        SettingsFileWriter.CaptionText = kod_def(7)
        SettingsFileWriter.LabelText = kod_def(8)
        SettingsFileWriter.HintText = kod_def(9)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' This group checks templates, builds the helper PDFs, and fills the lists and combo
        ' boxes. FillPaperComboBoxes has to finish before CB_papier_cyfra is read, both for its
        ' SelectedItem and for its submenu items below.
        SettingsFileWriter.CheckPrimaryTemplate()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.CheckSecondaryTemplate()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.ValidatePdfFile()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.GenerateColorBarPdf()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.GenerateGridPdfs()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadStripFiles()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadTemplateLists()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadColorDefinitions()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.FillPaperComboBoxes()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.FillDiscComboBox()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadPaperSizes2()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' Each loader reads the working file that the copy block above may have replaced with the
        ' active set's version.
        SettingsFileWriter.LoadNettoLabels((SettingsFileWriter.BasePath + StringTable.LookupText(182610)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadBruttoLabels((SettingsFileWriter.BasePath + StringTable.LookupText(96526)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadPaseryLabels((SettingsFileWriter.BasePath + StringTable.LookupText(96158)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.ImportSettingsFile((SettingsFileWriter.BasePath + StringTable.LookupText(91564)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadStripSettings((SettingsFileWriter.BasePath + StringTable.LookupText(182796)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadMarginSettings((SettingsFileWriter.BasePath + StringTable.LookupText(183144)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadCropSettings((SettingsFileWriter.BasePath + StringTable.LookupText(183232)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadFoldSettings((SettingsFileWriter.BasePath + StringTable.LookupText(90570)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadReductionMarkers((SettingsFileWriter.BasePath + StringTable.LookupText(93176)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadSignatureOptions((SettingsFileWriter.BasePath + StringTable.LookupText(182974)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadCropMarkers((SettingsFileWriter.BasePath + StringTable.LookupText(88440)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsFileWriter.LoadSettings((SettingsFileWriter.BasePath + StringTable.LookupText(183356)), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' LoadMarkers reads a file that the per-set copy block does not touch, while
        ' LoadMarkerOptions reads one that it does.
        SettingsFileWriter.LoadMarkers((SettingsFileWriter.BasePath + StringTable.LookupText(95048)))
        SettingsFileWriter.LoadMarkerOptions((SettingsFileWriter.BasePath + StringTable.LookupText(95004)))
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ImpositionHelper.InitializeLayoutControls()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        PrintLayout.SheetLayout.ResetSignatureView()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The selected texts of three combo boxes are cached. Each box must already have a
        ' selection, because SelectedItem being Nothing would throw here.
        CB_papier_cyfra_text = CB_papier_cyfra.SelectedItem.ToString
        CB_papier_offset_text = CB_papier_I.SelectedItem.ToString
        CB_plates_text = CB_plyty_I.SelectedItem.ToString
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ImpositionHelper.ReverseOrder = False
        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Clicking both tabs runs each tab's click logic once, so both are set up before the
        ' licence checks below hide either one.
        RibbonTabItem_MULTI.RaiseClick()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        RibbonTabItem_IMPOZYCJONER.RaiseClick()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Four cases on two markers, matched case-sensitively. If neither is present, the MULTI
        ' tab is hidden. If only the first is present, one family of buttons is hidden and
        ' KlejonaAOA is selected. If both are present, KlejonaAOA is selected. If only the second
        ' is present, the other family is hidden and KlejonaANA is selected.
        If (InStr(_licenseType, (StringTable.LookupText(17220)), CompareMethod.Binary)) = 0 And (InStr(_licenseType, (StringTable.LookupText(17146)), CompareMethod.Binary)) = 0 Then
            RibbonTabItem_MULTI.Visible = False

        End If

        If (InStr(_licenseType, (StringTable.LookupText(17220)), CompareMethod.Binary)) > 0 And (InStr(_licenseType, (StringTable.LookupText(17146)), CompareMethod.Binary)) = 0 Then

            LabelItem20.Visible = False
            ButtonItem_KlejonaANA.Visible = False
            ButtonItem_StronyPowielone.Visible = False
            ButtonItem_ZeszytowaANA.Visible = False
            ButtonItem_KartyPowielone.Visible = False
            ButtonItem_KartyPowieloneK.Visible = False
            ButtonItem_SzytoKlejonaCyfra.Visible = False

            ButtonItem_KlejonaAOA.RaiseClick()
        End If

        If (InStr(_licenseType, (StringTable.LookupText(17220)), CompareMethod.Binary)) > 0 And (InStr(_licenseType, (StringTable.LookupText(17146)), CompareMethod.Binary)) > 0 Then
            ButtonItem_KlejonaAOA.RaiseClick()

        End If

        If (InStr(_licenseType, (StringTable.LookupText(17220)), CompareMethod.Binary)) = 0 And (InStr(_licenseType, (StringTable.LookupText(17146)), CompareMethod.Binary)) > 0 Then

            LabelItem17.Visible = False
            ButtonItem_KlejonaAOA.Visible = False
            ButtonItem_SzytoKlejona.Visible = False
            ButtonItem_ZeszytowaAWA.Visible = False

            ButtonItem_KlejonaANA.RaiseClick()

        End If


        ' A third marker decides the IMPOZYCJONER tab. When it is absent, the tab is hidden and
        ' MULTI becomes active; when it is present, IMPOZYCJONER is clicked.
        If (InStr(_licenseType, (StringTable.LookupText(47044)), CompareMethod.Binary)) = 0 Then

            RibbonTabItem_IMPOZYCJONER.Visible = False
            RibbonTabItem_MULTI.RaiseClick()

        Else
            RibbonTabItem_IMPOZYCJONER.RaiseClick()

        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Values 1 to 4 of KolorInterfejsu apply a colour scheme by clicking its button; any other
        ' value keeps the designed scheme.
        If My.Settings.KolorInterfejsu = 1 Then
            buttonCzarny2014.RaiseClick()

        End If
        If My.Settings.KolorInterfejsu = 2 Then
            buttonBialy2014.RaiseClick()

        End If

        If My.Settings.KolorInterfejsu = 3 Then
            buttonSzary2014.RaiseClick()

        End If

        If My.Settings.KolorInterfejsu = 4 Then
            buttonCzarny2012.RaiseClick()

        End If


        ' ReDim without Preserve discards earlier contents. Width, selection and X-offset arrays
        ' get rows 0 to UsageRows; height, enabled and Y-offset arrays get rows 0 to UsageColumns.
        ' Each array has two columns, 0 and 1.
        ReDim ImpositionHelper.CellWidths(ImpositionHelper.UsageRows, 1)
        ReDim ImpositionHelper.CellHeights(ImpositionHelper.UsageColumns, 1)
        ReDim ImpositionHelper.CellSelectedFlags(ImpositionHelper.UsageRows, 1)
        ReDim ImpositionHelper.CellEnabledFlags(ImpositionHelper.UsageColumns, 1)


        ReDim ImpositionHelper.CellOffsetsX(ImpositionHelper.UsageRows, 1)
        ReDim ImpositionHelper.CellOffsetsY(ImpositionHelper.UsageColumns, 1)

        ' The loops start at 1, so row 0 keeps zero and False. The shared PageIndexB and
        ' PageIndexA serve as loop counters and are left one past the end. Example: UsageColumns =
        ' 4 leaves PageIndexB at 5, with heights in rows 1 to 4 taken from NUD_VNetto_i.
        For ImpositionHelper.PageIndexB = 1 To ImpositionHelper.UsageColumns
            ImpositionHelper.CellHeights(ImpositionHelper.PageIndexB, 1) = CSng(NUD_VNetto_i.Value)
            ImpositionHelper.CellHeights(ImpositionHelper.PageIndexB, 0) = CSng(NUD_VNetto_i.Value)
            ImpositionHelper.CellOffsetsY(ImpositionHelper.PageIndexB, 1) = 0
            ImpositionHelper.CellOffsetsY(ImpositionHelper.PageIndexB, 0) = 0
            ImpositionHelper.CellEnabledFlags(ImpositionHelper.PageIndexB, 1) = False
            ImpositionHelper.CellEnabledFlags(ImpositionHelper.PageIndexB, 0) = False
        Next
        For ImpositionHelper.PageIndexA = 1 To ImpositionHelper.UsageRows
            ImpositionHelper.CellWidths(ImpositionHelper.PageIndexA, 1) = CSng(NUD_HNetto_i.Value)
            ImpositionHelper.CellWidths(ImpositionHelper.PageIndexA, 0) = CSng(NUD_HNetto_i.Value)
            ImpositionHelper.CellOffsetsX(ImpositionHelper.PageIndexA, 1) = 0
            ImpositionHelper.CellOffsetsX(ImpositionHelper.PageIndexA, 0) = 0
            ImpositionHelper.CellSelectedFlags(ImpositionHelper.PageIndexA, 1) = False
            ImpositionHelper.CellSelectedFlags(ImpositionHelper.PageIndexA, 0) = False
        Next
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' The fold summaries are rebuilt from the arrays just filled, then both page numberings
        ' are redone.
        Podsumuj_skladke_I()
        Zmien_skladke_M()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        PrzenumerujI()
        PrzenumerujM()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' powodzenie turns True only here, after the main set-up and before the replayed clicks
        ' and imports below.
        powodzenie = True

        ' PerformClick on whichever rotation button is already checked reruns its handler, now
        ' with the loaded settings in place.
        If ButtonX_Obrot_0.Checked Then
            ButtonX_Obrot_0.PerformClick()
        End If

        If ButtonX_Obrot_90.Checked Then
            ButtonX_Obrot_90.PerformClick()
        End If

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The start-up flags are switched to their working values. Each panel is then expanded and
        ' collapsed once, ending collapsed, so any handlers tied to expansion changes run with the
        ' loaded state.
        ImpositionHelper.OutputIsPdf = True
        exp_PrzesunieciePolaZadruku_I.Expanded = True
        exp_PrzesunieciePolaZadruku_I.Expanded = False

        exp_KorektaPapieru_I.Expanded = True
        exp_KorektaPapieru_I.Expanded = False
        exp_OpcjeDodatkowe_I.Expanded = True
        exp_OpcjeDodatkowe_I.Expanded = False
        zmiana_kolorow = False
        ImpositionHelper.UseSpotColors = False


        ' RenderCtpMulti runs only when ValidatePageCount returns True; otherwise nothing is
        ' rendered.
        If Not PrintLayout.SheetLayout.ValidatePageCount() Then

        Else
            RenderCtpMulti()
        End If

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        Try
            ' The strips switch is flipped to its opposite and back so its change handlers run
            ' while its value ends where it started. After the first block the value is True, so
            ' exactly one of the two blocks flips it. Exceptions from the handlers are ignored.
            If Znaczniki_Paski.sb_PASKI.Value Then

                Znaczniki_Paski.sb_PASKI.Value = False
                Znaczniki_Paski.sb_PASKI.Value = True
            End If

        Catch exc As Exception

        End Try

        Try
            If Znaczniki_Paski.sb_PASKI.Value = False Then

                Znaczniki_Paski.sb_PASKI.Value = True
                Znaczniki_Paski.sb_PASKI.Value = False
            End If

        Catch exc As Exception

        End Try
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Both imports ignore any exception, so a missing or unreadable file leaves the loaded
        ' settings as they are. IsImporting is cleared after both imports have been tried.
        Try
            SettingsFileWriter.ImportPrimarySettings(SettingsFileWriter.BasePath + StringTable.LookupText(183398))
        Catch exc As Exception

        End Try

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        Try
            SettingsFileWriter.ImportSecondarySettings(SettingsFileWriter.BasePath + StringTable.LookupText(183438))
        Catch exc As Exception

        End Try

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsFileWriter.IsImporting = False

        ' StatusText picks which side item to click. A text matching none of the four clicks
        ' nothing, and an exception anywhere in the block falls back to itemTop.
        Try
            If SettingsFileWriter.StatusText = StringTable.LookupText(153158) Then
                itemLeft.RaiseClick()

            End If

            If SettingsFileWriter.StatusText = StringTable.LookupText(153112) Then
                itemRight.RaiseClick()
            End If
            If SettingsFileWriter.StatusText = StringTable.LookupText(153094) Then
                itemTop.RaiseClick()
            End If

            If SettingsFileWriter.StatusText = StringTable.LookupText(153134) Then
                itemBottom.RaiseClick()
            End If
        Catch ex As Exception
            itemTop.RaiseClick()

        End Try

        ' All three submenus are emptied first, so each load rebuilds them from the current paper
        ' list instead of appending to old entries.
        ButtonX3_WykonajImpozycje_I.ShowSubItems = True
        ButtonX3_WykonajImpozycje_I.SubItems.Clear()

        ButtonX3_WykonajImpozycje_M.ShowSubItems = True
        ButtonX3_WykonajImpozycje_M.SubItems.Clear()

        ButtonX3_WykonajImpozycje.ShowSubItems = True
        ButtonX3_WykonajImpozycje.SubItems.Clear()


        ' The arrays get upper bound (Count−2)×2, but the loop only uses indexes 0 to Count−2,
        ' which leaves out the last paper item. Example: Count = 5 gives arrays 0 to 6 and a loop
        ' over 0 to 3.
        Dim indeks As Integer = 0
        Dim l As Integer = 0
        ReDim itemy((CB_papier_cyfra.Items.Count - 2) * 2)
        ReDim itemm((CB_papier_cyfra.Items.Count - 2) * 2)
        ReDim itemi((CB_papier_cyfra.Items.Count - 2) * 2)

        ' Pass 1 builds the items in the size's own order and pass 2 with width and height
        ' swapped. Pass 2 overwrites the same array slots, but the pass 1 items are already in the
        ' submenus, so each submenu ends with 2×(Count−1) entries.
        For l = 1 To 2

            For indeks = 0 To (CB_papier_cyfra.Items.Count - 2)

                Dim list() As String
                ' The property whose name comes from the lookup is read late-bound and cast to a
                ' String array. Element 0 holds the size as "WxH", split on 'x', and element 2 is
                ' appended to the caption. Example: "320x450" gives "320" and "450".
                list = CType(CallByName(CB_papier_cyfra.Items.Item(indeks), StringTable.LookupText(183478), CallType.Get), String())

                Dim rozmiar1() As String = list(0).ToString.Split((New Char() {"x"c}))

                If l = 1 Then
                    ' Item names are the paper text plus the pass number, so both orientations get
                    ' distinct names. Only the first number goes through CInt, which rounds half
                    ' to even: "320.5" shows as 320, while the second number keeps its decimals.
                    itemy(indeks) = New DevComponents.DotNetBar.ButtonItem((CB_papier_cyfra.Items.Item(indeks)).ToString + l.ToString, (Messages.txtWykonajMontazNaArkuszu) + StringTable.LookupText(50800) + CStr(CInt(Val(rozmiar1(0)))) + (StringTable.LookupText(10634)) + CStr(Val(rozmiar1(1))) + (StringTable.LookupText(60246)) + list(2))
                    ' BeginGroup on index 0 starts a separated group, so each pass forms its own
                    ' group in every submenu.
                    If indeks = 0 Then
                        itemy(indeks).BeginGroup = True
                    Else
                        itemy(indeks).BeginGroup = False
                    End If
                    ' The symbol marks orientation: pass 1 uses one lookup symbol and pass 2
                    ' another.
                    itemy(indeks).Symbol = StringTable.LookupText(8822)

                    itemm(indeks) = New DevComponents.DotNetBar.ButtonItem((CB_papier_cyfra.Items.Item(indeks)).ToString + l.ToString, (Messages.txtWykonajMontazNaArkuszu) + StringTable.LookupText(50800) + CStr(CInt(Val(rozmiar1(0)))) + (StringTable.LookupText(10634)) + CStr(Val(rozmiar1(1))) + (StringTable.LookupText(60246)) + list(2))

                    If indeks = 0 Then
                        itemm(indeks).BeginGroup = True
                    Else
                        itemm(indeks).BeginGroup = False
                    End If
                    itemm(indeks).Symbol = StringTable.LookupText(8822)

                    itemi(indeks) = New DevComponents.DotNetBar.ButtonItem((CB_papier_cyfra.Items.Item(indeks)).ToString + l.ToString, (Messages.txtWykonajMontazNaArkuszu) + StringTable.LookupText(50800) + CStr(CInt(Val(rozmiar1(0)))) + (StringTable.LookupText(10634)) + CStr(Val(rozmiar1(1))) + (StringTable.LookupText(60246)) + list(2))
                    If indeks = 0 Then
                        itemi(indeks).BeginGroup = True
                    Else
                        itemi(indeks).BeginGroup = False
                    End If
                    itemi(indeks).Symbol = StringTable.LookupText(8822)
                Else
                    itemy(indeks) = New DevComponents.DotNetBar.ButtonItem((CB_papier_cyfra.Items.Item(indeks)).ToString + l.ToString, (Messages.txtWykonajMontazNaArkuszu) + StringTable.LookupText(50800) + CStr(CInt(Val(rozmiar1(1)))) + (StringTable.LookupText(10634)) + CStr(Val(rozmiar1(0))) + (StringTable.LookupText(60246)) + list(2))
                    If indeks = 0 Then
                        itemy(indeks).BeginGroup = True
                    Else
                        itemy(indeks).BeginGroup = False
                    End If
                    itemy(indeks).Symbol = StringTable.LookupText(8888)

                    itemm(indeks) = New DevComponents.DotNetBar.ButtonItem((CB_papier_cyfra.Items.Item(indeks)).ToString + l.ToString, (Messages.txtWykonajMontazNaArkuszu) + StringTable.LookupText(50800) + CStr(CInt(Val(rozmiar1(1)))) + (StringTable.LookupText(10634)) + CStr(Val(rozmiar1(0))) + (StringTable.LookupText(60246)) + list(2))
                    If indeks = 0 Then
                        itemm(indeks).BeginGroup = True
                    Else
                        itemm(indeks).BeginGroup = False
                    End If
                    itemm(indeks).Symbol = StringTable.LookupText(8888)

                    itemi(indeks) = New DevComponents.DotNetBar.ButtonItem((CB_papier_cyfra.Items.Item(indeks)).ToString + l.ToString, (Messages.txtWykonajMontazNaArkuszu) + StringTable.LookupText(50800) + CStr(CInt(Val(rozmiar1(1)))) + (StringTable.LookupText(10634)) + CStr(Val(rozmiar1(0))) + (StringTable.LookupText(60246)) + list(2))
                    If indeks = 0 Then
                        itemi(indeks).BeginGroup = True
                    Else
                        itemi(indeks).BeginGroup = False
                    End If
                    itemi(indeks).Symbol = StringTable.LookupText(8888)
                End If


                ' SymbolSize is set only on the main button's items; the other two sets keep the
                ' default size.
                itemy(indeks).SymbolSize = 12
                ' Items from all three menus and both passes share one handler, which receives the
                ' clicked item as sender.
                AddHandler itemy(indeks).Click, AddressOf SettingsFileWriter.OnPaperSizeChanged


                AddHandler itemm(indeks).Click, AddressOf SettingsFileWriter.OnPaperSizeChanged


                AddHandler itemi(indeks).Click, AddressOf SettingsFileWriter.OnPaperSizeChanged


                ButtonX3_WykonajImpozycje.SubItems.Add(itemy(indeks))
                ButtonX3_WykonajImpozycje_M.SubItems.Add(itemm(indeks))
                ButtonX3_WykonajImpozycje_I.SubItems.Add(itemi(indeks))

            Next

        Next

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' The submenus can be opened only when offset mode is off.
        ButtonX3_WykonajImpozycje_I.ShowSubItems = Not RB_TrybOffsetowy.Value
        ButtonX3_WykonajImpozycje_M.ShowSubItems = Not RB_TrybOffsetowy.Value
        ButtonX3_WykonajImpozycje.ShowSubItems = Not RB_TrybOffsetowy.Value
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The template button shows only when the first sheet cell contains a marker text and the
        ' file list has rows. Item(0, 0) needs at least one row and one column in DGW_Arkusze.
        If (InStr(CStr(DGW_Arkusze.Item(0, 0).Value), StringTable.LookupText(117188), CompareMethod.Binary)) > 0 And DGW_ListaPlikowI.RowCount > 0 Then
            btnWykonajSzablon.Visible = True
        Else
            btnWykonajSzablon.Visible = False
        End If

        ' The finishing-options panel title follows the offset switch, using its On or Off text.
        If (RB_TrybOffsetowy.Value) Then
            exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OnText

        End If

        If Not (RB_TrybOffsetowy.Value) Then
            exp_OpcjeWykonczeniowe.TitleText = RB_TrybOffsetowy.OffText

        End If


        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' LastOutputPath is cleared just before it is tested, so ButtonItem_ZapiszUstawienia
        ' always starts disabled.
        ImpositionHelper.LastOutputPath = ""
        If ImpositionHelper.LastOutputPath = "" Then
            ButtonItem_ZapiszUstawienia.Enabled = False
        End If
        ' MULTI is activated again, and the checked page-count button's handler is replayed there.
        RibbonTabItem_MULTI.RaiseClick()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        If ButtonX_2.Checked Then
            ButtonX_2.PerformClick()
        End If

        If ButtonX_4.Checked Then
            ButtonX_4.PerformClick()
        End If

        If ButtonX_8.Checked Then
            ButtonX_8.PerformClick()
        End If

        If ButtonX_12.Checked Then
            ButtonX_12.PerformClick()
        End If

        If ButtonX_16.Checked Then
            ButtonX_16.PerformClick()
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' When the third marker is present, IMPOZYCJONER becomes the active tab again, overriding
        ' the MULTI selection made above.
        If (InStr(_licenseType, (StringTable.LookupText(47044)), CompareMethod.Binary)) > 0 Then
            RibbonTabItem_IMPOZYCJONER.RaiseClick()

        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' Each checked size switch has its click replayed so its handler applies the loaded sizes.
        If (sb_PoleZadruku.Checked) Then
            sb_PoleZadruku.PerformClick()
        End If

        If (sb_PoleZadrukuChwyt.Checked) Then
            sb_PoleZadrukuChwyt.PerformClick()
        End If

        If (sb_RozmiarPlyty.Checked) Then
            sb_RozmiarPlyty.PerformClick()
        End If

        If (sb_RozmiarPapieru.Checked) Then
            sb_RozmiarPapieru.PerformClick()
        End If

        If (sb_RozmiarPapieruChwyt.Checked) Then
            sb_RozmiarPapieruChwyt.PerformClick()
        End If

        If (sb_RozmiarMakiety.Checked) Then
            sb_RozmiarMakiety.PerformClick()
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The default instance of Form_Opcje supplies the hide switch, and both impose buttons
        ' follow it together.
        If Form_Opcje.SB_Ukryj.Value = True Then
            ButtonX3_WykonajImpozycje_I.Visible = False
            ButtonX3_WykonajImpozycje_M.Visible = False
        Else
            ButtonX3_WykonajImpozycje_I.Visible = True
            ButtonX3_WykonajImpozycje_M.Visible = True
        End If
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' Fixed size and centring are applied before the splash closes and the form is shown.
        ' Focus then goes to the PDF load button.
        Me.Width = 1200
        Me.Height = 750
        Me.CenterToScreen()
        SplashScreen1.Close()
        Me.Show()

        Button_WczytajPDFa.Focus()


    End Sub

End Class
End Namespace
