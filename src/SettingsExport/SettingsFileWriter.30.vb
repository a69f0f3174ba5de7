' Loads the net, gross and registration mark settings from a text settings file into the mark
' dialogs and the main form's toggle buttons, and adds two small interface helpers. Each loader
' scans the file for its own section marker, then reads a line count and space-separated tokens
' that are parsed into controls and fields. If the marker is never found, the file is deleted and
' rewritten by a writer routine before being reopened. Decimal sizes are parsed with commas turned
' into points, so files written under either decimal separator load. RegistrationMarkStyle is
' shared module state set only by the registration mark loader.
Imports System.Globalization
Imports System.IO
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports System.Management
Namespace SettingsExport
Partial Module SettingsFileWriter
    ''' <summary>
    ''' Style index of the registration marks, taken from the first token of that section's first
    ''' data line.
    ''' </summary>
    Public RegistrationMarkStyle As Integer

    ''' <summary>
    ''' Reads the net marks section, which is marked by a fixed comment line rather than a tag; only
    ''' the first data line is parsed.
    ''' </summary>
    Public Sub LoadNettoLabels(ByVal plik As String)

        Dim sr As New StreamReader(plik)
        Try
        Dim ln As String = ""
        Dim w As Integer = 1
        Dim koniec As Boolean = False

        ' Reads until the marker line is found; reaching the end of the stream first means the
        ' section is treated as absent.
        While ln <> "# Jeżeli chcesz modyfikować swoje ustawienia domyślne Impozycjoner odczytuje je zawsze jako pierwsze! Powodzenia !"
            ln = sr.ReadLine
            If sr.EndOfStream = True Then
                koniec = True
                sr.Close()
                If File.Exists(plik) Then File.Delete(plik)
                ' The missing section is handled by deleting the file and regenerating it, then
                ' reading it again below.
                WriteMinimalSettings(False)
                Exit While
            End If
        End While
        If koniec = True Then

            ' After regeneration the first line is skipped and the next line is taken as the
            ' count, without searching for the marker again.
            sr = New StreamReader(plik)
            ln = sr.ReadLine()

            If sr.EndOfStream = True Then
                sr.Close()
                Exit Sub
            End If
        End If
        ' The count is the first whitespace-separated token, so "1 comment" gives 1.
        Dim linie As Integer = CInt((sr.ReadLine.Split())(0))

        ' Sized linie + 1 and filled from index 1, leaving index 0 unused.
        Dim odczyt(linie) As String
        For w = 1 To linie
            odczyt(w) = sr.ReadLine()
        Next

        Dim a As String() = odczyt(1).Split()
        ' Replacing commas lets "0,25" and "0.25" both parse as 0.25 under the invariant culture.
        Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value = Decimal.Parse(a(0).Replace(",", "."), CultureInfo.InvariantCulture)
        Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value = Decimal.Parse(a(1).Replace(",", "."), CultureInfo.InvariantCulture)
        Znaczniki_Netto.znSpot = CBool(a(2))
        Znaczniki_Netto.znC = CInt(a(3))
        Znaczniki_Netto.znK = CInt(a(4))
        Znaczniki_Netto.znM = CInt(a(5))
        Znaczniki_Netto.znY = CInt(a(6))
        ' Split() breaks on whitespace, so spaces in the colour name are stored as underscores,
        ' and "Plate_trapping" becomes "Plate trapping".
        Znaczniki_Netto.znSpotName = a(7).Replace("_", " ")
        ' The URL-encoded form of the same name is also mapped to plain text.
        If Znaczniki_Netto.znSpotName = "Plate%20trapping" Then
            Znaczniki_Netto.znSpotName = "Plate trapping"
        End If
        Znaczniki_Netto.znSpotTinta = CByte(a(8))

        Znaczniki_Netto.sb_ZaznaczSrodekNetto.Value = CBool(a(9))
        Znaczniki_Netto.sb_NETTO.Value = CBool(a(10))
        ' Keeps the main form's toggle in step with the loaded on/off switch.
        Form_Glowna.ButtonX_ZnacznikiNetto.Checked = Znaczniki_Netto.sb_NETTO.Value

        Try
            ' A data line with only eleven tokens throws here, and the corner switch then defaults
            ' to off.
            Znaczniki_Netto.sb_ZaznaczNaroznikiN.Value = CBool(a(11))
        Catch ex As Exception
            Znaczniki_Netto.sb_ZaznaczNaroznikiN.Value = False
        End Try


        Finally
            sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same scheme as the net loader, with its own section tag, token layout and regeneration
    ''' routine.
    ''' </summary>
    Public Sub LoadBruttoLabels(ByVal plik As String)

        Dim sr As New StreamReader(plik)
        Try
        Dim ln As String = ""
        Dim w As Integer = 1
        Dim koniec As Boolean = False
        While ln <> "<Znaczniki_Brutto>"
            ln = sr.ReadLine
            If sr.EndOfStream = True Then
                koniec = True
                sr.Close()
                If File.Exists(plik) Then
                    File.Delete(plik)
                End If
                WriteConfigFiles(False)
                Exit While
            End If
        End While

        If koniec = True Then
            sr = New StreamReader(plik)
            ln = sr.ReadLine()
            If sr.EndOfStream = True Then
                sr.Close()
                Exit Sub
            End If
        End If

        ' The token after the tag line gives how many data lines follow; only the first is parsed.
        Dim linie As Integer = CInt((sr.ReadLine.Split())(0))

        Dim odczyt(linie) As String
        For w = 1 To linie
            odczyt(w) = sr.ReadLine()
        Next
        Dim a As String() = odczyt(1).Split()
        Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value = Decimal.Parse(a(0).Replace(",", "."), CultureInfo.InvariantCulture)
        Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value = Decimal.Parse(a(1).Replace(",", "."), CultureInfo.InvariantCulture)
        Znaczniki_Brutto.zbSpot = CBool(a(2))
        Znaczniki_Brutto.zbC = CInt(a(3))
        Znaczniki_Brutto.zbK = CInt(a(4))
        Znaczniki_Brutto.zbM = CInt(a(5))
        Znaczniki_Brutto.zbY = CInt(a(6))
        Znaczniki_Brutto.zbSpotName = a(7).Replace("_", " ")
        If Znaczniki_Brutto.zbSpotName = "Plate%20trapping" Then
            Znaczniki_Brutto.zbSpotName = "Plate trapping"
        End If
        Znaczniki_Brutto.zbSpotTinta = CByte(a(8))
        Znaczniki_Brutto.sb_BRUTTO.Value = CBool(a(9))
        Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = Znaczniki_Brutto.sb_BRUTTO.Value
        Try
            ' The eleventh token is optional, and its absence leaves corner marking off.
            Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = CBool(a(10))
        Catch ex As Exception
            Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value = False
        End Try


        Finally
            sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the registration marks section, whose first data line holds geometry and switches and
    ''' whose optional second line holds the colour.
    ''' </summary>
    Public Sub LoadPaseryLabels(ByVal plik As String)

        Dim sr As New StreamReader(plik)
        Try
        Dim ln As String = ""
        Dim w As Integer = 1
        Dim koniec As Boolean = False
        While ln <> "<Znaczniki_Pasery>"
            ln = sr.ReadLine
            If sr.EndOfStream = True Then
                koniec = True
                sr.Close()
                If File.Exists(plik) Then
                    File.Delete(plik)
                End If
                WriteSettingsFiles(False)
                Exit While
            End If
        End While
        If koniec = True Then
            sr = New StreamReader(plik)
            ln = sr.ReadLine()
            If sr.EndOfStream = True Then
                sr.Close()
                Exit Sub
            End If
        End If

        Dim linie As Integer = CInt((sr.ReadLine.Split())(0))

        ' Unlike the other loaders, this array is zero-based, with exactly linie slots.
        Dim odczyt(linie - 1) As String
        For w = 0 To linie - 1
            odczyt(w) = sr.ReadLine()
        Next
        Dim a As String() = odczyt(0).Split()
        RegistrationMarkStyle = CInt(a(0))
        ' Diameter and side lengths go through CDec, which follows the current culture, while
        ' thickness is comma-normalized first.
        Znaczniki_Pasery.nud_PaserySrednica.Value = CDec(a(1))
        Znaczniki_Pasery.nud_PaseryGrubosc.Value = Decimal.Parse(a(2).Replace(",", "."), CultureInfo.InvariantCulture)
        Znaczniki_Pasery.nud_PaseryLongBok.Value = CDec(a(3))
        Znaczniki_Pasery.nud_PaseryShortBok.Value = CDec(a(4))
        Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = CBool(a(5))
        Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = CBool(a(6))
        Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value = CInt(a(7))
        Znaczniki_Pasery.sb_PASERY.Value = CBool(a(8))
        Form_Glowna.ButtonX_ZnacznikiPasery.Checked = Znaczniki_Pasery.sb_PASERY.Value
        Try
            Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = CBool(a(9))
        Catch ex As Exception
            Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False
        End Try


        ' Shows the panel for marks at the corners or the other panel, according to the loaded
        ' switch.
        If Not Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True Then
            Znaczniki_Pasery.PanelExW.Visible = True
            Znaczniki_Pasery.PanelExPRZY.Visible = False
        Else
            Znaczniki_Pasery.PanelExW.Visible = False
            Znaczniki_Pasery.PanelExPRZY.Visible = True
        End If
        Znaczniki_Pasery.tlp12.Visible = Not Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value

        ' When both side lengths are zero, the corner-and-edge option is disabled and forced off,
        ' and tlp12 is shown, overriding the visibility set just above.
        If Znaczniki_Pasery.nud_PaseryShortBok.Value = 0 And Znaczniki_Pasery.nud_PaseryLongBok.Value = 0 Then
            Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Enabled = False
            Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False
            Znaczniki_Pasery.tlp12.Visible = True
        Else
            Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Enabled = True
        End If

        Dim b As String() = Nothing

        Try
            ' With a count of 1 there is no second line, the index is out of range, and the
            ' fallback colour line below is used.
            b = odczyt(1).Split()
        Catch ex As Exception
            ' Defaults: spot colour on, CMYK all 0, spot "Plate trapping", tint 100.
            b = "True 0 0 0 0 Plate_trapping 100".Split()
        End Try

        Znaczniki_Pasery.zpSpot = CBool(b(0))
        Znaczniki_Pasery.zpC = CInt(b(1))
        Znaczniki_Pasery.zpK = CInt(b(2))
        Znaczniki_Pasery.zpM = CInt(b(3))
        Znaczniki_Pasery.zpY = CInt(b(4))
        Znaczniki_Pasery.zpSpotName = b(5).Replace("_", " ")
        If Znaczniki_Pasery.zpSpotName = "Plate%20trapping" Then
            Znaczniki_Pasery.zpSpotName = "Plate trapping"
        End If
        Znaczniki_Pasery.zpSpotTinta = CByte(b(6))
        Finally
            sr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Keeps half the width from each end around "[...]"; for a 20-character text and width 10 this
    ''' gives 5 + 5 + 5 = 15 characters. CInt rounds halves to even, so width 7 keeps 4 characters
    ''' from each end.
    ''' </summary>
    Public Function ShortenMiddle(ByVal tekst As String, ByVal szerokosc As Integer) As String
        Dim koncowy As String
        If Len(tekst) > szerokosc Then
            koncowy = Left(tekst, CInt(szerokosc / 2))
            Dim poczatkowy As String = Right(tekst, CInt(szerokosc / 2))
            koncowy = koncowy & "[...]" & poczatkowy
        Else
            koncowy = tekst
        End If
        Return koncowy
    End Function

    ''' <summary>
    ''' Fills the reused DialogForm instance, shows it modally and returns its DialogResult as an
    ''' Integer; an empty caption hides the matching button.
    ''' </summary>
    Public Function ShowMessageDialog(ByVal messageTxt As String, ByVal TitleBardialog As String, Optional ByVal ButtonX1_Text As String = "OK", Optional ByVal ButtonX2_Text As String = "", Optional ByVal ButtonX3_Text As String = "", Optional ByVal symbol As Char = "!"c) As Integer


        DialogForm.Text = TitleBardialog
        DialogForm.LabelX_komunikat.Text = messageTxt
        DialogForm.ButtonX1.Text = ButtonX1_Text
        DialogForm.ButtonX2.Text = ButtonX2_Text
        DialogForm.ButtonX3.Text = ButtonX3_Text

        If DialogForm.ButtonX1.Text = "" Then
            DialogForm.ButtonX1.Visible = False
        Else
            DialogForm.ButtonX1.Visible = True
        End If

        If DialogForm.ButtonX2.Text = "" Then
            DialogForm.ButtonX2.Visible = False
        Else
            DialogForm.ButtonX2.Visible = True
        End If

        If DialogForm.ButtonX3.Text = "" Then
            DialogForm.ButtonX3.Visible = False
        Else
            DialogForm.ButtonX3.Visible = True
        End If

        ' Only the characters i, w and p set a glyph, and the comparison is case-sensitive. Any
        ' other symbol, including the default "!", leaves whatever glyph the shared form last had.
        If symbol = "i" Then
            DialogForm.LabelX_symbol.Symbol = "57361"
        End If
        If symbol = "w" Then
            DialogForm.LabelX_symbol.Symbol = "57367"
        End If
        If symbol = "p" Then
            DialogForm.LabelX_symbol.Symbol = "62070"
        End If

        DialogForm.ForeColor = Form_Glowna.ForeColor
        DialogForm.BackColor = Form_Glowna.BackColor
        ' This one message gets a black dialog background instead of the main form's colour.
        If messageTxt = Impozycjoner.Messages.txtCzy_przywrocic_poinstalacyjne Then DialogForm.BackColor = Color.Black

        ' The message label is always white on dark red, whatever theme colours were copied above.
        DialogForm.LabelX_komunikat.BackColor = Color.DarkRed
        DialogForm.LabelX_komunikat.ForeColor = Color.White
        DialogForm.ShowDialog()
        Return DialogForm.DialogResult
    End Function
End Module
End Namespace
