' Re-applies the form's colour theme from two saved settings: KolorInterfejsu picks one of four
' background and foreground schemes, and Zestaw picks one of two accent sets (Color1 or Color2)
' for the progress bar, buttons, menus, grids and expandable panels. The method sets the form
' colours first, then calls ApplyTransparentTheme, then overrides individual controls. Because of
' that order, any property set after the call replaces whatever that call applied to the same
' property. Panel colours are chosen from each panel's Expanded state at the moment of the call,
' so they only match the panels' current layout when the method is run. It finishes by restoring
' the red warning label, invalidating the form, calling Przenumeruj and leaving focus on the
' table.
Imports O2S.Components.PDFView4NET.Documents
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFView4NET

Imports ceTe.DynamicPDF
Imports System.Drawing.Text
Imports Impozycjoner
Imports System.Security.Policy
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices
Imports System.Management
Imports System.Drawing

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Deklaracje zmiennych"

#End Region

    ''' <summary>
    ''' Reads My.Settings each time it runs and only assigns properties, so it can be called
    ''' repeatedly, for example after a setting changes, without building anything up.
    ''' </summary>
    Public Sub ZamienKoloryInterfejsu()

        ' Values other than 1 to 4 match no Case and leave the form's BackColor and ForeColor as
        ' they were. Cases 2 and 4 give identical form colours here and differ only in the second
        ' Select below.
        Select Case My.Settings.KolorInterfejsu
            Case 1
                '// tło tryb ciemny win10
                Me.BackColor = ColorBlack
                Me.ForeColor = ColorWhite

            Case 2
                '// Tło tryb jasny win10, ciemny visual 2012,
                Me.BackColor = ColorWhite
                Me.ForeColor = ColorBlack

            Case 3
                '// tło szary visual 2012,2013
                Me.BackColor = ColorSilver

                Me.ForeColor = ColorBlack

            Case 4
                Me.BackColor = ColorWhite
                Me.ForeColor = ColorBlack

        End Select

        ' Runs after the form colours are set and before the per-control overrides. Me.BackColor,
        ' which is read further down for the grid and collapsed panels, is whatever value it holds
        ' after this call returns.
        SettingsExport.SettingsFileWriter.ApplyTransparentTheme(Me)

        ' Same four cases as above, now for individual controls. Only case 4 mixes colours, with a
        ' black progress bar and Bar1 around a white grid. It is also the only case that leaves
        ' btn_Dodatkowe unchecked and gives it a black hot colour.
        Select Case My.Settings.KolorInterfejsu
            Case 1
                ProgressBar.BackStyle.BackColor = ColorBlack
                Me.DataGridView_Skladka_M.BackgroundColor = ColorBlack
                Me.Bar1.BackColor = ColorBlack
                Me.LabelX_Status.ForeColor = ColorWhite
                Me.Label_nazwa.ForeColor = ColorWhite
                Me.btn_Dodatkowe.ForeColor = ColorWhite
                Me.btn_Dodatkowe.HotForeColor = ColorWhite
                Me.btn_Dodatkowe.Checked = True

            ' In this case the button text stays white while the surrounding labels switch to
            ' black, so the button's own ColorTable or background determines whether the text is
            ' readable.
            Case 2
                '// Kolor zakladek dark office2013, 2003.
                ProgressBar.BackStyle.BackColor = ColorWhite
                Me.DataGridView_Skladka_M.BackgroundColor = ColorWhite
                Me.Bar1.BackColor = ColorWhite
                Me.LabelX_Status.ForeColor = ColorBlack
                Me.Label_nazwa.ForeColor = ColorBlack
                Me.btn_Dodatkowe.ForeColor = ColorWhite
                Me.btn_Dodatkowe.HotForeColor = ColorWhite
                Me.btn_Dodatkowe.Checked = True

            Case 3
                ProgressBar.BackStyle.BackColor = ColorSilver
                Me.DataGridView_Skladka_M.BackgroundColor = ColorSilver
                Me.Bar1.BackColor = ColorSilver
                Me.LabelX_Status.ForeColor = ColorBlack
                Me.Label_nazwa.ForeColor = ColorBlack
                Me.btn_Dodatkowe.ForeColor = ColorWhite
                Me.btn_Dodatkowe.HotForeColor = ColorWhite
                Me.btn_Dodatkowe.Checked = True

            Case 4
                ProgressBar.BackStyle.BackColor = ColorBlack
                Me.DataGridView_Skladka_M.BackgroundColor = ColorWhite
                Me.Bar1.BackColor = ColorBlack
                Me.LabelX_Status.ForeColor = ColorWhite
                Me.Label_nazwa.ForeColor = ColorWhite
                Me.btn_Dodatkowe.ForeColor = ColorWhite
                Me.btn_Dodatkowe.HotForeColor = ColorBlack
                Me.btn_Dodatkowe.Checked = False

        End Select

        ' Applied unconditionally, so this button stays orange with a transparent background under
        ' every KolorInterfejsu and Zestaw combination.
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.BackColor = System.Drawing.Color.Transparent

        '// Zmiana koloru progressBar.
        If My.Settings.Zestaw = 2 Then
            ' Each Zestaw block below uses two separate If tests, so any value other than 1 or 2
            ' leaves that property unchanged from its previous value.
            ProgressBar.ChunkColor = Color2
        End If
        If My.Settings.Zestaw = 1 Then
            ProgressBar.ChunkColor = Color1
        End If

        '// Zmiana koloru przycisk "PDF".
        If My.Settings.Zestaw = 2 Then
            ' Zestaw 2 pairs the Flat button style with Color2 throughout the method, and Zestaw 1
            ' pairs Office2010 with Color1.
            Me.Button_WczytajPDF.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        End If
        If My.Settings.Zestaw = 1 Then
            Me.Button_WczytajPDF.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        End If

        '// Zmiana koloru przycisków RadioButton.
        If My.Settings.Zestaw = 1 Then
            ' Unlike the other blocks, this uses Else, so every Zestaw value except 1 falls into
            ' the Color2 branch. For example, Zestaw = 3 gives RB_TrybOffsetowy Color2 with black
            ' text, while the menus below keep their earlier ColorTable.
            Me.RB_TrybOffsetowy.OffBackColor = Color1
            Me.RB_TrybOffsetowy.OnBackColor = Color1
            Me.RB_TrybOffsetowy.OffTextColor = System.Drawing.Color.White
            Me.RB_TrybOffsetowy.OnTextColor = System.Drawing.Color.White

        Else

            Me.RB_TrybOffsetowy.OffBackColor = Color2
            Me.RB_TrybOffsetowy.OnBackColor = Color2
            Me.RB_TrybOffsetowy.OffTextColor = System.Drawing.Color.Black
            Me.RB_TrybOffsetowy.OnTextColor = System.Drawing.Color.Black
        End If

