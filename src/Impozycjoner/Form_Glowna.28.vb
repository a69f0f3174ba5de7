' Runs the main form's startup and its reset to an empty job. On Shown it warns about the trial
' when the program is not activated, takes a file path from the activation data, raises and saves
' a launch counter, and seeds the shared spacing values from the rotation choice. If the path ends
' in ".Impozycjoner", it then loads that file. The new-imposition handler and UstawDomyslneUklady
' reset each visible ribbon tab the same way: they select the tab, click buttons back to defaults,
' refill the per-row and per-column arrays in ImpositionHelper, clear the file list, and import a
' layout file from BasePath. Any error from that import is ignored. Flags on SettingsFileWriter
' and zmiana_kolorow are set before the simulated clicks and reset after them.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices.RegistrationServices
Imports System.Drawing.Drawing2D
Imports ceTe.DynamicPDF.Conversion
Imports ceTe.DynamicPDF
Imports Microsoft.VisualBasic
Imports System.Management
Imports System.Security.Cryptography

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Zmienne ogólne"

#End Region

#Region "Form Events"

    Private Sub HandleShown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim dniA, dniU As Integer
        ' Both day counts are read before UpdateUsage runs. Subtraction binds tighter than "&", so
        ' with 30 trial days and 12 used days the message shows "Pozostało: 18 dni".
        dniA = Licensing.LicenseManager.GetTrialDays()
        dniU = Licensing.LicenseManager.GetUsedDays()
        Licensing.LicenseManager.UpdateUsage()

        If Licensing.LicenseManager.IsActivated() = False Then
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtKoniec_trial1 + "Pozostało: " & dniA - dniU & " dni" + Messages.txtKoniec_trial2, Messages.txtKomunikat, "OK", "", "", "i"c)
        End If

        ProgressBar.Width = Bar2.Width

        ' Each activation entry is parsed as a Uri and turned into a local path. Every entry
        ' overwrites fileNameRun, so the last one wins, and fileNameRun keeps its earlier value
        ' when there are no entries.
        If Not IsNothing(AppDomain.CurrentDomain.SetupInformation.ActivationArguments) Then
            If Not IsNothing(AppDomain.CurrentDomain.SetupInformation.ActivationArguments.ActivationData) Then
                If Not IsNothing(AppDomain.CurrentDomain.SetupInformation.ActivationArguments.ActivationData.Length) Then
                    For i As Integer = 0 To (AppDomain.CurrentDomain.SetupInformation.ActivationArguments.ActivationData.Length - 1) Step 1
                        Dim uri As New Uri(AppDomain.CurrentDomain.SetupInformation.ActivationArguments.ActivationData(i))
                        fileNameRun = uri.LocalPath.ToString()
                    Next
                End If
            End If
        End If

        ' The counter is saved at once, so this launch is counted even if a later step throws. The
        ' second counter shown in the label is only read here.
        My.Settings.LicznikUruchomien = My.Settings.LicznikUruchomien + 1
        My.Settings.Save()
        Form_OProgramie.Lable_LU.Text = Messages.txtLicznik_uruchomien & ": " & My.Settings.LicznikUruchomien & ", " & My.Settings.LicznikUruchomienBezInternetu

        ' At rotation 0, the horizontal net value goes to SpacingC and the vertical one to
        ' SpacingD; any other rotation swaps them. For example, H=3 and V=5 give C=3 and D=5
        ' unrotated, but C=5 and D=3 when rotated.
        If ButtonX_Obrot_0.Checked = True Then
            Imposition.ImpositionHelper.SpacingC = CType(NUD_HNetto_i.Value, Single)
            Imposition.ImpositionHelper.SpacingD = CType(NUD_VNetto_i.Value, Single)
        Else
            Imposition.ImpositionHelper.SpacingC = CType(NUD_VNetto_i.Value, Single)
            Imposition.ImpositionHelper.SpacingD = CType(NUD_HNetto_i.Value, Single)
        End If

        ' This is repeated after the settings file loads, so the panel ends 95 pixels above the
        ' bottom whatever the load did to it.
        SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95

        If fileNameRun <> "" Then
            If Path.GetExtension(fileNameRun) = ".Impozycjoner" Then
                WczytajUstawieniaFull(fileNameRun)
                SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
            End If
        End If
    End Sub


    ''' <summary>
    ''' Resets each visible tab to its default layout. Both tab blocks run when both tabs are
    ''' visible, and the MULTI block runs second.
    ''' </summary>
    Private Sub UstawDomyslneUklady()
        If RibbonTabItem_IMPOZYCJONER.Visible = True Then
            RibbonTabItem_IMPOZYCJONER.RaiseClick()

            zmiana_kolorow = True

            SettingsExport.SettingsFileWriter.DisplayName = My.Application.Info.Version.Major
            SettingsExport.SettingsFileWriter.ProductName = My.Application.Info.Version.Minor
            SettingsExport.SettingsFileWriter.IsRegistered = True

            NUD_UzytkiKolumny.Value = 1
            NUD_UzytkiWiersze.Value = 1

            ButtonX_Obrot_0.PerformClick()
            ButtonX_Jednostronny.PerformClick()

            ' The loop variables are shared fields, so after each loop PageIndexA holds
            ' UsageRows+1 and PageIndexB holds UsageColumns+1. If a count is below 1, that loop
            ' does nothing. Both second-dimension slots, 0 and 1, get the same value.
            For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
                Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = Imposition.ImpositionHelper.SpacingC
                Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) = Imposition.ImpositionHelper.SpacingC
                Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = False
                Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = False
                Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = 0.0F
                Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 0) = 0.0F
            Next

            For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
                Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = Imposition.ImpositionHelper.SpacingD
                Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 0) = Imposition.ImpositionHelper.SpacingD
                Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 1) = False
                Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 0) = False
                Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 1) = 0.0F
                Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 0) = 0.0F
            Next

            Imposition.ImpositionHelper.ImpositionTitle = ""

            SettingsExport.SettingsFileWriter.IsRegistered = False
            DGW_ListaPlikowI.RowCount = 0
            PrzenumerujI()
            Aktualizuj_po_zmianie_TSDI(True)

            Try
                ' A missing or unreadable layout file is ignored, so the defaults set above stay
                ' in force.
                SettingsExport.SettingsFileWriter.ImportPrimarySettings(SettingsExport.SettingsFileWriter.BasePath + "\LayoutImpozycjoner.TaltelioImpozycjoner")
            Catch ex As Exception

            End Try

            ' Single-sided mode is clicked again after the import, so it is the last setting
            ' applied.
            ButtonX_Jednostronny.PerformClick()

        End If

        If RibbonTabItem_MULTI.Visible = True Then
            RibbonTabItem_MULTI.RaiseClick()

            ButtonX_2.PerformClick()

            Imposition.ImpositionHelper.DocTitle = ""
            SettingsExport.SettingsFileWriter.IsRegistered = False
            DGW_ListaPlikowM.RowCount = 0
            Aktualizuj_po_zmianie_TSDI(True)

            PrzenumerujM()

            Try
                SettingsExport.SettingsFileWriter.ImportSecondarySettings(SettingsExport.SettingsFileWriter.BasePath + "\LayoutMulti.TaltelioMulti")
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Resets every visible tab to a new job. klikniety_multi records which tab was checked
    ''' beforehand, because each RaiseClick below switches tabs. The tab is restored at the end of
    ''' the Impozycjoner block when MULTI was checked, and at the end of the MULTI block when it was
    ''' not.
    ''' </summary>
    Private Sub ButtonItem_NowaImpozycja_Click(sender As Object, e As EventArgs) Handles ButtonItem_NowaImpozycja.Click
        Dim klikniety_multi As Boolean = False

        If RibbonTabItem_IMPOZYCJONER.Checked = True Then klikniety_multi = False
        If RibbonTabItem_MULTI.Checked = True Then klikniety_multi = True

        ' The ribbon collapses and TLP and CP are shown for the whole reset. The final lines undo
        ' these changes in reverse.
        RibbonControl1.Expanded = False
        TLP.Visible = True
        TLP.Dock = DockStyle.Fill
        CP.Visible = True
        CP.IsRunning = True

        exp_OpcjeWykonczeniowe.Expanded = False

        If RibbonTabItem_IMPOZYCJONER.Visible = True Then

            RibbonTabItem_IMPOZYCJONER.RaiseClick()

            zmiana_kolorow = True

            SettingsExport.SettingsFileWriter.DisplayName = My.Application.Info.Version.Major
            SettingsExport.SettingsFileWriter.ProductName = My.Application.Info.Version.Minor

            ' ButtonX_CO is clicked twice while zmiana_kolorow is True, and the flag is cleared
            ' right after.
            ButtonX_CO.PerformClick()
            ButtonX_CO.PerformClick()

            zmiana_kolorow = False

            SettingsExport.SettingsFileWriter.IsRegistered = True

            NUD_UzytkiKolumny.Value = 1
            NUD_UzytkiWiersze.Value = 1

            ButtonX_Obrot_0.PerformClick()
            ButtonX_Jednostronny.PerformClick()

            For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
                Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = Imposition.ImpositionHelper.SpacingC
                Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) = Imposition.ImpositionHelper.SpacingC
                Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = False
                Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = False
                Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = 0.0F
                Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 0) = 0.0F
            Next

            For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
                Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = Imposition.ImpositionHelper.SpacingD
                Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 0) = Imposition.ImpositionHelper.SpacingD
                Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 1) = False
                Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 0) = False
                Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 1) = 0.0F
                Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 0) = 0.0F
            Next

            Imposition.ImpositionHelper.ImpositionTitle = ""

            SettingsExport.SettingsFileWriter.IsRegistered = False
            DGW_ListaPlikowI.RowCount = 0
            PrzenumerujI()
            Aktualizuj_po_zmianie_TSDI(True)


            ' The user is asked only when at least one of the four odd or even page offsets is
            ' nonzero. Only a dialog result of 1 clears the offsets and sb_OstatniaScinka.
            If DI_X_Nieparzysta.Value <> 0 Or DI_Y_Nieparzysta.Value <> 0 Or DI_X_Parzysta.Value <> 0 Or DI_Y_Parzysta.Value <> 0 Then
                If SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtWyzerowac_przesuniecia, Messages.txtKomunikat, Messages.txtTak, Messages.txtNie, "", "?"c) = 1 Then
                    sb_OstatniaScinka.Value = False
                    DI_X_Nieparzysta.Value = 0
                    DI_Y_Nieparzysta.Value = 0
                    DI_X_Parzysta.Value = 0
                    DI_Y_Parzysta.Value = 0
                End If
            End If

            Try
                SettingsExport.SettingsFileWriter.ImportPrimarySettings(SettingsExport.SettingsFileWriter.BasePath + "\LayoutImpozycjoner.TaltelioImpozycjoner")
            Catch ex As Exception

            End Try

            ButtonX_Jednostronny.PerformClick()

            ' The MULTI block below clicks its own tab again, so the tab chosen here is overridden
            ' when MULTI is visible.
            If klikniety_multi = True Then RibbonTabItem_MULTI.RaiseClick()

        End If


        If RibbonTabItem_MULTI.Visible = True Then
            RibbonTabItem_MULTI.RaiseClick()

            ButtonX_2.PerformClick()

            Imposition.ImpositionHelper.DocTitle = ""
            SettingsExport.SettingsFileWriter.IsRegistered = False
            DGW_ListaPlikowM.RowCount = 0
            Aktualizuj_po_zmianie_TSDI(True)

            PrzenumerujM()

            Try
                SettingsExport.SettingsFileWriter.ImportSecondarySettings(SettingsExport.SettingsFileWriter.BasePath + "\LayoutMulti.TaltelioMulti")
            Catch ex As Exception

            End Try

            ' The redraw happens only when ValidatePageCount accepts the current page count.
            If PrintLayout.SheetLayout.ValidatePageCount() Then
                rysuj_ctp()
            End If

            SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
            If klikniety_multi = False Then RibbonTabItem_IMPOZYCJONER.RaiseClick()

        End If

        ' The path is cleared just before the title is built, so each title branch below uses the
        ' form without a file name. The Save button ends up disabled.
        Imposition.ImpositionHelper.LastOutputPath = ""
        ' The ".NP" and ".PN" modes build the same title. Any other mode leaves the title
        ' unchanged. With CreatorText "210" and ProducerText "297", the title ends in "210x297".
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = ".NP" Then
            If Imposition.ImpositionHelper.LastOutputPath = "" Then RibbonControl1.TitleText = Messages.txtRozmiar_pola_zadruku & "Pozostało: " & Imposition.ImpositionHelper.CreatorText & "x" & Imposition.ImpositionHelper.ProducerText
            If Imposition.ImpositionHelper.LastOutputPath <> "" Then RibbonControl1.TitleText = Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.LastOutputPath) & " - " & Messages.txtRozmiar_pola_zadruku & "Pozostało: " & Imposition.ImpositionHelper.CreatorText & "x" & Imposition.ImpositionHelper.ProducerText
        End If

        If SettingsExport.SettingsFileWriter.CurrentOpenMode = ".PN" Then
            If Imposition.ImpositionHelper.LastOutputPath = "" Then RibbonControl1.TitleText = Messages.txtRozmiar_pola_zadruku & "Pozostało: " & Imposition.ImpositionHelper.CreatorText & "x" & Imposition.ImpositionHelper.ProducerText
            If Imposition.ImpositionHelper.LastOutputPath <> "" Then RibbonControl1.TitleText = Path.GetFileNameWithoutExtension(Imposition.ImpositionHelper.LastOutputPath) & " - " & Messages.txtRozmiar_pola_zadruku & "Pozostało: " & Imposition.ImpositionHelper.CreatorText & "x" & Imposition.ImpositionHelper.ProducerText
        End If

        zmiana_kolorow = False

        ' Plain Save needs a known output path, while Save As is always enabled.
        If Imposition.ImpositionHelper.LastOutputPath <> "" Then
            ButtonItem_ZapiszUstawienia.Enabled = True
        Else
            ButtonItem_ZapiszUstawienia.Enabled = False
        End If
        ButtonItem_ZapiszUstawieniaJako.Enabled = True

        LabelX_Status.Text = ""

        RibbonControl1.Expanded = True
        CP.IsRunning = False
        CP.Visible = False
        TLP.Visible = False
        TLP.Dock = DockStyle.None

    End Sub

