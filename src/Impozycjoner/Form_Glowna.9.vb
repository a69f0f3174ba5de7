' Sets up the main form and handles files dropped onto it. The constructor fixes the UI and thread
' cultures before the layout is built, then clears the licence type. While a drag is over the
' form, DragOver allows a copy only when the first path has one of a fixed set of extensions.
' DragDrop copies the dropped paths into ListaPlikow in drop order and then takes the branch for
' the current open mode: rebuild that mode's file grid, reset the registration and order flags,
' and refresh the view.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Globalization
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Both drop branches set this to True before rebuilding a file grid.
    ''' </summary>
    Public wczytywanie_dragdrop As Boolean = False

    Public rysowanie_ctp As Boolean = False
    Public fileNameRun As String = ""
    Public ostatni_F5_komplet As Integer = 0
    Public _languageVersionMismatch As Boolean = False
    Public _verificationOk As Boolean = True


    Public startrow As Integer = 0
    Public endrow As Integer = 0
    Public pozostalo_do_ujecia As Integer = 0
    Public zmiana_kolorow As Boolean = False
    ''' <summary>
    ''' A VB array bound of 6 gives seven slots, 0 through 6. The matching name array below has the
    ''' same length.
    ''' </summary>
    Public TK_PZ_Offset(6) As DevComponents.DotNetBar.ButtonX
    Public TTK_PZ_Offset_nazwy(6) As String
    ''' <summary>
    ''' A bound of 2 gives three streams, 0 through 2, in each of these three arrays.
    ''' </summary>
    Public outputStreamN(2) As System.IO.MemoryStream
    Public outputStreamK(2) As System.IO.MemoryStream
    Public outputStreamM(2) As System.IO.MemoryStream
    Public aktualny_preview As String = ""
    Public _sheetChanged As Boolean = True

    Public ColorBlack As Color = Color.FromArgb(&H2D, &H2D, &H30)
    Public ColorWhite As Color = Color.WhiteSmoke
    Public ColorSilver As Color = Color.FromArgb(&HDC, &HDC, &HDC)
    Public Color1 As Color = Color.FromArgb(0, 114, 198)
    Public Color2 As Color = Color.FromArgb(237, 142, 0)
    Public powodzenie As Boolean = True
    Public _licenseType As String = ""

    Sub New()

        ' The culture is built with user overrides off, so local settings cannot change it. The
        ' decimal separator is then forced to "." whatever the language.
        SettingsExport.SettingsFileWriter.UiCulture = New CultureInfo(My.Settings.AppLanguage, False)
        SettingsExport.SettingsFileWriter.UiCulture.NumberFormat.NumberDecimalSeparator = "."

        'ustawiamy culture wątku na właściwe, aby aplikacja została poprawnie przetworzona
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.AppLanguage)
        ' The thread cultures are set before InitializeLayout so that the controls it creates use
        ' the configured language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(My.Settings.AppLanguage)

        ' Wywołanie wymagane przez Projektanta.
        InitializeLayout()

        Lic()

    End Sub

    ' The licence step of the constructor: no licence is held until OnMainFormLoad asks the
    ' licence manager.
    Private Sub Lic()
        _licenseType = ""
    End Sub

    ' Double-click on a free cell label of the layout grid (wired in GridLabelModule.4.vb).
    Friend Sub Wolny_etykieta_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub HandleDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' GetData with autoConvert True returns the paths as an array in the order of the drop.
        Dim files As String() = CType(e.Data.GetData("FileDrop", True), String())
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Only a mode equal to this looked-up text takes the first branch. A mode that matches
        ' neither text gets the wait cursor and then the default cursor, and nothing else happens.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            ' The lower panel is hidden and collapsed to zero while the list loads. Both outcomes
            ' below set its splitter again.
            SplitContainer_ArkuszeM.Panel2.Hide()
            SplitContainer_ArkuszeM.SplitterDistance = 0
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ListaPlikow.Items.Clear()
            For Each plik As String In files
                ListaPlikow.Items.Add(plik)
            Next
            ' Sorted is turned off so the items keep the order of the drop.
            ListaPlikow.Sorted = False
            wczytywanie_dragdrop = True
            SettingsExport.SettingsFileWriter.RebuildSecondFileGrid()


            SettingsExport.SettingsFileWriter.IsRegistered = False
            Imposition.ImpositionHelper.ReverseOrder = True


            ' If the page count validates, the layout is refreshed and the lower panel is shown
            ' again. Otherwise the pages are renumbered and the first row of the table supplies
            ' the document settings.
            If PrintLayout.SheetLayout.ValidatePageCount() Then
                Aktualizuj_po_zmianie_TSDI(False)

                ' With Width 1000 this gives 1000 / 2 - 6 = 494. The result is a Double that is
                ' converted to the Integer property.
                sc_VieweryM.SplitterDistance = sc_VieweryM.Width / 2 - 6
                SplitContainer_ArkuszeM.Panel2.Show()
                ' The splitter sits 95 pixels above the bottom, so a height of 600 gives 505.
                SplitContainer_ArkuszeM.SplitterDistance = SplitContainer_ArkuszeM.Height - 95
            Else
                PrzenumerujM()
                sc_VieweryM.SplitterDistance = sc_VieweryM.Width / 2 - 6
                If tabela.RowCount > 0 Then
                    ' Row 0 of the table gives the title in column 6 and the page width and height
                    ' in columns 7 and 8. The RowCount check keeps an empty table from being read.
                    Imposition.ImpositionHelper.DocTitle = CStr(tabela.Item(6, 0).Value)
                    Imposition.ImpositionHelper.FirstPageWidth = CSng(tabela.Item(7, 0).Value)
                    Imposition.ImpositionHelper.FirstPageHeight = CSng(tabela.Item(8, 0).Value)
                    Imposition.ImpositionHelper.MirrorPages = True
                    ContextMenuBar1.SetContextMenuEx(tabela, MenuPK_TabelaStron)
                End If


            End If
            SettingsExport.SettingsFileWriter.IsRegistered = False
            Imposition.ImpositionHelper.ReverseOrder = True
            SettingsExport.SettingsFileWriter.IsRegistered = False
            DGW_ListaPlikowM.Focus()
        End If


        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ListaPlikow.Items.Clear()
            For Each plik As String In files

                ListaPlikow.Items.Add(plik)
            Next
            ListaPlikow.Sorted = False
            wczytywanie_dragdrop = True
            ' This branch rebuilds the other file grid. It refreshes with True, where the first
            ' branch's valid case passes False.
            SettingsExport.SettingsFileWriter.RebuildFileGrid()

            SettingsExport.SettingsFileWriter.IsRegistered = False
            Imposition.ImpositionHelper.ReverseOrder = True


            ZmienMenu_DGW_ListaPlikow()

            Aktualizuj_po_zmianie_TSDI(True)

            SettingsExport.SettingsFileWriter.IsRegistered = False
            DGW_ListaPlikowI.Focus()
        End If
        ' The cursor is reset once, after both mode checks.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub HandleDragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        Dim files As String() = CType(e.Data.GetData("FileDrop", True), String())

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim flaga_prawidlowy_plik As Boolean = False
            ' Only the first path's extension is checked, and ToLower makes the check ignore case,
            ' so ".PDF" also passes. Other dropped files are accepted with it.
            If Path.GetExtension(files(0)).ToLower = ".ps" Then
                flaga_prawidlowy_plik = True
            End If
            If Path.GetExtension(files(0)).ToLower = ".pdf" Then
                flaga_prawidlowy_plik = True
            End If
            If Path.GetExtension(files(0)).ToLower = ".txt" Then
                flaga_prawidlowy_plik = True
            End If
            If Path.GetExtension(files(0)).ToLower = ".tiff" Then
                flaga_prawidlowy_plik = True
            End If
            If Path.GetExtension(files(0)).ToLower = ".tif" Then
                flaga_prawidlowy_plik = True
            End If

            If Path.GetExtension(files(0)).ToLower = ".jobs" Then
                flaga_prawidlowy_plik = True
            End If
            If Path.GetExtension(files(0)).ToLower = ".job" Then
                flaga_prawidlowy_plik = True
            End If
            If flaga_prawidlowy_plik = True Then
                ' Copy shows the drop as allowed. None refuses it, so DragDrop does not fire for
                ' that drag.
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

End Class
End Namespace