#Region "Menu tabela"
        '// Menu tabela
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.MenuPK_TabelaStron.SubItems
            ' For Each converts every entry in SubItems to ButtonItem, so a sub-item of any other
            ' type raises InvalidCastException here and stops the rest of the method. The same
            ' holds for every loop below.
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next


        ' Same Flat/Office2010 switch, applied to the selection sub-menu of the page table menu.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.Item_Zaznacz.SubItems
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

        '// Menu tabela.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.Item_Usun.SubItems
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

        ' Covers the insert sub-menu. Together with the delete sub-menu above, this gives all four
        ' table menus the same button style.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.Item_Wstaw.SubItems
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

#End Region

#Region "Wstaw formaty standardowe"

        '// Wstaw formaty standardowe.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.ItemContainer3.SubItems
            ' Standard-format insert buttons follow the same rule; an unrecognised Zestaw leaves
            ' them unstyled by this method.
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

#End Region

#Region "Impozycjoner"
        '// Impozycjoner.

        For Each element As DevComponents.DotNetBar.ButtonItem In Me.MenuPK_Impozycjoner.SubItems
            ' Entries of the imposition context menu follow the same Zestaw rule.
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

#End Region

#Region "Wyrównaj Obszar Brutto"
        '// Wyrównaj Obszar Brutto.

        For Each element As DevComponents.DotNetBar.ButtonItem In Me.WyrównajObszarBrutto.SubItems
            ' The gross-area alignment sub-items follow the same Zestaw rule.
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

#End Region

