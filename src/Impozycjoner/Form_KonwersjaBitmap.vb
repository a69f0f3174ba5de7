' A dialog that sets the printed size in millimetres and the resolution in dpi for a bitmap whose
' pixel dimensions the caller puts in SourceWidth and SourceHeight before showing it. It also sets
' a rotation and an optional bleed margin. Each size and dpi pair is kept in step through pixels /
' mm × 25.4, and a proportion switch can make one axis's size follow the other by the source
' aspect ratio. The zamiana flag stops values written from code from re-entering these handlers.
' Confirming copies the sizes and rotation label into public fields and closes with OK, while
' cancelling closes with No.
Namespace Impozycjoner
Public Class Form_KonwersjaBitmap
    ''' <summary>
    ''' Chosen horizontal and vertical sizes in mm, filled only when the user confirms.
    ''' </summary>
    Public HW_wartosc, VW_wartosc As Single
    Public BitObrot As String
    Public ConversionOption As Integer
    Public SourceHeight, SourceWidth As Single
    ''' <summary>
    ''' Guard for the size and dpi handlers, which act only while it is True. As a Boolean it starts
    ''' False, so value changes made before Load are ignored.
    ''' </summary>
    Public zamiana As Boolean

    Private Sub Form_KonwersjaBitmap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SettingsExport.SettingsFileWriter.ApplyTheme(Me)

        sb_Trim.Value = False
        sb_H_prop.Value = False
        sb_V_prop.Value = False
        di_Spad.Enabled = sb_Trim.Value
        LabelX_TrimBox.Visible = sb_Trim.Value
        ' Arms the guard only after the switches have been reset, so that setup does not trigger
        ' recalculation.
        zamiana = True


    End Sub

    Private Sub ButtonX_Wybierz_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX_Wybierz.Click
        ' The result and values are stored before Close so the caller can read them once
        ' ShowDialog returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        HW_wartosc = HorizontalSize.Value
        VW_wartosc = VerticalSize.Value
        BitObrot = RotationMenu.Symbol
        Me.Close()
    End Sub
    Private Sub Form_KonwersjaBitmap_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Gives the confirm button focus when the dialog appears.
        ButtonX_Wybierz.Focus()
    End Sub
   
    Private Sub HW_ValueChanged(sender As System.Object, e As System.EventArgs) Handles HorizontalSize.ValueChanged
        If zamiana Then
            zamiana = False
            ' Computes dpi from pixels per millimetre: 3000 px at 254 mm gives 3000 / 254 × 25.4 =
            ' 300. The value is rounded to a whole number in Single and passes through a string to
            ' become a Decimal.
            HorizontalDpi.Value = CDec(CStr(Math.Round(CSng(SourceWidth / HorizontalSize.Value * 25.4), 0)))
            If sb_V_prop.Value Then
                ' With vertical locked, height follows the aspect ratio: a 3000×2000 source at 254
                ' mm wide gives about 169.3 mm.
                VerticalSize.Value = HorizontalSize.Value * (SourceHeight / SourceWidth)
                VerticalDpi.Value = CDec(CStr(Math.Round(CSng(SourceHeight / VerticalSize.Value * 25.4), 0)))
            End If
            ' The trim label shows the finished size after removing the bleed from both edges, so
            ' 254 mm with a 3 mm bleed shows 248.
            LabelX_TrimBox.Text = "Trim:" + CStr(Math.Round(HorizontalSize.Value - (2 * di_Spad.Value), 1)) + " x " _
                                            + CStr(Math.Round(VerticalSize.Value - (2 * di_Spad.Value), 1)) + "mm"

            zamiana = True
        End If
    End Sub
    Private Sub VW_ValueChanged(sender As System.Object, e As System.EventArgs) Handles VerticalSize.ValueChanged
        If zamiana Then
            zamiana = False
            VerticalDpi.Value = CDec(CStr(Math.Round(CSng(SourceHeight / VerticalSize.Value * 25.4), 0)))
            If sb_H_prop.Value = True Then
                HorizontalSize.Value = VerticalSize.Value * (SourceWidth / SourceHeight)
                HorizontalDpi.Value = CDec(CStr(Math.Round(CSng(SourceWidth / HorizontalSize.Value * 25.4), 0)))

            End If
            LabelX_TrimBox.Text = "Trim:" + CStr(Math.Round(HorizontalSize.Value - (2 * di_Spad.Value), 1)) + " x " _
                        + CStr(Math.Round(VerticalSize.Value - (2 * di_Spad.Value), 1)) + "mm"
            zamiana = True
        End If
    End Sub
    
    Private Sub di_Spad_ValueChanged(sender As System.Object, e As System.EventArgs) Handles di_Spad.ValueChanged
        ' Unlike the other label updates, this one neither rounds nor checks the guard.
        LabelX_TrimBox.Text = "Trim:" + CStr(HorizontalSize.Value - (2 * di_Spad.Value)) + " x " + CStr(VerticalSize.Value - (2 * di_Spad.Value)) + "mm"
    End Sub
       
    Private Sub ButtonX_Anuluj_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX_Anuluj.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
   
    Private Sub sb_H_prop_ValueChanged(sender As System.Object, e As System.EventArgs) Handles sb_H_prop.ValueChanged
        ' The two lock switches exclude each other. Clearing the other switch runs its handler,
        ' which re-enables that axis's controls.
        If sb_H_prop.Value And sb_V_prop.Value Then
            sb_V_prop.Value = False
        End If
        HorizontalSize.Enabled = Not sb_H_prop.Value
        HorizontalDpi.Enabled = HorizontalSize.Enabled
        ' This assignment passes through HW_ValueChanged while the guard is armed, so the dpi is
        ' recomputed there.
        If sb_H_prop.Value Then HorizontalSize.Value = VerticalSize.Value * (SourceWidth / SourceHeight)
    End Sub
    Private Sub sb_V_prop_ValueChanged(sender As System.Object, e As System.EventArgs) Handles sb_V_prop.ValueChanged
        If sb_V_prop.Value And sb_H_prop.Value Then
            sb_H_prop.Value = False
        End If
        VerticalSize.Enabled = Not sb_V_prop.Value
        VerticalDpi.Enabled = VerticalSize.Enabled
        If sb_V_prop.Value Then VerticalSize.Value = HorizontalSize.Value * (SourceHeight / SourceWidth)
    End Sub
    
    Private Sub sb_Trim_ValueChanged(sender As System.Object, e As System.EventArgs) Handles sb_Trim.ValueChanged
        di_Spad.Enabled = sb_Trim.Value
        LabelX_TrimBox.Visible = sb_Trim.Value

    End Sub

    Private Sub o0_Click(sender As System.Object, e As System.EventArgs) Handles Rotate0Item.Click
        ' The rotation choice is kept as the menu item's text on the button, and that text is what
        ' confirming returns in BitObrot.
        RotationMenu.Symbol = Rotate0Item.Text
    End Sub
    Private Sub o180_Click(sender As System.Object, e As System.EventArgs) Handles Rotate180Item.Click
        RotationMenu.Symbol = Rotate180Item.Text
    End Sub
    Private Sub o270_Click(sender As System.Object, e As System.EventArgs) Handles Rotate270Item.Click
        RotationMenu.Symbol = Rotate270Item.Text
    End Sub
    Private Sub o90_Click(sender As System.Object, e As System.EventArgs) Handles Rotate90Item.Click
        RotationMenu.Symbol = Rotate90Item.Text
    End Sub
    Private Sub ppiH_ValueChanged(sender As System.Object, e As System.EventArgs) Handles HorizontalDpi.ValueChanged
        If zamiana Then
            zamiana = False
            ' Works the inverse of the dpi formula: mm = pixels / dpi × 25.4, rounded to 0.1 mm.
            HorizontalSize.Value = Math.Round(SourceWidth / HorizontalDpi.Value * 25.4, 1)
            If sb_V_prop.Value Then
                ' With vertical locked, both axes share one dpi and the height follows the aspect
                ' ratio.
                VerticalDpi.Value = HorizontalDpi.Value
                VerticalSize.Value = HorizontalSize.Value * (SourceHeight / SourceWidth)
            End If
            LabelX_TrimBox.Text = "Trim:" + CStr(Math.Round(HorizontalSize.Value - (2 * di_Spad.Value), 1)) + " x " _
                                             + CStr(Math.Round(VerticalSize.Value - (2 * di_Spad.Value), 1)) + "mm"
            zamiana = True
        End If
    End Sub

    Private Sub ppiV_ValueChanged(sender As System.Object, e As System.EventArgs) Handles VerticalDpi.ValueChanged
        If zamiana Then
            zamiana = False
            ' Height comes from the vertical pixel count and the entered dpi, rounded to 0.1 mm.
            VerticalSize.Value = Math.Round(SourceHeight / VerticalDpi.Value * 25.4, 1)
            LabelX_TrimBox.Text = "Trim:" + CStr(Math.Round(HorizontalSize.Value - (2 * di_Spad.Value), 1)) + " x " _
                                     + CStr(Math.Round(VerticalSize.Value - (2 * di_Spad.Value), 1)) + "mm"


            ' With horizontal locked, the width takes the same dpi and follows the new height by
            ' the aspect ratio.
            If sb_H_prop.Value Then
                HorizontalDpi.Value = VerticalDpi.Value
                HorizontalSize.Value = VerticalSize.Value * (SourceWidth / SourceHeight)
            End If
            zamiana = True
        End If
    End Sub


End Class
End Namespace
