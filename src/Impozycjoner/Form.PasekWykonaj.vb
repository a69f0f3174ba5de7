' Records where one imposed page lands on a press sheet. Oblicz_polozenie_symylacjiM builds a
' DynamicPDF rectangle at the stored origin. It takes its size from the imported page area, or
' else from the main form's millimetre settings. It then writes the frame's left, right, top and
' bottom bounds into four SheetLayout arrays for the given column, row and sheet side. The origin
' and frame colour fields must be set before the call, since the rectangle reads them directly.
Imports ceTe.DynamicPDF


Namespace Impozycjoner


Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public _currentIndex As Integer
    ''' <summary>
    ''' _originX and _originY give the position from which each frame is built; the rotation cases
    ''' below measure their offsets from this point.
    ''' </summary>
    Private _originX As Single
    Private _originY As Single
    Private _rowIndex As Integer
    Private _columnIndex As Integer
    ''' <summary>
    ''' Passed as the colour argument in both rectangle constructors below.
    ''' </summary>
    Private _frameColor As CmykColor
    ' Path pieces, as DodajZnacznikiCiecia and the other output names build them.
    Private ReadOnly gap_katalog As String = "\"
    Private ReadOnly nazwa_folderu_RE As String = Resources2.StringTable.LookupText(42516)
    Private ReadOnly kld As String = Resources2.StringTable.LookupText(119070)
    Private ReadOnly k As String = Resources2.StringTable.LookupText(16998)
    ' Column keys of DataGridView_Skladka_M, as SheetLayout.BuildGridColumns names the columns.
    Private ReadOnly ColSkladM_Komplet As String = Resources2.StringTable.LookupText(56664)
    Private ReadOnly ColSkladM_Poczatek As String = Resources2.StringTable.LookupText(110510)
    Private ReadOnly ColSkladM_NazwaKomletu As String = Resources2.StringTable.LookupText(60008)
    Private ReadOnly ColSkladM_Strona_wylaczona As String = Resources2.StringTable.LookupText(106292)
    ''' <summary>
    ''' Each of these keys uses the same lookup id as one of the ColSkladM_ keys above or
    ''' ccsRealizacja/kolumna_Skladka_M below, e.g. Skladka_kolNazwa and ColSkladM_Komplet both use
    ''' 56664.
    ''' </summary>
    Private ReadOnly Skladka_kolNazwa As String = Resources2.StringTable.LookupText(56664)
    Private ReadOnly Skladka_kolWysokaStrona As String = Resources2.StringTable.LookupText(110510)
    Private ReadOnly Skladka_kolReal As String = Resources2.StringTable.LookupText(60008)
    Private ReadOnly Skladka_kolnetto As String = Resources2.StringTable.LookupText(110528)
    Private ReadOnly ccsRealizacja As String = Resources2.StringTable.LookupText(106292)
    Private ReadOnly kolumna_Skladka_M As String = Resources2.StringTable.LookupText(110528)



    Public Sub Oblicz_polozenie_symylacjiM(ByVal ipa As Merger.ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)


        Dim numer_obiektu As Integer

        If wiersz = 1 Then
            numer_obiektu = kolumna
        End If
        If wiersz = 2 Then
            numer_obiektu = PrintLayout.SheetLayout.RowCount + kolumna
        End If
        If _currentIndex = 2 Then
            numer_obiektu = numer_obiektu + PrintLayout.SheetLayout.HalfFoldSize
        End If
        Dim porx As Single = 0
        Dim pory As Single = 0

        Dim Ramka As PageElements.Rectangle = Nothing
        ' With no imported page area, the frame size comes from the main form in millimetres,
        ' converted to points by 2.8346456692913385 (72/25.4); e.g. 100 mm gives about 283.46 pt.
        If ipa Is Nothing = True Then
            Ramka = New PageElements.Rectangle(_originX, _originY,
                                               (Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sw_m.Value + Form_Glowna.NUD_Sz_m.Value) * 2.8346456692913385, (Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value + Form_Glowna.NUD_VNetto_m.Value) * 2.8346456692913385, _frameColor, _frameColor, 0)
            Ramka.Angle = Obrot_sym
        Else
            Ramka = New PageElements.Rectangle(_originX, _originY, ipa.Width, ipa.Height, 0, _frameColor)
            Ramka.Angle = Obrot_sym
        End If

        ' The offsets treat the frame as turned about its origin, so each angle shifts the bounds
        ' to where the turned frame lies. Strona_arkusza is 1-based, so side 1 is stored at index
        ' 0. Angles other than 0, 90, 180 and 270 write nothing.
        If Obrot_sym = 0 Then
            porx = 0
            pory = 0
            PrintLayout.SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + porx
            PrintLayout.SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + Ramka.Width + porx
            PrintLayout.SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + pory
            PrintLayout.SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + Ramka.Height + pory
        End If
        ' At 180 degrees the frame lies left of and above the origin, covering X−Width to X and
        ' Y−Height to Y.
        If Obrot_sym = 180 Then
            porx = 0 - Ramka.Width
            pory = 0 - Ramka.Height
            PrintLayout.SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + porx
            PrintLayout.SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + Ramka.Width + porx
            PrintLayout.SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + pory
            PrintLayout.SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + Ramka.Height + pory
        End If
        ' At 90 degrees width and height swap roles: with origin (50, 60), width 200 and height
        ' 300, x runs from −250 to 50 and y from 60 to 260.
        If Obrot_sym = 90 Then
            porx = 0 - Ramka.Height
            pory = 0
            PrintLayout.SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + porx
            PrintLayout.SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + Ramka.Height + porx
            PrintLayout.SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + pory
            PrintLayout.SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + Ramka.Width + pory
        End If
        ' At 270 degrees the frame reaches right by its height and up by its width, so y runs from
        ' Y−Width to Y.
        If Obrot_sym = 270 Then
            porx = 0
            pory = 0 - Ramka.Width
            PrintLayout.SheetLayout.FrontSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + porx
            PrintLayout.SheetLayout.BackSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.X + Ramka.Height + porx
            PrintLayout.SheetLayout.LeftSamples(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + pory
            PrintLayout.SheetLayout.BottomMargins(kolumna, wiersz, Strona_arkusza - 1) = Ramka.Y + Ramka.Width + pory
        End If


        Ramka = Nothing
    End Sub


End Class
End Namespace