#Region "buttonChangeStyle, Arkusze, Dodatkowe."
        '//  buttonChangeStyle, Arkusze, Dodatkowe.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.buttonChangeStyle.SubItems
            ' Restyles the entries of the style-change menu itself, not only the other controls.
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

        ' The one-sided button's dropdown entries get the same treatment.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.ButtonX_Jednostronny.SubItems
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

        ' btn_Dodatkowe had its colours and Checked state set in the second Select. This loop only
        ' changes the ColorTable of its dropdown entries.
        For Each element As DevComponents.DotNetBar.ButtonItem In Me.btn_Dodatkowe.SubItems
            If My.Settings.Zestaw = 2 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
            End If

            If My.Settings.Zestaw = 1 Then
                element.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
            End If
        Next

#End Region

        ' Must follow the colour selects and ApplyTransparentTheme, because the sheet grid copies
        ' whatever BackColor the form has at this point instead of reading the setting again.
        Me.DGW_Arkusze.BackgroundColor = Me.BackColor
        Me.DGW_Arkusze.DefaultCellStyle.BackColor = Me.BackColor

        If My.Settings.Zestaw = 2 Then
            ' Only the selection highlight uses the accent colour, so selected sheets stand out
            ' against a background that matches the form.
            Me.DGW_Arkusze.DefaultCellStyle.SelectionBackColor = Color2
        End If
        If My.Settings.Zestaw = 1 Then
            Me.DGW_Arkusze.DefaultCellStyle.SelectionBackColor = Color1
        End If

        If My.Settings.Zestaw = 2 Then
            '// Ustawienia opcji wykonczeniowych
            Me.exp_OpcjeWykonczeniowe.Style.BackColor1.Color = Color2
            ' Both gradient ends get the same colour, which gives the finishing-options panel and
            ' its title a flat fill instead of a gradient.
            Me.exp_OpcjeWykonczeniowe.Style.BackColor2.Color = Color2
            Me.exp_OpcjeWykonczeniowe.TitleStyle.BackColor1.Color = Color2
            Me.exp_OpcjeWykonczeniowe.TitleStyle.BackColor2.Color = Color2
            Me.exp_OpcjeWykonczeniowe.TitleStyle.ForeColor.Color = System.Drawing.Color.Black
            '// Opcje dodatkowe expand.
            If exp_OpcjeDodatkowe_I.Expanded = True Then
                ' An expanded panel takes the accent colour, and a collapsed one blends into the
                ' form. For example, under Zestaw 2 and KolorInterfejsu 3, a collapsed panel gets
                ' the form's current BackColor (ColorSilver unless ApplyTransparentTheme changed
                ' it). Because the test reads Expanded now, toggling a panel later does not
                ' recolour it unless this method runs again.
                Me.exp_OpcjeDodatkowe_I.Style.BackColor1.Color = Color2
                Me.exp_OpcjeDodatkowe_I.Style.BackColor2.Color = Color2
            Else
                Me.exp_OpcjeDodatkowe_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_OpcjeDodatkowe_I.Style.BackColor2.Color = Me.BackColor
            End If
            '// Ustawienia plyty papier Offset. 
            If Me.exp_PlytyPapieryOffset_I.Expanded = True Then
                ' Same expanded/collapsed rule for the offset plates and paper panel.
                Me.exp_PlytyPapieryOffset_I.Style.BackColor1.Color = Color2
                Me.exp_PlytyPapieryOffset_I.Style.BackColor2.Color = Color2
            Else
                Me.exp_PlytyPapieryOffset_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_PlytyPapieryOffset_I.Style.BackColor2.Color = Me.BackColor
            End If

            If Me.exp_PrzesunieciePolaZadruku_I.Expanded = True Then
                ' Same rule for the print-area shift panel.
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Color2
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Color2
            Else
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Me.BackColor
            End If

            If Me.exp_KorektaPapieru_I.Expanded = True Then
                ' Same rule for the paper correction panel, the last of the four expandable panels
                ' handled here.
                Me.exp_KorektaPapieru_I.Style.BackColor1.Color = Color2
                Me.exp_KorektaPapieru_I.Style.BackColor2.Color = Color2
            Else
                Me.exp_KorektaPapieru_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_KorektaPapieru_I.Style.BackColor2.Color = Me.BackColor
            End If

            '// kolory ikonek górnych
            Me.itemTop.CircularBackColor = Color2
            ' The four direction icons share one accent background. Black text is used on Color2,
            ' and the Zestaw 1 block below uses white on Color1.
            Me.itemLeft.CircularBackColor = Color2
            Me.itemBottom.CircularBackColor = Color2
            Me.itemRight.CircularBackColor = Color2

            Me.itemTop.CircularForeColor = System.Drawing.Color.Black
            Me.itemLeft.CircularForeColor = System.Drawing.Color.Black
            Me.itemBottom.CircularForeColor = System.Drawing.Color.Black
            Me.itemRight.CircularForeColor = System.Drawing.Color.Black

        End If

        ' Mirrors the Zestaw 2 block with Color1 and white title text. A Zestaw value of neither 1
        ' nor 2 skips both blocks and leaves the panels and icons as they were.
        If My.Settings.Zestaw = 1 Then
            '// Ustawienia opcji wykonczeniowych
            Me.exp_OpcjeWykonczeniowe.Style.BackColor1.Color = Color1
            Me.exp_OpcjeWykonczeniowe.Style.BackColor2.Color = Color1
            Me.exp_OpcjeWykonczeniowe.TitleStyle.BackColor1.Color = Color1
            Me.exp_OpcjeWykonczeniowe.TitleStyle.BackColor2.Color = Color1
            Me.exp_OpcjeWykonczeniowe.TitleStyle.ForeColor.Color = System.Drawing.Color.White
            '// Opcje dodatkowe expand.
            If exp_OpcjeDodatkowe_I.Expanded = True Then
                ' Collapsed panels fall back to Me.BackColor exactly as in the Zestaw 2 branch, so
                ' only the expanded panels show the accent colour.
                Me.exp_OpcjeDodatkowe_I.Style.BackColor1.Color = Color1
                Me.exp_OpcjeDodatkowe_I.Style.BackColor2.Color = Color1
            Else
                Me.exp_OpcjeDodatkowe_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_OpcjeDodatkowe_I.Style.BackColor2.Color = Me.BackColor
            End If
            '// Ustawienia plyty papier Offset. 
            If Me.exp_PlytyPapieryOffset_I.Expanded = True Then
                Me.exp_PlytyPapieryOffset_I.Style.BackColor1.Color = Color1
                Me.exp_PlytyPapieryOffset_I.Style.BackColor2.Color = Color1
            Else
                Me.exp_PlytyPapieryOffset_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_PlytyPapieryOffset_I.Style.BackColor2.Color = Me.BackColor
            End If

            If Me.exp_PrzesunieciePolaZadruku_I.Expanded = True Then
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Color1
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Color1
            Else
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Me.BackColor
            End If

            If Me.exp_KorektaPapieru_I.Expanded = True Then
                Me.exp_KorektaPapieru_I.Style.BackColor1.Color = Color1
                Me.exp_KorektaPapieru_I.Style.BackColor2.Color = Color1
            Else
                Me.exp_KorektaPapieru_I.Style.BackColor1.Color = Me.BackColor
                Me.exp_KorektaPapieru_I.Style.BackColor2.Color = Me.BackColor
            End If

            '// kolory ikonek górnych
            Me.itemLeft.CircularBackColor = Color1
            ' Same assignments as the Zestaw 2 block, written in a different order. The order has
            ' no effect because each property is set independently.
            Me.itemTop.CircularBackColor = Color1
            Me.itemBottom.CircularBackColor = Color1
            Me.itemRight.CircularBackColor = Color1

            ' White text on Color1 matches the white RadioButton text chosen for Zestaw 1 earlier.
            Me.itemTop.CircularForeColor = System.Drawing.Color.White
            Me.itemLeft.CircularForeColor = System.Drawing.Color.White
            Me.itemBottom.CircularForeColor = System.Drawing.Color.White
            Me.itemRight.CircularForeColor = System.Drawing.Color.White

        End If

        '// Przywracam czcionke czerwona ostrzezenia.
        Me.Label_Ostrzezenie_M.ForeColor = System.Drawing.Color.Red

        '// Czyszcze cache interfejsu.
        Me.Invalidate()

        '// ustawiam focus tabeli
        Me.ButtonX_CO.Focus()
        ' Focus passes through ButtonX_CO before Przenumeruj runs. Because tabela is focused last,
        ' it is the control that holds focus when the method returns.
        Przenumeruj()
        Me.tabela.Focus()
    End Sub
End Class
End Namespace
