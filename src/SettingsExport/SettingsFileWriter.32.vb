' Writes a default settings file when it is absent or empty, and computes four minimum margin
' values from the sheet layout and the main form's inputs. WriteSettingsFileIfMissing builds its
' path from BasePath and a looked-up file name, writes a version header and a fixed series of
' entries, and reports a write failure in a message dialog. CalculateBoundaryLimits uses the
' checked button on the main form to decide how many rows and columns of AngleGrid to scan. It
' then lowers MinLeftMargin, MinBottomLimit, MinFirstColumnLimit and MinRightMargin to the
' smallest matching numeric input along each edge of that grid.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsFileWriter

    Public Sub WriteSettingsFileIfMissing(ByVal nadpisz As Boolean)

        Dim pustyPlik As Boolean = False

        ' AndAlso queries the file length only when the file exists. A zero-length file is then
        ' treated the same as a missing one, so an empty file is filled with the defaults.
        If File.Exists(BasePath + Resources2.StringTable.LookupText(95048)) AndAlso My.Computer.FileSystem.GetFileInfo(BasePath + Resources2.StringTable.LookupText(95048)).Length = 0 Then
            pustyPlik = True
        End If

        ' The file is written only when it is missing or empty, so an existing file with content
        ' is never replaced here.
        If File.Exists(BasePath + Resources2.StringTable.LookupText(95048)) = False Or pustyPlik = True Then
            Try
                Cursor.Current = Cursors.WaitCursor

                ' Opening the path creates the file, or truncates it when it exists. This only
                ' happens when the file is empty, so no content is lost.
                Dim sw As New StreamWriter(BasePath + Resources2.StringTable.LookupText(95048))
                ' The header line holds the running application's major and minor version, joined
                ' by a looked-up separator.
                sw.WriteLine(Resources2.StringTable.LookupText(95098) & My.Application.Info.Version.Major & Resources2.StringTable.LookupText(10574) & My.Application.Info.Version.Minor)
                sw.WriteLine(Resources2.StringTable.LookupText(198046))
                ' Three entries start with txtDefinicja_znacznika plus a looked-up suffix, at this
                ' line and the next two five-line steps. Each is followed by four fixed lines.
                sw.WriteLine(Impozycjoner.Messages.txtDefinicja_znacznika & Resources2.StringTable.LookupText(67606))
                sw.WriteLine(Resources2.StringTable.LookupText(198076))
                sw.WriteLine(Resources2.StringTable.LookupText(198128))
                sw.WriteLine(Resources2.StringTable.LookupText(198270))
                sw.WriteLine(Resources2.StringTable.LookupText(198416))
                sw.WriteLine(Impozycjoner.Messages.txtDefinicja_znacznika & Resources2.StringTable.LookupText(67614))
                sw.WriteLine(Resources2.StringTable.LookupText(198446))
                sw.WriteLine(Resources2.StringTable.LookupText(198496))
                sw.WriteLine(Resources2.StringTable.LookupText(198642))
                sw.WriteLine(Resources2.StringTable.LookupText(198790))
                sw.WriteLine(Impozycjoner.Messages.txtDefinicja_znacznika & Resources2.StringTable.LookupText(67622))
                sw.WriteLine(Resources2.StringTable.LookupText(198820))
                sw.WriteLine(Resources2.StringTable.LookupText(198868))
                sw.WriteLine(Resources2.StringTable.LookupText(198642))
                sw.WriteLine(Resources2.StringTable.LookupText(199012))
                ' Two entries start with txtBez_nazwy, here and five lines below. Both are
                ' followed by the same three fixed lines.
                sw.WriteLine(Impozycjoner.Messages.txtBez_nazwy)
                sw.WriteLine(Resources2.StringTable.LookupText(199042))
                sw.WriteLine(Resources2.StringTable.LookupText(199090))
                sw.WriteLine(Resources2.StringTable.LookupText(198642))
                sw.WriteLine(Resources2.StringTable.LookupText(199236))
                sw.WriteLine(Impozycjoner.Messages.txtBez_nazwy)
                sw.WriteLine(Resources2.StringTable.LookupText(199042))
                sw.WriteLine(Resources2.StringTable.LookupText(199090))
                sw.WriteLine(Resources2.StringTable.LookupText(198642))

                sw.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any exception while writing ends in this dialog and is not rethrown, so the
                ' caller returns normally whether or not the file was written.
                ShowMessageDialog(Impozycjoner.Messages.txtNie_mozna_zapisac_ustawien_do_pliku & Resources2.StringTable.LookupText(199266), Impozycjoner.Messages.txtKomunikat, Resources2.StringTable.LookupText(10596), "", "", "!"c)
            End Try
        End If
    End Sub

    Public Sub CalculateBoundaryLimits()

        ' The caller sizes AngleGrid to (RowCount, ColumnCount) and LoadAngles fills it, so it is
        ' read here as it stands. The loops below index from 1 up to W_limit and K_limit, so these
        ' must not exceed RowCount and ColumnCount.

        Dim i As Integer
        Dim k As Integer
        Dim K_limit As Integer
        Dim W_limit As Integer
        ' The button states and the NUD_ inputs are read from the main form's default instance.
        With My.Forms.Form_Glowna
            ' 1000 is the starting value for each minimum, and a value only drops when a cell's
            ' angle matches. If no limit is selected, or no scanned cell has an angle of 0, 90,
            ' 180 or 270, all four limits stay at 1000.
            MinLeftMargin = 1000
            MinBottomLimit = MinLeftMargin
            MinFirstColumnLimit = MinLeftMargin
            MinRightMargin = MinLeftMargin

            i = 0
            k = 0
            W_limit = 0
            K_limit = 0
            ' Later checks override earlier ones. Example: 12 gives W_limit 3 and K_limit 2, so rows
            ' 1..3 and columns 1..2 are scanned. If nothing is checked, both stay 0 and neither
            ' loop runs.
            If .ButtonX_2.Checked Then W_limit = 1
            ' ButtonX_4 and ButtonX_8 both give two rows but differ in columns. For example, 8
            ' gives W_limit 2 and K_limit 2, while 4 gives K_limit 1.
            If .ButtonX_4.Checked Then W_limit = 2
            If .ButtonX_8.Checked Then W_limit = 2
            If .ButtonX_12.Checked Then W_limit = 3
            If .ButtonX_16.Checked Then W_limit = 4

            If .ButtonX_2.Checked Then K_limit = 1
            If .ButtonX_4.Checked Then K_limit = 1
            If .ButtonX_8.Checked Then K_limit = 2
            If .ButtonX_12.Checked Then K_limit = 2
            If .ButtonX_16.Checked Then K_limit = 2

            ' Each row's first cell feeds MinFirstColumnLimit, and its cell in column K_limit feeds
            ' MinRightMargin. The cell's angle chooses which margin input faces that edge.
            For i = 1 To W_limit

                ' An angle other than 0, 90, 180 or 270 matches none of these tests, so that row
                ' adds nothing to the limit.
                If PrintLayout.SheetLayout.AngleGrid(i, 1) = 0 Then 'lewy
                    If MinFirstColumnLimit > .NUD_Sg_m.Value Then MinFirstColumnLimit = .NUD_Sg_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(i, 1) = 180 Then 'prawy
                    If MinFirstColumnLimit > .NUD_Sd_m.Value Then MinFirstColumnLimit = .NUD_Sd_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(i, 1) = 90 Then 'gorny
                    ' For 90 degrees, the parity of ColumnValues(i, 1) picks the input: even uses
                    ' NUD_Sz_m and odd uses NUD_Sw_m. The 270 case swaps them. A negative odd
                    ' value gives -1 under Mod, so neither line applies.
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 0 And MinFirstColumnLimit > .NUD_Sz_m.Value Then MinFirstColumnLimit = .NUD_Sz_m.Value
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 1 And MinFirstColumnLimit > .NUD_Sw_m.Value Then MinFirstColumnLimit = .NUD_Sw_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(i, 1) = 270 Then 'dolny
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 0 And MinFirstColumnLimit > .NUD_Sw_m.Value Then MinFirstColumnLimit = .NUD_Sw_m.Value
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 1 And MinFirstColumnLimit > .NUD_Sz_m.Value Then MinFirstColumnLimit = .NUD_Sz_m.Value
                End If

                ' When K_limit is 1, this reads the same cell as the first-column check. The
                ' inputs are mirrored, though: angle 0 uses NUD_Sd_m here but NUD_Sg_m there.
                If PrintLayout.SheetLayout.AngleGrid(i, K_limit) = 0 Then 'lewy
                    If MinRightMargin > .NUD_Sd_m.Value Then MinRightMargin = .NUD_Sd_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(i, K_limit) = 180 Then 'prawy
                    If MinRightMargin > .NUD_Sg_m.Value Then MinRightMargin = .NUD_Sg_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(i, K_limit) = 90 Then 'gorny
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 0 And MinRightMargin > .NUD_Sz_m.Value Then MinRightMargin = .NUD_Sz_m.Value
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 1 And MinRightMargin > .NUD_Sw_m.Value Then MinRightMargin = .NUD_Sw_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(i, K_limit) = 270 Then 'dolny
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 0 And MinRightMargin > .NUD_Sw_m.Value Then MinRightMargin = .NUD_Sw_m.Value
                    If PrintLayout.SheetLayout.ColumnValues(i, 1) Mod 2 = 1 And MinRightMargin > .NUD_Sz_m.Value Then MinRightMargin = .NUD_Sz_m.Value
                End If
            Next

            ' Row 1 feeds MinLeftMargin and row W_limit feeds MinBottomLimit, across columns 1 to
            ' K_limit. When W_limit is 1, both read the same row.
            For k = 1 To K_limit
                If PrintLayout.SheetLayout.AngleGrid(1, k) = 0 Then 'lewy
                    If MinLeftMargin > .NUD_Sw_m.Value Then MinLeftMargin = .NUD_Sw_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(1, k) = 180 Then 'prawy
                    If MinLeftMargin > .NUD_Sz_m.Value Then MinLeftMargin = .NUD_Sz_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(1, k) = 90 Then 'gorny
                    If MinLeftMargin > .NUD_Sd_m.Value Then MinLeftMargin = .NUD_Sd_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(1, k) = 270 Then 'dolny
                    If MinLeftMargin > .NUD_Sg_m.Value Then MinLeftMargin = .NUD_Sg_m.Value
                End If

                ' The input mapping here is the reverse of the row-1 checks. For example, angle 0
                ' lowers MinBottomLimit by NUD_Sz_m, where the row-1 check used NUD_Sw_m.
                If PrintLayout.SheetLayout.AngleGrid(W_limit, k) = 0 Then 'lewy
                    If MinBottomLimit > .NUD_Sz_m.Value Then MinBottomLimit = .NUD_Sz_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(W_limit, k) = 180 Then 'prawy
                    If MinBottomLimit > .NUD_Sw_m.Value Then MinBottomLimit = .NUD_Sw_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(W_limit, k) = 90 Then 'gorny
                    If MinBottomLimit > .NUD_Sg_m.Value Then MinBottomLimit = .NUD_Sg_m.Value
                End If
                If PrintLayout.SheetLayout.AngleGrid(W_limit, k) = 270 Then 'dolny
                    If MinBottomLimit > .NUD_Sd_m.Value Then MinBottomLimit = .NUD_Sd_m.Value
                End If
            Next
        End With

    End Sub

End Module
End Namespace