#End Region

#Region "Funkcje i Procedury"

    ''' <summary>
    ''' Loads a settings document through LoadDocument. Only on success does it set the PDF output
    ''' flag, clear IsRegistered and UseSpotColors, copy the version numbers, and set ReverseOrder
    ''' while IsImporting is True.
    ''' </summary>
    Public Sub WczytajUstawieniaFull(ByVal NazwaPlikuUstawien As String)

        Dim prawidlowy_plik As Boolean = False

        prawidlowy_plik = LoadDocument(NazwaPlikuUstawien)
        If prawidlowy_plik = True Then

            Imposition.ImpositionHelper.OutputIsPdf = True

            SettingsExport.SettingsFileWriter.IsRegistered = False
            Imposition.ImpositionHelper.UseSpotColors = False

            SettingsExport.SettingsFileWriter.DisplayName = My.Application.Info.Version.Major
            SettingsExport.SettingsFileWriter.ProductName = My.Application.Info.Version.Minor

            SettingsExport.SettingsFileWriter.IsImporting = True

            Imposition.ImpositionHelper.ReverseOrder = True

            SettingsExport.SettingsFileWriter.IsImporting = False
        End If


        ' IsImporting is cleared whether or not the file loaded.
        SettingsExport.SettingsFileWriter.IsImporting = False

        ' The Save button follows whatever LastOutputPath holds after the load attempt.
        If Imposition.ImpositionHelper.LastOutputPath <> "" Then
            ButtonItem_ZapiszUstawienia.Enabled = True
        Else
            ButtonItem_ZapiszUstawienia.Enabled = False
        End If

    End Sub

#End Region

End Class
End Namespace
