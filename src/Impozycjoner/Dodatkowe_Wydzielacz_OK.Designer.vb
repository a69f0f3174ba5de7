Namespace Impozycjoner
Partial Class Dodatkowe_Wydzielacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Wydzielacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Button_WydzielOkladke = New DevComponents.DotNetBar.ButtonX()
        Me.SB_UtworzBezWydzielonych = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ChB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_WydzielaneOsobno = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX_Wydziel = New DevComponents.DotNetBar.ButtonX()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ButtonX_WydzielParzyste = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'ProgressBar_Postep
        '
        '
        '
        '
        Me.ProgressBar_Postep.BackgroundStyle.BackColor = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BackColor2 = System.Drawing.Color.Black
        Me.ProgressBar_Postep.BackgroundStyle.BorderBottomWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderColor = System.Drawing.Color.Gainsboro
        Me.ProgressBar_Postep.BackgroundStyle.BorderLeftWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderRightWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.BorderTopWidth = 1
        Me.ProgressBar_Postep.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBar_Postep.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBar_Postep.BackgroundStyle.TextColor = System.Drawing.Color.White
        Me.ProgressBar_Postep.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar_Postep.ChunkGradientAngle = 90
        resources.ApplyResources(Me.ProgressBar_Postep, "ProgressBar_Postep")
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ProgressBar_Postep.TextVisible = True
        '
        'Button_WydzielOkladke
        '
        Me.Button_WydzielOkladke.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_WydzielOkladke.BackColor = System.Drawing.Color.Transparent
        Me.Button_WydzielOkladke.Checked = True
        Me.Button_WydzielOkladke.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.Button_WydzielOkladke, "Button_WydzielOkladke")
        Me.Button_WydzielOkladke.Name = "Button_WydzielOkladke"
        Me.Button_WydzielOkladke.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'SB_UtworzBezWydzielonych
        '
        Me.SB_UtworzBezWydzielonych.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_UtworzBezWydzielonych.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_UtworzBezWydzielonych.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_UtworzBezWydzielonych, "SB_UtworzBezWydzielonych")
        Me.SB_UtworzBezWydzielonych.Name = "SB_UtworzBezWydzielonych"
        Me.SB_UtworzBezWydzielonych.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_UtworzBezWydzielonych.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Button_Otworz.SymbolSize = 15.0!
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel3.Controls.Add(Me.Button_Otworz)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ChB_Zamknij
        '
        Me.ChB_Zamknij.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ChB_Zamknij.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Zamknij.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Zamknij, "ChB_Zamknij")
        Me.ChB_Zamknij.Name = "ChB_Zamknij"
        Me.ChB_Zamknij.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Zamknij.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox_Zakres, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_UtworzBezWydzielonych, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_WydzielaneOsobno, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_Wydziel, 0, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'TextBox_Zakres
        '
        Me.TextBox_Zakres.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_Zakres.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Zakres, "TextBox_Zakres")
        Me.TextBox_Zakres.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Zakres.Name = "TextBox_Zakres"
        '
        'SB_WydzielaneOsobno
        '
        Me.SB_WydzielaneOsobno.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_WydzielaneOsobno.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_WydzielaneOsobno.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_WydzielaneOsobno, "SB_WydzielaneOsobno")
        Me.SB_WydzielaneOsobno.Name = "SB_WydzielaneOsobno"
        Me.SB_WydzielaneOsobno.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_WydzielaneOsobno.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'ButtonX_Wydziel
        '
        Me.ButtonX_Wydziel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wydziel.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Wydziel.Checked = True
        Me.ButtonX_Wydziel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.ButtonX_Wydziel, "ButtonX_Wydziel")
        Me.ButtonX_Wydziel.Name = "ButtonX_Wydziel"
        Me.ButtonX_Wydziel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextFormat = "%V%"
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.[Default]
        '
        'ButtonX_WydzielParzyste
        '
        Me.ButtonX_WydzielParzyste.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_WydzielParzyste.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_WydzielParzyste.Checked = True
        Me.ButtonX_WydzielParzyste.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.ButtonX_WydzielParzyste, "ButtonX_WydzielParzyste")
        Me.ButtonX_WydzielParzyste.Name = "ButtonX_WydzielParzyste"
        Me.ButtonX_WydzielParzyste.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me.SuperTooltip1, "SuperTooltip1")
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'Dodatkowe_Wydzielacz_OK
        '
        Me.AcceptButton = Me.Button_WydzielOkladke
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Calibri", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.Button_WydzielOkladke)
        Me.Controls.Add(Me.ChB_Zamknij)
        Me.Controls.Add(Me.ButtonX_WydzielParzyste)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Wydzielacz_OK"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button_WydzielOkladke As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
