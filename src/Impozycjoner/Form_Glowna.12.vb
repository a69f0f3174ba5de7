' Resizes the imposition grid held in the shared ImpositionHelper fields when NUD_UzytkiKolumny
' changes, and carries the previous grid's contents into the new size. RecalculateGrid keeps
' references to the old arrays and allocates fresh ones sized from the two NUD values. It copies
' index 0 of the last dimension cell by cell, and index 1 with an offset chosen by the checked
' duplex button and by whether each axis grew or shrank. It then derives flag arrays from the
' copied sizes, runs the layout routines, resizes the scale and grid-cell arrays and redraws the
' viewer. The loops use ImpositionHelper fields as counters, so those fields keep their final loop
' values afterwards, except ActiveSheetColumn, which is saved and restored.
Imports ceTe.DynamicPDF

Namespace Impozycjoner
Partial Public Class Form_Glowna
	Inherits DevComponents.DotNetBar.Office2007RibbonForm



	''' <summary>
	''' The rebuild runs only while OutputIsPdf is set; otherwise only the caption at the end is
	''' refreshed. Every array is sized with VB upper bounds, so a dimension declared with UsageRows
	''' has UsageRows+1 slots, and the loops, which all start at 1, never visit index 0. The last
	''' dimension of two slots is handled in two ways throughout: index 0 is copied to the same
	''' position, and index 1 is copied only when ButtonX_DwustronnyPelnyB or
	''' ButtonX_DwustronnyPelnyC is checked.
	''' </summary>
	Private Sub RecalculateGrid(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUD_UzytkiKolumny.ValueChanged
		If Imposition.ImpositionHelper.OutputIsPdf Then

			' Set to True for the whole rebuild and cleared again once the arrays and layout have
			' been recalculated.
			zmiana_kolorow = True
			Cursor = Cursors.WaitCursor

			'tworzenie backup'u tablicy impozycyjnej
			Dim kopia_tablicy(Imposition.ImpositionHelper.CutPlacementB.GetLength(0), Imposition.ImpositionHelper.CutPlacementB.GetLength(1), DGW_Arkusze.ColumnCount, 1) As Integer
			' Array assignment copies the reference, not the elements, and replaces the array
			' allocated on the line above. kopia_tablicy keeps the old values only because
			' CutPlacementB is given a brand new array further down rather than being overwritten
			' in place.
			kopia_tablicy = Imposition.ImpositionHelper.CutPlacementB


			'tworzenie backup'u tablicy pomocniczej pozycji stron
			Dim kopia_pozycji(Imposition.ImpositionHelper.CellWidths.GetLength(0), 1) As Single
			' Same reference pattern: CellWidths is reallocated below, so kopia_pozycji keeps
			' pointing at the old widths.
			kopia_pozycji = Imposition.ImpositionHelper.CellWidths


			'tworzenie backup'u tablicy pomocniczej pozycji stron negatywu
			Dim kopia_pozycji_neg(Imposition.ImpositionHelper.CellHeights.GetLength(1), 1) As Single
			kopia_pozycji_neg = Imposition.ImpositionHelper.CellHeights


			'tworzenie backup'u tablicy pomocniczej numerow stron
			Dim kopia_numerow(Imposition.ImpositionHelper.CellOffsetsX.GetLength(0), 1) As Single
			' CellOffsetsX is also reallocated below, so this reference keeps the old offsets.
			kopia_numerow = Imposition.ImpositionHelper.CellOffsetsX


			'tworzenie backup'u tablicy pomocniczej numerow stron negatywu
			Dim kopia_numerow_neg(Imposition.ImpositionHelper.CellOffsetsY.GetLength(1), 1) As Single
			kopia_numerow_neg = Imposition.ImpositionHelper.CellOffsetsY


			'tworzenie backup'u tablicy impozycyjnej - lustra
			Dim kopia_lustra(Imposition.ImpositionHelper.MirrorFlags.GetLength(0), Imposition.ImpositionHelper.MirrorFlags.GetLength(1), 1) As Boolean
			' MirrorFlags is reallocated below, so kopia_lustra still holds the previous mirror
			' settings for the copy loops.
			kopia_lustra = Imposition.ImpositionHelper.MirrorFlags


			' The old counts are taken before the NUD values overwrite them. The copy loops
			' compare them with the new counts to pick one of four cases, and use their
			' differences as index shifts.
			Dim m_roznica As Integer = Imposition.ImpositionHelper.UsageRows
			Dim n_roznica As Integer = Imposition.ImpositionHelper.UsageColumns


			'inicjacja tablic impozycyjnych
			Imposition.ImpositionHelper.UsageRows = Convert.ToInt32(NUD_UzytkiKolumny.Value)
			Imposition.ImpositionHelper.UsageColumns = Convert.ToInt32(NUD_UzytkiWiersze.Value)

			' Each flag tracks the parity of one count: an even UsageRows sets IsTrial, and an
			' even UsageColumns sets IsExpired.
			If Imposition.ImpositionHelper.UsageRows Mod 2 = 0 Then SettingsExport.SettingsFileWriter.IsTrial = True Else SettingsExport.SettingsFileWriter.IsTrial = False
			If Imposition.ImpositionHelper.UsageColumns Mod 2 = 0 Then SettingsExport.SettingsFileWriter.IsExpired = True Else SettingsExport.SettingsFileWriter.IsExpired = False

			' The fresh arrays start as zeros, Nothing or False. The sheet dimension runs to
			' DGW_Arkusze.ColumnCount, so sheet columns 1..ColumnCount are addressable. For
			' example, 3 rows, 2 columns and 4 sheet columns give 4×3×5×2 = 120 elements per
			' array.
			Imposition.ImpositionHelper.CutPlacementB = New Integer(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CutLabels = New String(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CutLabelsB = New String(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CellLabels = New String(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1) {}
			Imposition.ImpositionHelper.CellRgbColors = New RgbColor(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1) {}
			Imposition.ImpositionHelper.CellDrawColors = New System.Drawing.Color(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1) {}
			Imposition.ImpositionHelper.CutPlacementA = New Integer(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CutPlacementE = New Integer(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CutPlacementF = New Integer(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CutPlacementG = New Integer(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.CutPlacementH = New Integer(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, DGW_Arkusze.ColumnCount, 1) {}
			Imposition.ImpositionHelper.MirrorFlags = New Boolean(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1) {}
			' ReDim without Preserve discards the previous contents, so these arrays restart empty
			' exactly like the ones created with New.
			ReDim Imposition.ImpositionHelper.Podkreslenie(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.kolor_n_xy(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.ARK_ZAPAMIETANY(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.SharedAcrossSheets(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.CekinyI(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.Pozycja_Zablokowana(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.ClearOnAllSheets(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1), Imposition.ImpositionHelper.moznaDzielicRownosc(Imposition.ImpositionHelper.UsageRows, Imposition.ImpositionHelper.UsageColumns, 1)
			Imposition.ImpositionHelper.CellWidths = New Single(Imposition.ImpositionHelper.UsageRows, 1) {}
			Imposition.ImpositionHelper.CellOffsetsX = New Single(Imposition.ImpositionHelper.UsageRows, 1) {}
			Imposition.ImpositionHelper.CellSelectedFlags = New Boolean(Imposition.ImpositionHelper.UsageRows, 1) {}

			' SpacingC is the default width. The flag pass near the end treats any width still
			' equal to SpacingC as unselected, so rows that receive no copied value end up False.
			For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
				Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = Imposition.ImpositionHelper.SpacingC
				Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) = Imposition.ImpositionHelper.SpacingC
				Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = 0
				Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 0) = 0
				Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = False
				Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = False
			Next Imposition.ImpositionHelper.PageIndexA

			' Applies only when neither full duplex mode is checked. An odd count cannot keep the
			' matching Niepelny mode, so the selection falls back to Jednostronny. For example, 3
			' rows with ButtonX_DwustronnyNiepelnyB checked switches to ButtonX_Jednostronny.
			If ButtonX_DwustronnyPelnyB.Checked = False And ButtonX_DwustronnyPelnyC.Checked = False Then
				If Imposition.ImpositionHelper.UsageRows Mod 2 <> 0 Then
					If ButtonX_DwustronnyNiepelnyB.Checked Then
						ButtonX_DwustronnyNiepelnyB.Checked = False
						ButtonX_Jednostronny.Checked = True
					End If
				End If
				If Imposition.ImpositionHelper.UsageColumns Mod 2 <> 0 Then
					If ButtonX_DwustronnyNiepelnyC.Checked Then
						ButtonX_DwustronnyNiepelnyC.Checked = False
						ButtonX_Jednostronny.Checked = True
					End If
				End If
			End If

			' Each Niepelny button can be clicked only while its count is even, matching the
			' fallback just above.
			If Imposition.ImpositionHelper.UsageRows Mod 2 = 0 Then ButtonX_DwustronnyNiepelnyB.Enabled = True Else ButtonX_DwustronnyNiepelnyB.Enabled = False
			If Imposition.ImpositionHelper.UsageColumns Mod 2 = 0 Then ButtonX_DwustronnyNiepelnyC.Enabled = True Else ButtonX_DwustronnyNiepelnyC.Enabled = False

			' ActiveSheetColumn doubles as the sheet loop counter below, so its value is saved
			' here and written back after all the copy loops.
			Dim l_strony As Integer = Imposition.ImpositionHelper.ActiveSheetColumn
			For Imposition.ImpositionHelper.ActiveSheetColumn = 1 To DGW_Arkusze.ColumnCount
				For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
					For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
						' The old arrays had old count + 1 slots, so GetLength − 1 equals the old
						' count. Only cells inside both the old and new grids are copied. For
						' example, going from 2 to 4 rows, rows 3 and 4 are skipped at index 0 and
						' stay zero.
						If Imposition.ImpositionHelper.PageIndexB <= kopia_tablicy.GetLength(1) - 1 And Imposition.ImpositionHelper.PageIndexA <= kopia_tablicy.GetLength(0) - 1 Then
							' Index 0 of the last dimension keeps its row and column position
							' unchanged.
							Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 0) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 0)
							' MirrorFlags has no sheet dimension, so it is copied only on the
							' first sheet pass instead of once per sheet column.
							If Imposition.ImpositionHelper.ActiveSheetColumn = 1 Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 0) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 0)
							' Both axes grew. B shifts both row and column by the growth, and C
							' shifts only the column. For example, going from 2×2 to 4×4, B moves
							' index-1 cell (1,1) to (3,3) and C moves it to (1,3).
							If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
								If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
								If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
							End If
							' Only rows grew. B shifts the row by the growth and C copies in
							' place. For example, going from 2 to 4 rows, B moves (1,j) to (3,j).
							If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
								If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
								If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
							End If
							' Only columns grew. B shifts by one less than the growth and C by the
							' full growth. For example, going from 2 to 4 columns, B moves (i,1)
							' to (i,2) and C moves it to (i,3).
							If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
								If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica - 1), Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
								If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
							End If
							' Neither axis grew, so the offset is applied to the read side
							' instead. For example, going from 4 to 2 rows in B mode, new row 1
							' takes old row 3 and new row 2 takes old row 4, keeping the last
							' rows. C does the same along columns. With equal counts the offset is
							' 0 and the copy is straight.
							If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
								If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA + (m_roznica - Imposition.ImpositionHelper.UsageRows), Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1)
								If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CutPlacementB(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, Imposition.ImpositionHelper.ActiveSheetColumn, 1) = kopia_tablicy(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (n_roznica - Imposition.ImpositionHelper.UsageColumns), Imposition.ImpositionHelper.ActiveSheetColumn, 1)
							End If
							' Index 1 of MirrorFlags follows exactly the same four-case table as
							' CutPlacementB, but only once, on sheet column 1.
							If Imposition.ImpositionHelper.ActiveSheetColumn = 1 Then 'modyfikuje tablice lustra
								If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
									If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1)
									If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1)
								End If
								If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
									If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), Imposition.ImpositionHelper.PageIndexB, 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1)
									If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1)
								End If
								If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
									If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica - 1), 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1)
									If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1)
								End If
								If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
									If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA + (m_roznica - Imposition.ImpositionHelper.UsageRows), Imposition.ImpositionHelper.PageIndexB, 1)
									If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.MirrorFlags(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB, 1) = kopia_lustra(Imposition.ImpositionHelper.PageIndexA, Imposition.ImpositionHelper.PageIndexB + (n_roznica - Imposition.ImpositionHelper.UsageColumns), 1)
								End If
							End If
						End If
					Next Imposition.ImpositionHelper.PageIndexA
				Next Imposition.ImpositionHelper.PageIndexB
			Next Imposition.ImpositionHelper.ActiveSheetColumn

			' CellHeights and CellOffsetsY are written in place here rather than reallocated.
			' Their first dimension must already reach the new UsageColumns plus any shift, or the
			' indexing throws IndexOutOfRangeException.
			For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
				If Imposition.ImpositionHelper.PageIndexB <= kopia_pozycji_neg.GetLength(0) - 1 Then
					Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 0) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 0)
					Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 0) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 0)
					' Both axes grew. Either full duplex mode shifts these per-column values by
					' the column growth. For example, going from 2 to 3 columns, column 1 moves to
					' column 2.
					If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
					End If
					' The column count did not grow, so neither mode shifts these per-column
					' values.
					If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
					End If
					' Only columns grew. The offsets match the CutPlacementB case: B uses growth
					' minus one and C the full growth.
					If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica - 1), 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica - 1), 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB + (Imposition.ImpositionHelper.UsageColumns - n_roznica), 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
					End If
					' Neither axis grew. C reads from old column + (old − new), keeping the
					' trailing columns, and B copies straight.
					If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_pozycji_neg(Imposition.ImpositionHelper.PageIndexB + (n_roznica - Imposition.ImpositionHelper.UsageColumns), 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsY(Imposition.ImpositionHelper.PageIndexB, 1) = kopia_numerow_neg(Imposition.ImpositionHelper.PageIndexB + (n_roznica - Imposition.ImpositionHelper.UsageColumns), 1)
					End If
				End If
			Next

			' Per-row widths and offsets use the same guard, with the old row count taken from the
			' length of kopia_pozycji.
			For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
				If Imposition.ImpositionHelper.PageIndexA <= kopia_pozycji.GetLength(0) - 1 Then
					'MK wsp
					Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 0)
					'Numery stron wsp
					Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 0) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 0)
					' Rows grew. Only B shifts these per-row values, by the row growth; C copies
					' them in place. For example, going from 2 to 3 rows, B moves row 1 to row 2.
					If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
					End If
					' Same behaviour as the previous case. The column count does not affect these
					' per-row arrays.
					If Imposition.ImpositionHelper.UsageRows > m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA + (Imposition.ImpositionHelper.UsageRows - m_roznica), 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
					End If
					' Rows did not grow, so both modes copy index 1 straight across.
					If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns > n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
					End If
					' Neither axis grew. B reads from old row + (old − new), keeping the trailing
					' rows, and C copies straight.
					If Imposition.ImpositionHelper.UsageRows <= m_roznica And Imposition.ImpositionHelper.UsageColumns <= n_roznica Then
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA + (m_roznica - Imposition.ImpositionHelper.UsageRows), 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_pozycji(Imposition.ImpositionHelper.PageIndexA, 1)
						If ButtonX_DwustronnyPelnyB.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA + (m_roznica - Imposition.ImpositionHelper.UsageRows), 1)
						If ButtonX_DwustronnyPelnyC.Checked Then Imposition.ImpositionHelper.CellOffsetsX(Imposition.ImpositionHelper.PageIndexA, 1) = kopia_numerow(Imposition.ImpositionHelper.PageIndexA, 1)
					End If
				End If
			Next Imposition.ImpositionHelper.PageIndexA

			' With a single column, both slots of CellOffsetsY(1) are reset to 0 whatever was
			' copied into them.
			If Imposition.ImpositionHelper.UsageColumns = 1 Then
				Imposition.ImpositionHelper.CellOffsetsY(1, 1) = 0
			End If

			If Imposition.ImpositionHelper.UsageColumns = 1 Then
				Imposition.ImpositionHelper.CellOffsetsY(1, 0) = 0
			End If

			' With a single row, both slots of CellOffsetsX(1) are likewise forced to 0.
			If Imposition.ImpositionHelper.UsageRows = 1 Then
				Imposition.ImpositionHelper.CellOffsetsX(1, 1) = 0
			End If

			If Imposition.ImpositionHelper.UsageRows = 1 Then
				Imposition.ImpositionHelper.CellOffsetsX(1, 0) = 0
			End If


			' A column is flagged when its height differs from SpacingD. CellEnabledFlags is not
			' resized here, so it must already cover index UsageColumns.
			For Imposition.ImpositionHelper.PageIndexB = 1 To Imposition.ImpositionHelper.UsageColumns
				If Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 1) <> Imposition.ImpositionHelper.SpacingD Then Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 1) = True Else Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 1) = False
				If Imposition.ImpositionHelper.CellHeights(Imposition.ImpositionHelper.PageIndexB, 0) <> Imposition.ImpositionHelper.SpacingD Then Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 0) = True Else Imposition.ImpositionHelper.CellEnabledFlags(Imposition.ImpositionHelper.PageIndexB, 0) = False
			Next

			' A row is flagged when its width differs from the default SpacingC written at the
			' start, so the flags depend on the copy loops having finished.
			For Imposition.ImpositionHelper.PageIndexA = 1 To Imposition.ImpositionHelper.UsageRows
				If Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 1) <> Imposition.ImpositionHelper.SpacingC Then Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = True Else Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 1) = False
				If Imposition.ImpositionHelper.CellWidths(Imposition.ImpositionHelper.PageIndexA, 0) <> Imposition.ImpositionHelper.SpacingC Then Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = True Else Imposition.ImpositionHelper.CellSelectedFlags(Imposition.ImpositionHelper.PageIndexA, 0) = False
			Next

			' Only ActiveSheetColumn is restored. PageIndexA and PageIndexB keep the values the
			' last loops left in them.
			Imposition.ImpositionHelper.ActiveSheetColumn = l_strony

			' Writes the same parity-based values as before. This happens after the button Checked
			' changes above and directly before the recalculation calls below.
			If Imposition.ImpositionHelper.UsageRows Mod 2 <> 0 Then
				SettingsExport.SettingsFileWriter.IsTrial = False
			Else
				SettingsExport.SettingsFileWriter.IsTrial = True
			End If
			If Imposition.ImpositionHelper.UsageColumns Mod 2 <> 0 Then
				SettingsExport.SettingsFileWriter.IsExpired = False
			Else
				SettingsExport.SettingsFileWriter.IsExpired = True
			End If
			' These calls run only after every grid array has been resized and refilled and
			' ActiveSheetColumn restored, in the order shown.
			Oblicz_Obroty()
			Oblicz_wyrownania()
			Przenumeruj()
			SettingsExport.SettingsFileWriter.RecalculateLayout()

			' ReDim without Preserve zeroes these arrays, sized at twice the counts as upper
			' bounds. For example, a 3×2 grid gives ScaleStepsB and ScaleStepsC indices 0..6,
			' ScaleStepsA and ScaleStepsD 0..4, GridCellWidths 7×3 and GridCellHeights 5×4.
			ReDim Imposition.ImpositionHelper.ScaleStepsB(Imposition.ImpositionHelper.UsageRows * 2)
			ReDim Imposition.ImpositionHelper.ScaleStepsA(Imposition.ImpositionHelper.UsageColumns * 2)
			ReDim Imposition.ImpositionHelper.ScaleStepsC(Imposition.ImpositionHelper.UsageRows * 2)
			ReDim Imposition.ImpositionHelper.ScaleStepsD(Imposition.ImpositionHelper.UsageColumns * 2)
			ReDim Imposition.ImpositionHelper.GridCellWidths(Imposition.ImpositionHelper.UsageRows * 2, Imposition.ImpositionHelper.UsageColumns)
			ReDim Imposition.ImpositionHelper.GridCellHeights(Imposition.ImpositionHelper.UsageColumns * 2, Imposition.ImpositionHelper.UsageRows)

			' The summary is skipped while settings are being imported.
			If SettingsExport.SettingsFileWriter.IsImporting = False Then Podsumuj_skladke_I_KreatorFalse()

			' Records the current NUD_UzytkiWiersze value as an integer after the rebuild has used
			' it.
			old_NUD_UzytkiWiersze_Value = Convert.ToInt32(NUD_UzytkiWiersze.Value)

			Imposition.ImpositionHelper.OutputIsPdf = True

			' Clears the flag set at the start of the rebuild.
			zmiana_kolorow = False

			' The viewer container is hidden while rysuj_ctp runs and the zoom mode is set, then
			' shown again. rysuj_ctp is called only when IsRegistered is False.
			sc_VieweryI.Visible = False
			If SettingsExport.SettingsFileWriter.IsRegistered = False Then rysuj_ctp()
			Viewer1I.ZoomMode = 3
			sc_VieweryI.Visible = True

			Cursor = Cursors.Default

		End If

		' Runs whether or not the rebuild happened. The count is the product of both NUD values;
		' for example, 4 and 2 give "8-UP".
		GroupPanel_IMPOZYCJONER.Text = Messages.txtSiatka_uzytkow + " " & CStr(NUD_UzytkiKolumny.Value * NUD_UzytkiWiersze.Value) & "-UP"

	End Sub

End Class
End Namespace
