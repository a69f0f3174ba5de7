' Event handlers of a wizard form that edit colour, text-element and file settings kept in
' parallel arrays, then redraw the preview through Narysuj_podglad(False, _previewIndex). The
' colour pickers pass one colour slot to Form_Kolor through shared ImpositionHelper fields and
' copy the values back only when the dialog returns OK. Menu items choose the current element or
' file slot by turning a property of the clicked item into an index. Later numeric edits write
' into the arrays at that index.
Imports DevComponents
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Imaging
Imports ceTe.DynamicPDF.Drawing
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.PageElements
Namespace Impozycjoner
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The slot at CurrentFillIndex goes out through static ImpositionHelper fields rather than
    ''' arguments, so these copies must come before ShowDialog and the copies back must come after
    ''' it.
    ''' </summary>
    Private Sub PickFillColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorWypelnienia.Click
        Imposition.ImpositionHelper.ScanCountA = BorderColorFirst(CurrentFillIndex)
        Imposition.ImpositionHelper.ScanCountC = BorderColorThird(CurrentFillIndex)
        Imposition.ImpositionHelper.ScanCountD = BorderColorFourth(CurrentFillIndex)
        Imposition.ImpositionHelper.ScanCountB = BorderColorSecond(CurrentFillIndex)
        Imposition.ImpositionHelper.ScanEnabled = IsShaded(CurrentFillIndex)
        Imposition.ImpositionHelper.ScanLabel = ColorName(CurrentFillIndex)
        Imposition.ImpositionHelper.ScanByteCode = ShadeLevel(CurrentFillIndex)
        My.Forms.Form_Kolor.ShowDialog()
        ' Any result other than OK leaves the arrays unchanged, but the preview below is still
        ' redrawn.
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            BorderColorFirst(CurrentFillIndex) = Imposition.ImpositionHelper.ScanCountA
            BorderColorThird(CurrentFillIndex) = Imposition.ImpositionHelper.ScanCountC
            BorderColorFourth(CurrentFillIndex) = Imposition.ImpositionHelper.ScanCountD
            BorderColorSecond(CurrentFillIndex) = Imposition.ImpositionHelper.ScanCountB
            IsShaded(CurrentFillIndex) = Imposition.ImpositionHelper.ScanEnabled
            ColorName(CurrentFillIndex) = Imposition.ImpositionHelper.ScanLabel
            ShadeLevel(CurrentFillIndex) = Imposition.ImpositionHelper.ScanByteCode
            ' The caption has two formats. Unshaded shows the four components in the order first,
            ' third, fourth, second. Shaded shows the colour name and shade level. Both take their
            ' prefix from the subitem whose key is a string-table prefix plus CurrentFillIndex, so
            ' that subitem must exist.
            If IsShaded(CurrentFillIndex) = False Then
                btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(Resources2.StringTable.LookupText(17160) & CurrentFillIndex).Text & Resources2.StringTable.LookupText(17168) & BorderColorFirst(CurrentFillIndex) & Resources2.StringTable.LookupText(10450) & BorderColorThird(CurrentFillIndex) & Resources2.StringTable.LookupText(10462) & BorderColorFourth(CurrentFillIndex) & Resources2.StringTable.LookupText(10474) & BorderColorSecond(CurrentFillIndex)
            End If
            If IsShaded(CurrentFillIndex) = True Then btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems(Resources2.StringTable.LookupText(17160) & CurrentFillIndex).Text & Resources2.StringTable.LookupText(17058) & ColorName(CurrentFillIndex) & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & ShadeLevel(CurrentFillIndex) & Resources2.StringTable.LookupText(17152)
        End If
        Narysuj_podglad(False, _previewIndex)
    End Sub
    ''' <summary>
    ''' This value is not stored in any array here; the change only triggers a redraw with the
    ''' control disabled.
    ''' </summary>
    Private Sub OnSideChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Boczek.ValueChanged
        ' The control stays disabled while the preview is drawn and is enabled again only if
        ' Narysuj_podglad returns normally.
        nud_Boczek.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_Boczek.Enabled = True
    End Sub
    Private Sub OnHeadChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Glowka.ValueChanged
        nud_Glowka.Enabled = False
        Narysuj_podglad(False, _previewIndex)
        nud_Glowka.Enabled = True
    End Sub
    Private Sub ShowElementSubItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ElementTekstowy.Click
        btn_ElementTekstowy.ShowSubItems = True
    End Sub
    ''' <summary>
    ''' Many tool and menu items share this handler; each item's identity, not its text, picks the
    ''' element.
    ''' </summary>
    Private Sub LoadElementSettings(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolItem2.Click, ToolItem1.Click, ToolItem4.Click, ToolItem7.Click, ToolItem8.Click, ToolItem6.Click, ToolItem10.Click, ExitMenuItem.Click, OptionsMenuItem.Click, HelpMenuItem.Click, AboutMenuItem.Click, MenuItem11.Click, MenuItem14.Click, MenuItem12.Click, MenuItem15.Click
        ' The property named by the string table is read late-bound and its prefix is removed, and
        ' Val parses the leading digits. A remainder of "3" gives element 3, and a remainder with
        ' no leading digits gives 0.
        _elementIndex = CInt(Val(CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString.Replace(Resources2.StringTable.LookupText(17138), "")))
        ' _elementIndex is set before the controls are loaded so that the ValueChanged handlers
        ' those assignments raise write back into the newly selected element, not the previous
        ' one.
        cb_NameFont.Text = _fonts(_elementIndex).Name
        btn_ElementTekstowy.Text = ElementItems(_elementIndex).Text
        ' Setting Value raises OnFontSizeChanged and a redraw. A stored value outside the
        ' control's Minimum/Maximum makes the assignment throw.
        nud_StopienPisma.Value = FontSizes(_elementIndex)
        nud_LP.Value = ElementOffsetsX(_elementIndex)
        nud_GD.Value = ElementOffsetsY(_elementIndex)
        ' Alignment codes 1 to 3 select left/centre/right, and the vertical codes select
        ' top/centre/bottom. Each PerformClick runs that button's own click handler, and any other
        ' code leaves the current buttons as they are.
        If _horizontalAligns(_elementIndex) = 1 Then btn_Left.PerformClick()
        If _horizontalAligns(_elementIndex) = 2 Then btn_CenterH.PerformClick()
        If _horizontalAligns(_elementIndex) = 3 Then btn_Right.PerformClick()
        If _verticalAligns(_elementIndex) = 1 Then btn_Top.PerformClick()
        If _verticalAligns(_elementIndex) = 2 Then btn_CenterV.PerformClick()
        If _verticalAligns(_elementIndex) = 3 Then btn_Bottom.PerformClick()
    End Sub
    ''' <summary>
    ''' Works like PickFillColor but always uses fixed slot 17 of the same colour arrays, and its
    ''' caption has no subitem prefix.
    ''' </summary>
    Private Sub PickBorderColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KolorRamki.Click
        Imposition.ImpositionHelper.ScanCountA = BorderColorFirst(17)
        Imposition.ImpositionHelper.ScanCountC = BorderColorThird(17)
        Imposition.ImpositionHelper.ScanCountD = BorderColorFourth(17)
        Imposition.ImpositionHelper.ScanCountB = BorderColorSecond(17)
        Imposition.ImpositionHelper.ScanEnabled = IsShaded(17)
        Imposition.ImpositionHelper.ScanLabel = ColorName(17)
        Imposition.ImpositionHelper.ScanByteCode = ShadeLevel(17)
        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            BorderColorFirst(17) = Imposition.ImpositionHelper.ScanCountA
            BorderColorThird(17) = Imposition.ImpositionHelper.ScanCountC
            BorderColorFourth(17) = Imposition.ImpositionHelper.ScanCountD
            BorderColorSecond(17) = Imposition.ImpositionHelper.ScanCountB
            IsShaded(17) = Imposition.ImpositionHelper.ScanEnabled
            ColorName(17) = Imposition.ImpositionHelper.ScanLabel
            ShadeLevel(17) = Imposition.ImpositionHelper.ScanByteCode
            If IsShaded(17) = False Then btn_KolorRamki.Text = Resources2.StringTable.LookupText(17146) & BorderColorFirst(17) & Resources2.StringTable.LookupText(10450) & BorderColorThird(17) & Resources2.StringTable.LookupText(10462) & BorderColorFourth(17) & Resources2.StringTable.LookupText(10474) & BorderColorSecond(17)
            If IsShaded(17) = True Then btn_KolorRamki.Text = ColorName(17) & Resources2.StringTable.LookupText(10580) & Messages.txtOdcien & Resources2.StringTable.LookupText(10486) & ShadeLevel(17) & Resources2.StringTable.LookupText(17152)
        End If
        Narysuj_podglad(False, _previewIndex)
    End Sub
    ''' <summary>
    ''' Derives _fileIndex the same way as the element handler, stripping a different prefix.
    ''' </summary>
    Private Sub UpdateFileButtonText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageWidthOneItem.Click, PageWidthTwoItem.Click, PageWidthThreeItem.Click
        _fileIndex = CInt(Val(CallByName(sender, Resources2.StringTable.LookupText(17238), CallType.Get).ToString.Replace(Resources2.StringTable.LookupText(17178), "")))
        ' An empty path shows the "no selection" message. Otherwise only the file name is shown,
        ' so "jobs\a.pdf" appears as "a.pdf".
        If _filePaths(_fileIndex) = "" Then ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(Resources2.StringTable.LookupText(17178) & _fileIndex).Text & Resources2.StringTable.LookupText(17058) & Messages.txtBrak_wyboru
        If _filePaths(_fileIndex) <> "" Then ButtonX_Otworz.Text = ButtonX_Otworz.SubItems(Resources2.StringTable.LookupText(17178) & _fileIndex).Text & Resources2.StringTable.LookupText(17058) & System.IO.Path.GetFileName(_filePaths(_fileIndex))
    End Sub
    Private Sub OnFontSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_StopienPisma.ValueChanged
        nud_StopienPisma.Enabled = False
        ' Convert.ToInt32 on a Decimal rounds half to even, so 10.5 is stored as 10 and 11.5 as
        ' 12.
        FontSizes(_elementIndex) = Convert.ToInt32(nud_StopienPisma.Value)
        Narysuj_podglad(False, _previewIndex)
        nud_StopienPisma.Enabled = True
    End Sub
    Private Sub OnHorizontalMarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_LP.ValueChanged
        nud_LP.Enabled = False
        ' Stored as Single into the current element's X offset; the Y handler below mirrors this
        ' for ElementOffsetsY.
        ElementOffsetsX(_elementIndex) = Convert.ToSingle(nud_LP.Value)
        Narysuj_podglad(False, _previewIndex)
        nud_LP.Enabled = True
    End Sub
    Private Sub OnVerticalMarginChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_GD.ValueChanged
        nud_GD.Enabled = False
        ElementOffsetsY(_elementIndex) = Convert.ToSingle(nud_GD.Value)
        Narysuj_podglad(False, _previewIndex)
        nud_GD.Enabled = True
    End Sub
End Class
End Namespace
