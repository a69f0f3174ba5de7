' These handlers on the main form save the default folding scheme and keep the four bleed inputs
' in step. Saving turns the checked binding button into a code and stores the selected scheme
' index under a key built from mode, signature size and that code. It then rewrites the whole
' PaperSizes collection to vvv.txt. The bleed handlers recalculate the layout through
' RecalculateLayout and call rysuj_ctp only while IsRegistered is False. A further handler passes
' the current grid row's file to the shell.
Imports System.IO.Path
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Math
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFRender4NET
Imports DevComponents
Imports O2S.Components
Imports System.Management

Imports O2S.Components.PDFRender4NET.IO
Imports O2S.Components.PDFRender4NET.Printing
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET.Graphics


Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' The checks run in order, so if several binding buttons are checked the last one wins. If
    ''' none is checked, BindingKind keeps its previous value.
    ''' </summary>
    Private Sub SaveDefaultScheme(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_ZapiszDomyslnySchematFalcowania.Click


        If ButtonItem_KlejonaAOA.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 1
        If ButtonItem_ZeszytowaAWA.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 2
        If ButtonItem_SzytoKlejona.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 3
        If ButtonItem_KlejonaANA.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 4
        If ButtonItem_StronyPowielone.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 5
        If ButtonItem_ZeszytowaANA.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 6
        If ButtonItem_KartyPowielone.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 7
        If ButtonItem_KartyPowieloneK.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 8
        If ButtonItem_SzytoKlejonaCyfra.Checked Then SettingsExport.SettingsFileWriter.BindingKind = 9

        ' The key joins mode name, signature size and binding code as SheetLayout looks it up. The
        ' old entry is removed first so the Add below does not meet an existing key.
        SettingsExport.SettingsFileWriter.PaperSizes.Remove(Imposition.ImpositionHelper.ModeName & Resources2.StringTable.LookupText(17046) & CStr(PrintLayout.SheetLayout.SignatureSize) & Resources2.StringTable.LookupText(17046) & CStr(SettingsExport.SettingsFileWriter.BindingKind))
        ' The value stored is the combo box's selected index as a string, not the scheme text. So
        ' with SignatureSize 16 and BindingKind 3, that key maps to something like "2".
        SettingsExport.SettingsFileWriter.PaperSizes.Add(Imposition.ImpositionHelper.ModeName & Resources2.StringTable.LookupText(17046) & CStr(PrintLayout.SheetLayout.SignatureSize) & Resources2.StringTable.LookupText(17046) & CStr(SettingsExport.SettingsFileWriter.BindingKind), CStr(CBox_SchematFalcowania.SelectedIndex))
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The file is fully rewritten from the in-memory collection on each save, so any entry
            ' not in PaperSizes is dropped from it.
            Dim sw As New IO.StreamWriter(SettingsExport.SettingsFileWriter.BasePath & "\vvv.txt")
            ' The entry count is written before the "key value" pairs, as LoadPaperSizes2 reads them.
            sw.WriteLine(SettingsExport.SettingsFileWriter.PaperSizes.Count)
            For Each para As KeyValuePair(Of String, String) In SettingsExport.SettingsFileWriter.PaperSizes
                ' Each line is the key, one space, then the value, so the value is always the text
                ' after the last space.
                sw.WriteLine(para.Key & " " & para.Value)
            Next
            sw.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' The PaperSizes entry was changed before the Try, so after a write failure memory and
            ' file disagree until the next successful save.
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtDomyslneSchematyFalcowania, Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try

    End Sub

    Private Sub HandleEqualBleedsChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles ChB_SpadyRowne_i.CheckedChanged
        ' In single-cut mode the box does not toggle or fill the other three bleeds, and only the
        ' redraw check below runs.
        If Imposition.ImpositionHelper.SingleCutMode = False Then

            If ChB_SpadyRowne_i.Checked Then
                NUD_Sd_i.Enabled = False
                NUD_Sg_i.Enabled = False
                NUD_Sp_i.Enabled = False
                Label_Gorny_i.Enabled = False
                Label_Dolny_i.Enabled = False
                LabelItemPS.Enabled = False
                ' Setting these values fires their ValueChanged handlers, but they see the box
                ' checked and skip their own recalculation. The one call below therefore covers
                ' all three.
                NUD_Sd_i.Value = NUD_Sl_i.Value
                NUD_Sg_i.Value = NUD_Sl_i.Value
                NUD_Sp_i.Value = NUD_Sl_i.Value
                SettingsExport.SettingsFileWriter.RecalculateLayout()
            Else
                NUD_Sd_i.Enabled = True
                NUD_Sg_i.Enabled = True
                NUD_Sp_i.Enabled = True
                Label_Gorny_i.Enabled = True
                Label_Dolny_i.Enabled = True
                LabelItemPS.Enabled = True
                ' Turning equal bleeds off keeps the copied values and only re-enables the inputs.
                SettingsExport.SettingsFileWriter.RecalculateLayout()
            End If
        End If
        ' Redrawing here depends on PDF output as well as IsRegistered, unlike the value handlers,
        ' which check IsRegistered alone.
        If Imposition.ImpositionHelper.OutputIsPdf And SettingsExport.SettingsFileWriter.IsRegistered = False Then
            rysuj_ctp()
        End If
    End Sub

    Private Sub SyncEqualBleedsValues(sender As Object, e As System.EventArgs) Handles NUD_Sl_i.ValueChanged
        If ChB_SpadyRowne_i.Checked Then
            ' IsRegistered is raised while the three copies are made and then lowered, so it is
            ' False when the check below runs. Whatever value it had on entry is lost whenever the
            ' box is checked.
            SettingsExport.SettingsFileWriter.IsRegistered = True
            NUD_Sg_i.Value = NUD_Sl_i.Value
            NUD_Sd_i.Value = NUD_Sl_i.Value
            NUD_Sp_i.Value = NUD_Sl_i.Value
            NUD_Sg_i.Enabled = False
            NUD_Sd_i.Enabled = False
            NUD_Sp_i.Enabled = False
            SettingsExport.SettingsFileWriter.IsRegistered = False
        End If

        ' Unlike the other three bleed handlers, this one recalculates and may redraw even in
        ' single-cut mode or with equal bleeds off.
        SettingsExport.SettingsFileWriter.RecalculateLayout()
        If SettingsExport.SettingsFileWriter.IsRegistered = False Then
            rysuj_ctp()
        End If
    End Sub

    Private Sub RedrawAfterSettingChange(sender As System.Object, e As System.EventArgs) Handles NUD_Sp_i.ValueChanged
        If Imposition.ImpositionHelper.SingleCutMode = False Then

            ' With equal bleeds on, this value was just copied from NUD_Sl_i, whose handler
            ' recalculates and redraws itself. Repeating the work here would only duplicate it.
            If ChB_SpadyRowne_i.Checked = False Then
                SettingsExport.SettingsFileWriter.RecalculateLayout()
            End If

            If ChB_SpadyRowne_i.Checked = False And SettingsExport.SettingsFileWriter.IsRegistered = False Then
                rysuj_ctp()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the NUD_Sp_i handler, applied to NUD_Sg_i.
    ''' </summary>
    Private Sub RedrawAfterOffsetChange(sender As System.Object, e As System.EventArgs) Handles NUD_Sg_i.ValueChanged
        If Imposition.ImpositionHelper.SingleCutMode = False Then

            If ChB_SpadyRowne_i.Checked = False Then
                SettingsExport.SettingsFileWriter.RecalculateLayout()
            End If

            If ChB_SpadyRowne_i.Checked = False And SettingsExport.SettingsFileWriter.IsRegistered = False Then
                rysuj_ctp()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the NUD_Sp_i handler, applied to NUD_Sd_i.
    ''' </summary>
    Private Sub RedrawAfterValueChange(sender As System.Object, e As System.EventArgs) Handles NUD_Sd_i.ValueChanged
        If Imposition.ImpositionHelper.SingleCutMode = False Then

            If ChB_SpadyRowne_i.Checked = False Then
                SettingsExport.SettingsFileWriter.RecalculateLayout()
            End If

            If ChB_SpadyRowne_i.Checked = False And SettingsExport.SettingsFileWriter.IsRegistered = False Then
                rysuj_ctp()
            End If
        End If
    End Sub

    Private Sub OpenSelectedRowFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_OtworzAcrobat.Click
        Dim startInfo As New ProcessStartInfo()
        startInfo.Verb = "Open"
        startInfo.WindowStyle = ProcessWindowStyle.Normal
        startInfo.UseShellExecute = True
        Try
            ' Column 6 of the current row is handed straight to the shell, which opens it with its
            ' associated program. A missing row, an empty cell or an unopenable file all end in
            ' the catch below.
            Process.Start(tabela(6, tabela.CurrentRow.Index).Value)
        Catch ex As Exception

            ' The message shows PageTotalA, not the index of the row that failed to open.
            SettingsExport.SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " nr " & CStr(Imposition.ImpositionHelper.PageTotalA) & Resources2.StringTable.LookupText(50726) & Messages.txtBlad_wyswietlania1,
                         Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
        End Try
    End Sub

End Class
End Namespace
