Namespace Impozycjoner
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Components IsNot Nothing Then
            Components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private Components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Components = New System.ComponentModel.Container()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar_Postep = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.ramka1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GP_WlasneRozmiary = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8a = New DevComponents.DotNetBar.LabelX()
        Me.lblIloscStron = New DevComponents.DotNetBar.LabelX()
        Me.Label_S0 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O0 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K0 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E0 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_0 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_0 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_0 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_0 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_0 = New DevComponents.Editors.DoubleInput()
        Me.WH0 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.L = New DevComponents.Editors.ComboItem()
        Me.C = New DevComponents.Editors.ComboItem()
        Me.P = New DevComponents.Editors.ComboItem()
        Me.WV0 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.G = New DevComponents.Editors.ComboItem()
        Me.ComboItem56 = New DevComponents.Editors.ComboItem()
        Me.ComboItem57 = New DevComponents.Editors.ComboItem()
        Me.CHB_all0 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S1 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E1 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_1 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_1 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_1 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_1 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_1 = New DevComponents.Editors.DoubleInput()
        Me.WH1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.ComboItem3 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem28 = New DevComponents.Editors.ComboItem()
        Me.ComboItem29 = New DevComponents.Editors.ComboItem()
        Me.ComboItem30 = New DevComponents.Editors.ComboItem()
        Me.CHB_all1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S2 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E2 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_2 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_2 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_2 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_2 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_2 = New DevComponents.Editors.DoubleInput()
        Me.WH2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem34 = New DevComponents.Editors.ComboItem()
        Me.ComboItem35 = New DevComponents.Editors.ComboItem()
        Me.ComboItem36 = New DevComponents.Editors.ComboItem()
        Me.CHB_all2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S3 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E3 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_3 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_3 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_3 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_3 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_3 = New DevComponents.Editors.DoubleInput()
        Me.SettingComboBoxH3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem13 = New DevComponents.Editors.ComboItem()
        Me.ComboItem14 = New DevComponents.Editors.ComboItem()
        Me.ComboItem15 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem31 = New DevComponents.Editors.ComboItem()
        Me.ComboItem32 = New DevComponents.Editors.ComboItem()
        Me.ComboItem33 = New DevComponents.Editors.ComboItem()
        Me.CHB_all3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S4 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E4 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_4 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_4 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_4 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_4 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_4 = New DevComponents.Editors.DoubleInput()
        Me.SettingComboBoxH4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem10 = New DevComponents.Editors.ComboItem()
        Me.ComboItem11 = New DevComponents.Editors.ComboItem()
        Me.ComboItem12 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem46 = New DevComponents.Editors.ComboItem()
        Me.ComboItem47 = New DevComponents.Editors.ComboItem()
        Me.ComboItem48 = New DevComponents.Editors.ComboItem()
        Me.CHB_all4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S5 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O5 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K5 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E5 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_5 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_5 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_5 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_5 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_5 = New DevComponents.Editors.DoubleInput()
        Me.SettingComboBoxH5 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem7 = New DevComponents.Editors.ComboItem()
        Me.ComboItem8 = New DevComponents.Editors.ComboItem()
        Me.ComboItem9 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV5 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem43 = New DevComponents.Editors.ComboItem()
        Me.ComboItem44 = New DevComponents.Editors.ComboItem()
        Me.ComboItem45 = New DevComponents.Editors.ComboItem()
        Me.CHB_all5 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S6 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O6 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K6 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E6 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_6 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_6 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_6 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_6 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_6 = New DevComponents.Editors.DoubleInput()
        Me.SettingComboBoxH6 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem25 = New DevComponents.Editors.ComboItem()
        Me.ComboItem26 = New DevComponents.Editors.ComboItem()
        Me.ComboItem27 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV6 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem40 = New DevComponents.Editors.ComboItem()
        Me.ComboItem41 = New DevComponents.Editors.ComboItem()
        Me.ComboItem42 = New DevComponents.Editors.ComboItem()
        Me.CHB_all6 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S7 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O7 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K7 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E7 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_7 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_7 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_7 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_7 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_7 = New DevComponents.Editors.DoubleInput()
        Me.SettingComboBoxH7 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem22 = New DevComponents.Editors.ComboItem()
        Me.ComboItem23 = New DevComponents.Editors.ComboItem()
        Me.ComboItem24 = New DevComponents.Editors.ComboItem()
        Me.SettingComboBoxV7 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem37 = New DevComponents.Editors.ComboItem()
        Me.ComboItem38 = New DevComponents.Editors.ComboItem()
        Me.ComboItem39 = New DevComponents.Editors.ComboItem()
        Me.CHB_all7 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S8 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O8 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K8 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E8 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_8 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_8 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_8 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_8 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_8 = New DevComponents.Editors.DoubleInput()
        Me.SettingComboBoxH8 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem19 = New DevComponents.Editors.ComboItem()
        Me.ComboItem20 = New DevComponents.Editors.ComboItem()
        Me.ComboItem21 = New DevComponents.Editors.ComboItem()
        Me.WV8 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem52 = New DevComponents.Editors.ComboItem()
        Me.ComboItem53 = New DevComponents.Editors.ComboItem()
        Me.ComboItem54 = New DevComponents.Editors.ComboItem()
        Me.CHB_all8 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label_S9 = New DevComponents.DotNetBar.LabelX()
        Me.Button_O9 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K9 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_E9 = New DevComponents.DotNetBar.ButtonX()
        Me.II_Od_strony_9 = New DevComponents.Editors.IntegerInput()
        Me.II_Do_strony_9 = New DevComponents.Editors.IntegerInput()
        Me.II_Zacznij_9 = New DevComponents.Editors.IntegerInput()
        Me.DI_poziom_9 = New DevComponents.Editors.DoubleInput()
        Me.DI_pion_9 = New DevComponents.Editors.DoubleInput()
        Me.WH9 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem16 = New DevComponents.Editors.ComboItem()
        Me.ComboItem17 = New DevComponents.Editors.ComboItem()
        Me.ComboItem18 = New DevComponents.Editors.ComboItem()
        Me.WV9 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem49 = New DevComponents.Editors.ComboItem()
        Me.ComboItem50 = New DevComponents.Editors.ComboItem()
        Me.ComboItem51 = New DevComponents.Editors.ComboItem()
        Me.CHB_all9 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_SiatkaMM = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Polacz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Zamknij = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_RozmiarStronyDefiniowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.NUD_ilosc_stron_NK = New DevComponents.Editors.IntegerInput()
        Me.NUD_szerokosc_strony_NK = New DevComponents.Editors.DoubleInput()
        Me.NUD_wysokosc_strony_NK = New DevComponents.Editors.DoubleInput()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_WykonajTest = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.PanelExPRZY = New DevComponents.DotNetBar.PanelEx()
        Me.lbl1 = New DevComponents.DotNetBar.LabelX()
        Me.lbl2 = New DevComponents.DotNetBar.LabelX()
        Me.lbl3 = New DevComponents.DotNetBar.LabelX()
        Me.lbl4 = New DevComponents.DotNetBar.LabelX()
        Me.lbl5 = New DevComponents.DotNetBar.LabelX()
        Me.lbl6 = New DevComponents.DotNetBar.LabelX()
        Me.lbl7 = New DevComponents.DotNetBar.LabelX()
        Me.lbl8 = New DevComponents.DotNetBar.LabelX()
        Me.lbl9 = New DevComponents.DotNetBar.LabelX()
        Me.lbl10 = New DevComponents.DotNetBar.LabelX()
        Me.lbl11 = New DevComponents.DotNetBar.LabelX()
        Me.lbl12 = New DevComponents.DotNetBar.LabelX()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape2 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape3 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape6 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape7 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape8 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape9 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape10 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape11 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape12 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OvalShape13 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ramka1.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.GP_WlasneRozmiary.SuspendLayout()
        Me.PanelExPRZY.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'ramka1
        '
        Me.ramka1.Controls.Add(Me.TableLayoutPanel13)
        Me.ramka1.Location = New System.Drawing.Point(6, 6)
        Me.ramka1.Name = "ramka1"
        Me.ramka1.Size = New System.Drawing.Size(1228, 340)
        Me.ramka1.Text = "ramka1"
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.ColumnCount = 6
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel9, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel10, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel8, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel7, 4, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel11, 5, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.RowCount = 11
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX12, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX13, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S0, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O0, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K0, 2, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E0, 3, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S1, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O1, 1, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K1, 2, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E1, 3, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S2, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O2, 1, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K2, 2, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E2, 3, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S3, 0, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O3, 1, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K3, 2, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E3, 3, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S4, 0, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O4, 1, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K4, 2, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E4, 3, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S5, 0, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O5, 1, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K5, 2, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E5, 3, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S6, 0, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O6, 1, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K6, 2, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E6, 3, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S7, 0, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O7, 1, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K7, 2, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E7, 3, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S8, 0, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O8, 1, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K8, 2, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E8, 3, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S9, 0, 10)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_O9, 1, 10)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K9, 2, 10)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E9, 3, 10)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.RowCount = 11
        Me.TableLayoutPanel9.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.LabelX3, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_0, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_0, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_1, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_1, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_2, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_2, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_3, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_3, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_4, 0, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_4, 1, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_5, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_5, 1, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_6, 0, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_6, 1, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_7, 0, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_7, 1, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_8, 0, 9)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_8, 1, 9)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Od_strony_9, 0, 10)
        Me.TableLayoutPanel9.Controls.Add(Me.II_Do_strony_9, 1, 10)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.RowCount = 11
        Me.TableLayoutPanel10.Controls.Add(Me.LabelX4, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_0, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_1, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_2, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_3, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_4, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_5, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_6, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_7, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_8, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.II_Zacznij_9, 0, 10)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.RowCount = 11
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX5, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX6, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_0, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_0, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_1, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_1, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_2, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_2, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_3, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_3, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_4, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_4, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_5, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_5, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_6, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_6, 1, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_7, 0, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_7, 1, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_8, 0, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_8, 1, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_poziom_9, 0, 10)
        Me.TableLayoutPanel8.Controls.Add(Me.DI_pion_9, 1, 10)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.RowCount = 11
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX7, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelX8, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.WH0, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.WV0, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.WH1, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV1, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.WH2, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV2, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxH3, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV3, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxH4, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV4, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxH5, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV5, 1, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxH6, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV6, 1, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxH7, 0, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxV7, 1, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.SettingComboBoxH8, 0, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.WV8, 1, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.WH9, 0, 10)
        Me.TableLayoutPanel7.Controls.Add(Me.WV9, 1, 10)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.RowCount = 11
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX9, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all0, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all1, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all2, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all3, 0, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all4, 0, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all5, 0, 6)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all6, 0, 7)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all7, 0, 8)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all8, 0, 9)
        Me.TableLayoutPanel11.Controls.Add(Me.CHB_all9, 0, 10)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'LabelX1
        '
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(190, 20)
        Me.LabelX1.Text = "LabelX1"
        '
        'LabelX12
        '
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(80, 20)
        Me.LabelX12.Text = "LabelX12"
        '
        'LabelX13
        '
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(80, 20)
        Me.LabelX13.Text = "LabelX13"
        '
        'LabelX2
        '
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(80, 20)
        Me.LabelX2.Text = "LabelX2"
        '
        'LabelX3
        '
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(80, 20)
        Me.LabelX3.Text = "LabelX3"
        '
        'LabelX4
        '
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(80, 20)
        Me.LabelX4.Text = "LabelX4"
        '
        'LabelX5
        '
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(80, 20)
        Me.LabelX5.Text = "LabelX5"
        '
        'LabelX6
        '
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(80, 20)
        Me.LabelX6.Text = "LabelX6"
        '
        'LabelX7
        '
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(80, 20)
        Me.LabelX7.Text = "LabelX7"
        '
        'LabelX8
        '
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(80, 20)
        Me.LabelX8.Text = "LabelX8"
        '
        'LabelX9
        '
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(80, 20)
        Me.LabelX9.Text = "LabelX9"
        '
        'Label_S0
        '
        Me.Label_S0.Enabled = False
        Me.Label_S0.Name = "Label_S0"
        Me.Label_S0.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O0
        '
        Me.Button_O0.Name = "Button_O0"
        Me.Button_O0.Size = New System.Drawing.Size(80, 22)
        Me.Button_O0.Text = "Button_O0"
        '
        'Button_K0
        '
        Me.Button_K0.Enabled = False
        Me.Button_K0.Name = "Button_K0"
        Me.Button_K0.Size = New System.Drawing.Size(80, 22)
        Me.Button_K0.Text = "Button_K0"
        '
        'Button_E0
        '
        Me.Button_E0.Enabled = False
        Me.Button_E0.Name = "Button_E0"
        Me.Button_E0.Size = New System.Drawing.Size(80, 22)
        Me.Button_E0.Text = "Button_E0"
        '
        'II_Od_strony_0
        '
        Me.II_Od_strony_0.Enabled = False
        Me.II_Od_strony_0.MaxValue = 1
        Me.II_Od_strony_0.MinValue = 1
        Me.II_Od_strony_0.ShowUpDown = True
        Me.II_Od_strony_0.Value = 1
        Me.II_Od_strony_0.Name = "II_Od_strony_0"
        Me.II_Od_strony_0.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_0
        '
        Me.II_Do_strony_0.Enabled = False
        Me.II_Do_strony_0.MaxValue = 1
        Me.II_Do_strony_0.MinValue = 1
        Me.II_Do_strony_0.ShowUpDown = True
        Me.II_Do_strony_0.Value = 1
        Me.II_Do_strony_0.Name = "II_Do_strony_0"
        Me.II_Do_strony_0.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_0
        '
        Me.II_Zacznij_0.Enabled = False
        Me.II_Zacznij_0.MaxValue = 1
        Me.II_Zacznij_0.MinValue = 1
        Me.II_Zacznij_0.ShowUpDown = True
        Me.II_Zacznij_0.Value = 1
        Me.II_Zacznij_0.Name = "II_Zacznij_0"
        Me.II_Zacznij_0.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_0
        '
        Me.DI_poziom_0.Enabled = False
        Me.DI_poziom_0.MaxValue = 10000
        Me.DI_poziom_0.MinValue = -10000
        Me.DI_poziom_0.ShowUpDown = True
        Me.DI_poziom_0.Name = "DI_poziom_0"
        Me.DI_poziom_0.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_0
        '
        Me.DI_pion_0.Enabled = False
        Me.DI_pion_0.MaxValue = 10000
        Me.DI_pion_0.MinValue = -10000
        Me.DI_pion_0.ShowUpDown = True
        Me.DI_pion_0.Name = "DI_pion_0"
        Me.DI_pion_0.Size = New System.Drawing.Size(80, 20)
        '
        'WH0
        '
        Me.WH0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WH0.Enabled = False
        Me.WH0.Items.AddRange(New Object() {Me.L, Me.C, Me.P})
        Me.WH0.Name = "WH0"
        Me.WH0.SelectedIndex = 0
        Me.WH0.Size = New System.Drawing.Size(80, 20)
        '
        'L
        '
        Me.L.Text = Messages.ResourceStringL
        '
        'C
        '
        Me.C.Text = Messages.ResourceStringC
        '
        'P
        '
        Me.P.Text = Messages.ResourceStringP
        '
        'WV0
        '
        Me.WV0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WV0.Enabled = False
        Me.WV0.Items.AddRange(New Object() {Me.G, Me.ComboItem56, Me.ComboItem57})
        Me.WV0.Name = "WV0"
        Me.WV0.SelectedIndex = 0
        Me.WV0.Size = New System.Drawing.Size(80, 20)
        '
        'G
        '
        Me.G.Text = Messages.ResourceStringG
        '
        'ComboItem56
        '
        Me.ComboItem56.Text = Messages.ResourceStringC
        '
        'ComboItem57
        '
        Me.ComboItem57.Text = Messages.ResourceStringD
        '
        'CHB_all0
        '
        Me.CHB_all0.Enabled = False
        Me.CHB_all0.Name = "CHB_all0"
        Me.CHB_all0.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S1
        '
        Me.Label_S1.Enabled = False
        Me.Label_S1.Name = "Label_S1"
        Me.Label_S1.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O1
        '
        Me.Button_O1.Name = "Button_O1"
        Me.Button_O1.Size = New System.Drawing.Size(80, 22)
        Me.Button_O1.Text = "Button_O1"
        '
        'Button_K1
        '
        Me.Button_K1.Enabled = False
        Me.Button_K1.Name = "Button_K1"
        Me.Button_K1.Size = New System.Drawing.Size(80, 22)
        Me.Button_K1.Text = "Button_K1"
        '
        'Button_E1
        '
        Me.Button_E1.Enabled = False
        Me.Button_E1.Name = "Button_E1"
        Me.Button_E1.Size = New System.Drawing.Size(80, 22)
        Me.Button_E1.Text = "Button_E1"
        '
        'II_Od_strony_1
        '
        Me.II_Od_strony_1.Enabled = False
        Me.II_Od_strony_1.MaxValue = 1
        Me.II_Od_strony_1.MinValue = 1
        Me.II_Od_strony_1.ShowUpDown = True
        Me.II_Od_strony_1.Value = 1
        Me.II_Od_strony_1.Name = "II_Od_strony_1"
        Me.II_Od_strony_1.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_1
        '
        Me.II_Do_strony_1.Enabled = False
        Me.II_Do_strony_1.MaxValue = 1
        Me.II_Do_strony_1.MinValue = 1
        Me.II_Do_strony_1.ShowUpDown = True
        Me.II_Do_strony_1.Value = 1
        Me.II_Do_strony_1.Name = "II_Do_strony_1"
        Me.II_Do_strony_1.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_1
        '
        Me.II_Zacznij_1.Enabled = False
        Me.II_Zacznij_1.MaxValue = 1
        Me.II_Zacznij_1.MinValue = 1
        Me.II_Zacznij_1.ShowUpDown = True
        Me.II_Zacznij_1.Value = 1
        Me.II_Zacznij_1.Name = "II_Zacznij_1"
        Me.II_Zacznij_1.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_1
        '
        Me.DI_poziom_1.Enabled = False
        Me.DI_poziom_1.MaxValue = 10000
        Me.DI_poziom_1.MinValue = -10000
        Me.DI_poziom_1.ShowUpDown = True
        Me.DI_poziom_1.Name = "DI_poziom_1"
        Me.DI_poziom_1.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_1
        '
        Me.DI_pion_1.Enabled = False
        Me.DI_pion_1.MaxValue = 10000
        Me.DI_pion_1.MinValue = -10000
        Me.DI_pion_1.ShowUpDown = True
        Me.DI_pion_1.Name = "DI_pion_1"
        Me.DI_pion_1.Size = New System.Drawing.Size(80, 20)
        '
        'WH1
        '
        Me.WH1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WH1.Enabled = False
        Me.WH1.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2, Me.ComboItem3})
        Me.WH1.Name = "WH1"
        Me.WH1.SelectedIndex = 0
        Me.WH1.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = Messages.ResourceStringL
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = Messages.ResourceStringC
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV1
        '
        Me.SettingComboBoxV1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV1.Enabled = False
        Me.SettingComboBoxV1.Items.AddRange(New Object() {Me.ComboItem28, Me.ComboItem29, Me.ComboItem30})
        Me.SettingComboBoxV1.Name = "WV1"
        Me.SettingComboBoxV1.SelectedIndex = 0
        Me.SettingComboBoxV1.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem28
        '
        Me.ComboItem28.Text = Messages.ResourceStringG
        '
        'ComboItem29
        '
        Me.ComboItem29.Text = Messages.ResourceStringC
        '
        'ComboItem30
        '
        Me.ComboItem30.Text = Messages.ResourceStringD
        '
        'CHB_all1
        '
        Me.CHB_all1.Enabled = False
        Me.CHB_all1.Name = "CHB_all1"
        Me.CHB_all1.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S2
        '
        Me.Label_S2.Enabled = False
        Me.Label_S2.Name = "Label_S2"
        Me.Label_S2.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O2
        '
        Me.Button_O2.Name = "Button_O2"
        Me.Button_O2.Size = New System.Drawing.Size(80, 22)
        Me.Button_O2.Text = "Button_O2"
        '
        'Button_K2
        '
        Me.Button_K2.Enabled = False
        Me.Button_K2.Name = "Button_K2"
        Me.Button_K2.Size = New System.Drawing.Size(80, 22)
        Me.Button_K2.Text = "Button_K2"
        '
        'Button_E2
        '
        Me.Button_E2.Enabled = False
        Me.Button_E2.Name = "Button_E2"
        Me.Button_E2.Size = New System.Drawing.Size(80, 22)
        Me.Button_E2.Text = "Button_E2"
        '
        'II_Od_strony_2
        '
        Me.II_Od_strony_2.Enabled = False
        Me.II_Od_strony_2.MaxValue = 1
        Me.II_Od_strony_2.MinValue = 1
        Me.II_Od_strony_2.ShowUpDown = True
        Me.II_Od_strony_2.Value = 1
        Me.II_Od_strony_2.Name = "II_Od_strony_2"
        Me.II_Od_strony_2.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_2
        '
        Me.II_Do_strony_2.Enabled = False
        Me.II_Do_strony_2.MaxValue = 1
        Me.II_Do_strony_2.MinValue = 1
        Me.II_Do_strony_2.ShowUpDown = True
        Me.II_Do_strony_2.Value = 1
        Me.II_Do_strony_2.Name = "II_Do_strony_2"
        Me.II_Do_strony_2.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_2
        '
        Me.II_Zacznij_2.Enabled = False
        Me.II_Zacznij_2.MaxValue = 1
        Me.II_Zacznij_2.MinValue = 1
        Me.II_Zacznij_2.ShowUpDown = True
        Me.II_Zacznij_2.Value = 1
        Me.II_Zacznij_2.Name = "II_Zacznij_2"
        Me.II_Zacznij_2.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_2
        '
        Me.DI_poziom_2.Enabled = False
        Me.DI_poziom_2.MaxValue = 10000
        Me.DI_poziom_2.MinValue = -10000
        Me.DI_poziom_2.ShowUpDown = True
        Me.DI_poziom_2.Name = "DI_poziom_2"
        Me.DI_poziom_2.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_2
        '
        Me.DI_pion_2.Enabled = False
        Me.DI_pion_2.MaxValue = 10000
        Me.DI_pion_2.MinValue = -10000
        Me.DI_pion_2.ShowUpDown = True
        Me.DI_pion_2.Name = "DI_pion_2"
        Me.DI_pion_2.Size = New System.Drawing.Size(80, 20)
        '
        'WH2
        '
        Me.WH2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WH2.Enabled = False
        Me.WH2.Items.AddRange(New Object() {Me.ComboItem4, Me.ComboItem5, Me.ComboItem6})
        Me.WH2.Name = "WH2"
        Me.WH2.SelectedIndex = 0
        Me.WH2.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem4
        '
        Me.ComboItem4.Text = Messages.ResourceStringL
        '
        'ComboItem5
        '
        Me.ComboItem5.Text = Messages.ResourceStringC
        '
        'ComboItem6
        '
        Me.ComboItem6.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV2
        '
        Me.SettingComboBoxV2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV2.Enabled = False
        Me.SettingComboBoxV2.Items.AddRange(New Object() {Me.ComboItem34, Me.ComboItem35, Me.ComboItem36})
        Me.SettingComboBoxV2.Name = "WV2"
        Me.SettingComboBoxV2.SelectedIndex = 0
        Me.SettingComboBoxV2.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem34
        '
        Me.ComboItem34.Text = Messages.ResourceStringG
        '
        'ComboItem35
        '
        Me.ComboItem35.Text = Messages.ResourceStringC
        '
        'ComboItem36
        '
        Me.ComboItem36.Text = Messages.ResourceStringD
        '
        'CHB_all2
        '
        Me.CHB_all2.Enabled = False
        Me.CHB_all2.Name = "CHB_all2"
        Me.CHB_all2.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S3
        '
        Me.Label_S3.Enabled = False
        Me.Label_S3.Name = "Label_S3"
        Me.Label_S3.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O3
        '
        Me.Button_O3.Name = "Button_O3"
        Me.Button_O3.Size = New System.Drawing.Size(80, 22)
        Me.Button_O3.Text = "Button_O3"
        '
        'Button_K3
        '
        Me.Button_K3.Enabled = False
        Me.Button_K3.Name = "Button_K3"
        Me.Button_K3.Size = New System.Drawing.Size(80, 22)
        Me.Button_K3.Text = "Button_K3"
        '
        'Button_E3
        '
        Me.Button_E3.Enabled = False
        Me.Button_E3.Name = "Button_E3"
        Me.Button_E3.Size = New System.Drawing.Size(80, 22)
        Me.Button_E3.Text = "Button_E3"
        '
        'II_Od_strony_3
        '
        Me.II_Od_strony_3.Enabled = False
        Me.II_Od_strony_3.MaxValue = 1
        Me.II_Od_strony_3.MinValue = 1
        Me.II_Od_strony_3.ShowUpDown = True
        Me.II_Od_strony_3.Value = 1
        Me.II_Od_strony_3.Name = "II_Od_strony_3"
        Me.II_Od_strony_3.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_3
        '
        Me.II_Do_strony_3.Enabled = False
        Me.II_Do_strony_3.MaxValue = 1
        Me.II_Do_strony_3.MinValue = 1
        Me.II_Do_strony_3.ShowUpDown = True
        Me.II_Do_strony_3.Value = 1
        Me.II_Do_strony_3.Name = "II_Do_strony_3"
        Me.II_Do_strony_3.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_3
        '
        Me.II_Zacznij_3.Enabled = False
        Me.II_Zacznij_3.MaxValue = 1
        Me.II_Zacznij_3.MinValue = 1
        Me.II_Zacznij_3.ShowUpDown = True
        Me.II_Zacznij_3.Value = 1
        Me.II_Zacznij_3.Name = "II_Zacznij_3"
        Me.II_Zacznij_3.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_3
        '
        Me.DI_poziom_3.Enabled = False
        Me.DI_poziom_3.MaxValue = 10000
        Me.DI_poziom_3.MinValue = -10000
        Me.DI_poziom_3.ShowUpDown = True
        Me.DI_poziom_3.Name = "DI_poziom_3"
        Me.DI_poziom_3.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_3
        '
        Me.DI_pion_3.Enabled = False
        Me.DI_pion_3.MaxValue = 10000
        Me.DI_pion_3.MinValue = -10000
        Me.DI_pion_3.ShowUpDown = True
        Me.DI_pion_3.Name = "DI_pion_3"
        Me.DI_pion_3.Size = New System.Drawing.Size(80, 20)
        '
        'SettingComboBoxH3
        '
        Me.SettingComboBoxH3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxH3.Enabled = False
        Me.SettingComboBoxH3.Items.AddRange(New Object() {Me.ComboItem13, Me.ComboItem14, Me.ComboItem15})
        Me.SettingComboBoxH3.Name = "WH3"
        Me.SettingComboBoxH3.SelectedIndex = 0
        Me.SettingComboBoxH3.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem13
        '
        Me.ComboItem13.Text = Messages.ResourceStringL
        '
        'ComboItem14
        '
        Me.ComboItem14.Text = Messages.ResourceStringC
        '
        'ComboItem15
        '
        Me.ComboItem15.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV3
        '
        Me.SettingComboBoxV3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV3.Enabled = False
        Me.SettingComboBoxV3.Items.AddRange(New Object() {Me.ComboItem31, Me.ComboItem32, Me.ComboItem33})
        Me.SettingComboBoxV3.Name = "WV3"
        Me.SettingComboBoxV3.SelectedIndex = 0
        Me.SettingComboBoxV3.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem31
        '
        Me.ComboItem31.Text = Messages.ResourceStringG
        '
        'ComboItem32
        '
        Me.ComboItem32.Text = Messages.ResourceStringC
        '
        'ComboItem33
        '
        Me.ComboItem33.Text = Messages.ResourceStringD
        '
        'CHB_all3
        '
        Me.CHB_all3.Enabled = False
        Me.CHB_all3.Name = "CHB_all3"
        Me.CHB_all3.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S4
        '
        Me.Label_S4.Enabled = False
        Me.Label_S4.Name = "Label_S4"
        Me.Label_S4.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O4
        '
        Me.Button_O4.Name = "Button_O4"
        Me.Button_O4.Size = New System.Drawing.Size(80, 22)
        Me.Button_O4.Text = "Button_O4"
        '
        'Button_K4
        '
        Me.Button_K4.Enabled = False
        Me.Button_K4.Name = "Button_K4"
        Me.Button_K4.Size = New System.Drawing.Size(80, 22)
        Me.Button_K4.Text = "Button_K4"
        '
        'Button_E4
        '
        Me.Button_E4.Enabled = False
        Me.Button_E4.Name = "Button_E4"
        Me.Button_E4.Size = New System.Drawing.Size(80, 22)
        Me.Button_E4.Text = "Button_E4"
        '
        'II_Od_strony_4
        '
        Me.II_Od_strony_4.Enabled = False
        Me.II_Od_strony_4.MaxValue = 1
        Me.II_Od_strony_4.MinValue = 1
        Me.II_Od_strony_4.ShowUpDown = True
        Me.II_Od_strony_4.Value = 1
        Me.II_Od_strony_4.Name = "II_Od_strony_4"
        Me.II_Od_strony_4.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_4
        '
        Me.II_Do_strony_4.Enabled = False
        Me.II_Do_strony_4.MaxValue = 1
        Me.II_Do_strony_4.MinValue = 1
        Me.II_Do_strony_4.ShowUpDown = True
        Me.II_Do_strony_4.Value = 1
        Me.II_Do_strony_4.Name = "II_Do_strony_4"
        Me.II_Do_strony_4.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_4
        '
        Me.II_Zacznij_4.Enabled = False
        Me.II_Zacznij_4.MaxValue = 1
        Me.II_Zacznij_4.MinValue = 1
        Me.II_Zacznij_4.ShowUpDown = True
        Me.II_Zacznij_4.Value = 1
        Me.II_Zacznij_4.Name = "II_Zacznij_4"
        Me.II_Zacznij_4.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_4
        '
        Me.DI_poziom_4.Enabled = False
        Me.DI_poziom_4.MaxValue = 10000
        Me.DI_poziom_4.MinValue = -10000
        Me.DI_poziom_4.ShowUpDown = True
        Me.DI_poziom_4.Name = "DI_poziom_4"
        Me.DI_poziom_4.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_4
        '
        Me.DI_pion_4.Enabled = False
        Me.DI_pion_4.MaxValue = 10000
        Me.DI_pion_4.MinValue = -10000
        Me.DI_pion_4.ShowUpDown = True
        Me.DI_pion_4.Name = "DI_pion_4"
        Me.DI_pion_4.Size = New System.Drawing.Size(80, 20)
        '
        'SettingComboBoxH4
        '
        Me.SettingComboBoxH4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxH4.Enabled = False
        Me.SettingComboBoxH4.Items.AddRange(New Object() {Me.ComboItem10, Me.ComboItem11, Me.ComboItem12})
        Me.SettingComboBoxH4.Name = "WH4"
        Me.SettingComboBoxH4.SelectedIndex = 0
        Me.SettingComboBoxH4.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem10
        '
        Me.ComboItem10.Text = Messages.ResourceStringL
        '
        'ComboItem11
        '
        Me.ComboItem11.Text = Messages.ResourceStringC
        '
        'ComboItem12
        '
        Me.ComboItem12.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV4
        '
        Me.SettingComboBoxV4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV4.Enabled = False
        Me.SettingComboBoxV4.Items.AddRange(New Object() {Me.ComboItem46, Me.ComboItem47, Me.ComboItem48})
        Me.SettingComboBoxV4.Name = "WV4"
        Me.SettingComboBoxV4.SelectedIndex = 0
        Me.SettingComboBoxV4.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem46
        '
        Me.ComboItem46.Text = Messages.ResourceStringG
        '
        'ComboItem47
        '
        Me.ComboItem47.Text = Messages.ResourceStringC
        '
        'ComboItem48
        '
        Me.ComboItem48.Text = Messages.ResourceStringD
        '
        'CHB_all4
        '
        Me.CHB_all4.Enabled = False
        Me.CHB_all4.Name = "CHB_all4"
        Me.CHB_all4.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S5
        '
        Me.Label_S5.Enabled = False
        Me.Label_S5.Name = "Label_S5"
        Me.Label_S5.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O5
        '
        Me.Button_O5.Name = "Button_O5"
        Me.Button_O5.Size = New System.Drawing.Size(80, 22)
        Me.Button_O5.Text = "Button_O5"
        '
        'Button_K5
        '
        Me.Button_K5.Enabled = False
        Me.Button_K5.Name = "Button_K5"
        Me.Button_K5.Size = New System.Drawing.Size(80, 22)
        Me.Button_K5.Text = "Button_K5"
        '
        'Button_E5
        '
        Me.Button_E5.Enabled = False
        Me.Button_E5.Name = "Button_E5"
        Me.Button_E5.Size = New System.Drawing.Size(80, 22)
        Me.Button_E5.Text = "Button_E5"
        '
        'II_Od_strony_5
        '
        Me.II_Od_strony_5.Enabled = False
        Me.II_Od_strony_5.MaxValue = 1
        Me.II_Od_strony_5.MinValue = 1
        Me.II_Od_strony_5.ShowUpDown = True
        Me.II_Od_strony_5.Value = 1
        Me.II_Od_strony_5.Name = "II_Od_strony_5"
        Me.II_Od_strony_5.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_5
        '
        Me.II_Do_strony_5.Enabled = False
        Me.II_Do_strony_5.MaxValue = 1
        Me.II_Do_strony_5.MinValue = 1
        Me.II_Do_strony_5.ShowUpDown = True
        Me.II_Do_strony_5.Value = 1
        Me.II_Do_strony_5.Name = "II_Do_strony_5"
        Me.II_Do_strony_5.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_5
        '
        Me.II_Zacznij_5.Enabled = False
        Me.II_Zacznij_5.MaxValue = 1
        Me.II_Zacznij_5.MinValue = 1
        Me.II_Zacznij_5.ShowUpDown = True
        Me.II_Zacznij_5.Value = 1
        Me.II_Zacznij_5.Name = "II_Zacznij_5"
        Me.II_Zacznij_5.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_5
        '
        Me.DI_poziom_5.Enabled = False
        Me.DI_poziom_5.MaxValue = 10000
        Me.DI_poziom_5.MinValue = -10000
        Me.DI_poziom_5.ShowUpDown = True
        Me.DI_poziom_5.Name = "DI_poziom_5"
        Me.DI_poziom_5.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_5
        '
        Me.DI_pion_5.Enabled = False
        Me.DI_pion_5.MaxValue = 10000
        Me.DI_pion_5.MinValue = -10000
        Me.DI_pion_5.ShowUpDown = True
        Me.DI_pion_5.Name = "DI_pion_5"
        Me.DI_pion_5.Size = New System.Drawing.Size(80, 20)
        '
        'SettingComboBoxH5
        '
        Me.SettingComboBoxH5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxH5.Enabled = False
        Me.SettingComboBoxH5.Items.AddRange(New Object() {Me.ComboItem7, Me.ComboItem8, Me.ComboItem9})
        Me.SettingComboBoxH5.Name = "WH5"
        Me.SettingComboBoxH5.SelectedIndex = 0
        Me.SettingComboBoxH5.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem7
        '
        Me.ComboItem7.Text = Messages.ResourceStringL
        '
        'ComboItem8
        '
        Me.ComboItem8.Text = Messages.ResourceStringC
        '
        'ComboItem9
        '
        Me.ComboItem9.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV5
        '
        Me.SettingComboBoxV5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV5.Enabled = False
        Me.SettingComboBoxV5.Items.AddRange(New Object() {Me.ComboItem43, Me.ComboItem44, Me.ComboItem45})
        Me.SettingComboBoxV5.Name = "WV5"
        Me.SettingComboBoxV5.SelectedIndex = 0
        Me.SettingComboBoxV5.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem43
        '
        Me.ComboItem43.Text = Messages.ResourceStringG
        '
        'ComboItem44
        '
        Me.ComboItem44.Text = Messages.ResourceStringC
        '
        'ComboItem45
        '
        Me.ComboItem45.Text = Messages.ResourceStringD
        '
        'CHB_all5
        '
        Me.CHB_all5.Enabled = False
        Me.CHB_all5.Name = "CHB_all5"
        Me.CHB_all5.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S6
        '
        Me.Label_S6.Enabled = False
        Me.Label_S6.Name = "Label_S6"
        Me.Label_S6.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O6
        '
        Me.Button_O6.Name = "Button_O6"
        Me.Button_O6.Size = New System.Drawing.Size(80, 22)
        Me.Button_O6.Text = "Button_O6"
        '
        'Button_K6
        '
        Me.Button_K6.Enabled = False
        Me.Button_K6.Name = "Button_K6"
        Me.Button_K6.Size = New System.Drawing.Size(80, 22)
        Me.Button_K6.Text = "Button_K6"
        '
        'Button_E6
        '
        Me.Button_E6.Enabled = False
        Me.Button_E6.Name = "Button_E6"
        Me.Button_E6.Size = New System.Drawing.Size(80, 22)
        Me.Button_E6.Text = "Button_E6"
        '
        'II_Od_strony_6
        '
        Me.II_Od_strony_6.Enabled = False
        Me.II_Od_strony_6.MaxValue = 1
        Me.II_Od_strony_6.MinValue = 1
        Me.II_Od_strony_6.ShowUpDown = True
        Me.II_Od_strony_6.Value = 1
        Me.II_Od_strony_6.Name = "II_Od_strony_6"
        Me.II_Od_strony_6.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_6
        '
        Me.II_Do_strony_6.Enabled = False
        Me.II_Do_strony_6.MaxValue = 1
        Me.II_Do_strony_6.MinValue = 1
        Me.II_Do_strony_6.ShowUpDown = True
        Me.II_Do_strony_6.Value = 1
        Me.II_Do_strony_6.Name = "II_Do_strony_6"
        Me.II_Do_strony_6.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_6
        '
        Me.II_Zacznij_6.Enabled = False
        Me.II_Zacznij_6.MaxValue = 1
        Me.II_Zacznij_6.MinValue = 1
        Me.II_Zacznij_6.ShowUpDown = True
        Me.II_Zacznij_6.Value = 1
        Me.II_Zacznij_6.Name = "II_Zacznij_6"
        Me.II_Zacznij_6.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_6
        '
        Me.DI_poziom_6.Enabled = False
        Me.DI_poziom_6.MaxValue = 10000
        Me.DI_poziom_6.MinValue = -10000
        Me.DI_poziom_6.ShowUpDown = True
        Me.DI_poziom_6.Name = "DI_poziom_6"
        Me.DI_poziom_6.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_6
        '
        Me.DI_pion_6.Enabled = False
        Me.DI_pion_6.MaxValue = 10000
        Me.DI_pion_6.MinValue = -10000
        Me.DI_pion_6.ShowUpDown = True
        Me.DI_pion_6.Name = "DI_pion_6"
        Me.DI_pion_6.Size = New System.Drawing.Size(80, 20)
        '
        'SettingComboBoxH6
        '
        Me.SettingComboBoxH6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxH6.Enabled = False
        Me.SettingComboBoxH6.Items.AddRange(New Object() {Me.ComboItem25, Me.ComboItem26, Me.ComboItem27})
        Me.SettingComboBoxH6.Name = "WH6"
        Me.SettingComboBoxH6.SelectedIndex = 0
        Me.SettingComboBoxH6.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem25
        '
        Me.ComboItem25.Text = Messages.ResourceStringL
        '
        'ComboItem26
        '
        Me.ComboItem26.Text = Messages.ResourceStringC
        '
        'ComboItem27
        '
        Me.ComboItem27.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV6
        '
        Me.SettingComboBoxV6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV6.Enabled = False
        Me.SettingComboBoxV6.Items.AddRange(New Object() {Me.ComboItem40, Me.ComboItem41, Me.ComboItem42})
        Me.SettingComboBoxV6.Name = "WV6"
        Me.SettingComboBoxV6.SelectedIndex = 0
        Me.SettingComboBoxV6.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem40
        '
        Me.ComboItem40.Text = Messages.ResourceStringG
        '
        'ComboItem41
        '
        Me.ComboItem41.Text = Messages.ResourceStringC
        '
        'ComboItem42
        '
        Me.ComboItem42.Text = Messages.ResourceStringD
        '
        'CHB_all6
        '
        Me.CHB_all6.Enabled = False
        Me.CHB_all6.Name = "CHB_all6"
        Me.CHB_all6.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S7
        '
        Me.Label_S7.Enabled = False
        Me.Label_S7.Name = "Label_S7"
        Me.Label_S7.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O7
        '
        Me.Button_O7.Name = "Button_O7"
        Me.Button_O7.Size = New System.Drawing.Size(80, 22)
        Me.Button_O7.Text = "Button_O7"
        '
        'Button_K7
        '
        Me.Button_K7.Enabled = False
        Me.Button_K7.Name = "Button_K7"
        Me.Button_K7.Size = New System.Drawing.Size(80, 22)
        Me.Button_K7.Text = "Button_K7"
        '
        'Button_E7
        '
        Me.Button_E7.Enabled = False
        Me.Button_E7.Name = "Button_E7"
        Me.Button_E7.Size = New System.Drawing.Size(80, 22)
        Me.Button_E7.Text = "Button_E7"
        '
        'II_Od_strony_7
        '
        Me.II_Od_strony_7.Enabled = False
        Me.II_Od_strony_7.MaxValue = 1
        Me.II_Od_strony_7.MinValue = 1
        Me.II_Od_strony_7.ShowUpDown = True
        Me.II_Od_strony_7.Value = 1
        Me.II_Od_strony_7.Name = "II_Od_strony_7"
        Me.II_Od_strony_7.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_7
        '
        Me.II_Do_strony_7.Enabled = False
        Me.II_Do_strony_7.MaxValue = 1
        Me.II_Do_strony_7.MinValue = 1
        Me.II_Do_strony_7.ShowUpDown = True
        Me.II_Do_strony_7.Value = 1
        Me.II_Do_strony_7.Name = "II_Do_strony_7"
        Me.II_Do_strony_7.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_7
        '
        Me.II_Zacznij_7.Enabled = False
        Me.II_Zacznij_7.MaxValue = 1
        Me.II_Zacznij_7.MinValue = 1
        Me.II_Zacznij_7.ShowUpDown = True
        Me.II_Zacznij_7.Value = 1
        Me.II_Zacznij_7.Name = "II_Zacznij_7"
        Me.II_Zacznij_7.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_7
        '
        Me.DI_poziom_7.Enabled = False
        Me.DI_poziom_7.MaxValue = 10000
        Me.DI_poziom_7.MinValue = -10000
        Me.DI_poziom_7.ShowUpDown = True
        Me.DI_poziom_7.Name = "DI_poziom_7"
        Me.DI_poziom_7.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_7
        '
        Me.DI_pion_7.Enabled = False
        Me.DI_pion_7.MaxValue = 10000
        Me.DI_pion_7.MinValue = -10000
        Me.DI_pion_7.ShowUpDown = True
        Me.DI_pion_7.Name = "DI_pion_7"
        Me.DI_pion_7.Size = New System.Drawing.Size(80, 20)
        '
        'SettingComboBoxH7
        '
        Me.SettingComboBoxH7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxH7.Enabled = False
        Me.SettingComboBoxH7.Items.AddRange(New Object() {Me.ComboItem22, Me.ComboItem23, Me.ComboItem24})
        Me.SettingComboBoxH7.Name = "WH7"
        Me.SettingComboBoxH7.SelectedIndex = 0
        Me.SettingComboBoxH7.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem22
        '
        Me.ComboItem22.Text = Messages.ResourceStringL
        '
        'ComboItem23
        '
        Me.ComboItem23.Text = Messages.ResourceStringC
        '
        'ComboItem24
        '
        Me.ComboItem24.Text = Messages.ResourceStringP
        '
        'SettingComboBoxV7
        '
        Me.SettingComboBoxV7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxV7.Enabled = False
        Me.SettingComboBoxV7.Items.AddRange(New Object() {Me.ComboItem37, Me.ComboItem38, Me.ComboItem39})
        Me.SettingComboBoxV7.Name = "WV7"
        Me.SettingComboBoxV7.SelectedIndex = 0
        Me.SettingComboBoxV7.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem37
        '
        Me.ComboItem37.Text = Messages.ResourceStringG
        '
        'ComboItem38
        '
        Me.ComboItem38.Text = Messages.ResourceStringC
        '
        'ComboItem39
        '
        Me.ComboItem39.Text = Messages.ResourceStringD
        '
        'CHB_all7
        '
        Me.CHB_all7.Enabled = False
        Me.CHB_all7.Name = "CHB_all7"
        Me.CHB_all7.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S8
        '
        Me.Label_S8.Enabled = False
        Me.Label_S8.Name = "Label_S8"
        Me.Label_S8.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O8
        '
        Me.Button_O8.Name = "Button_O8"
        Me.Button_O8.Size = New System.Drawing.Size(80, 22)
        Me.Button_O8.Text = "Button_O8"
        '
        'Button_K8
        '
        Me.Button_K8.Enabled = False
        Me.Button_K8.Name = "Button_K8"
        Me.Button_K8.Size = New System.Drawing.Size(80, 22)
        Me.Button_K8.Text = "Button_K8"
        '
        'Button_E8
        '
        Me.Button_E8.Enabled = False
        Me.Button_E8.Name = "Button_E8"
        Me.Button_E8.Size = New System.Drawing.Size(80, 22)
        Me.Button_E8.Text = "Button_E8"
        '
        'II_Od_strony_8
        '
        Me.II_Od_strony_8.Enabled = False
        Me.II_Od_strony_8.MaxValue = 1
        Me.II_Od_strony_8.MinValue = 1
        Me.II_Od_strony_8.ShowUpDown = True
        Me.II_Od_strony_8.Value = 1
        Me.II_Od_strony_8.Name = "II_Od_strony_8"
        Me.II_Od_strony_8.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_8
        '
        Me.II_Do_strony_8.Enabled = False
        Me.II_Do_strony_8.MaxValue = 1
        Me.II_Do_strony_8.MinValue = 1
        Me.II_Do_strony_8.ShowUpDown = True
        Me.II_Do_strony_8.Value = 1
        Me.II_Do_strony_8.Name = "II_Do_strony_8"
        Me.II_Do_strony_8.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_8
        '
        Me.II_Zacznij_8.Enabled = False
        Me.II_Zacznij_8.MaxValue = 1
        Me.II_Zacznij_8.MinValue = 1
        Me.II_Zacznij_8.ShowUpDown = True
        Me.II_Zacznij_8.Value = 1
        Me.II_Zacznij_8.Name = "II_Zacznij_8"
        Me.II_Zacznij_8.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_8
        '
        Me.DI_poziom_8.Enabled = False
        Me.DI_poziom_8.MaxValue = 10000
        Me.DI_poziom_8.MinValue = -10000
        Me.DI_poziom_8.ShowUpDown = True
        Me.DI_poziom_8.Name = "DI_poziom_8"
        Me.DI_poziom_8.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_8
        '
        Me.DI_pion_8.Enabled = False
        Me.DI_pion_8.MaxValue = 10000
        Me.DI_pion_8.MinValue = -10000
        Me.DI_pion_8.ShowUpDown = True
        Me.DI_pion_8.Name = "DI_pion_8"
        Me.DI_pion_8.Size = New System.Drawing.Size(80, 20)
        '
        'SettingComboBoxH8
        '
        Me.SettingComboBoxH8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SettingComboBoxH8.Enabled = False
        Me.SettingComboBoxH8.Items.AddRange(New Object() {Me.ComboItem19, Me.ComboItem20, Me.ComboItem21})
        Me.SettingComboBoxH8.Name = "WH8"
        Me.SettingComboBoxH8.SelectedIndex = 0
        Me.SettingComboBoxH8.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem19
        '
        Me.ComboItem19.Text = Messages.ResourceStringL
        '
        'ComboItem20
        '
        Me.ComboItem20.Text = Messages.ResourceStringC
        '
        'ComboItem21
        '
        Me.ComboItem21.Text = Messages.ResourceStringP
        '
        'WV8
        '
        Me.WV8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WV8.Enabled = False
        Me.WV8.Items.AddRange(New Object() {Me.ComboItem52, Me.ComboItem53, Me.ComboItem54})
        Me.WV8.Name = "WV8"
        Me.WV8.SelectedIndex = 0
        Me.WV8.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem52
        '
        Me.ComboItem52.Text = Messages.ResourceStringG
        '
        'ComboItem53
        '
        Me.ComboItem53.Text = Messages.ResourceStringC
        '
        'ComboItem54
        '
        Me.ComboItem54.Text = Messages.ResourceStringD
        '
        'CHB_all8
        '
        Me.CHB_all8.Enabled = False
        Me.CHB_all8.Name = "CHB_all8"
        Me.CHB_all8.Size = New System.Drawing.Size(80, 20)
        '
        'Label_S9
        '
        Me.Label_S9.Enabled = False
        Me.Label_S9.Name = "Label_S9"
        Me.Label_S9.Size = New System.Drawing.Size(190, 20)
        '
        'Button_O9
        '
        Me.Button_O9.Name = "Button_O9"
        Me.Button_O9.Size = New System.Drawing.Size(80, 22)
        Me.Button_O9.Text = "Button_O9"
        '
        'Button_K9
        '
        Me.Button_K9.Enabled = False
        Me.Button_K9.Name = "Button_K9"
        Me.Button_K9.Size = New System.Drawing.Size(80, 22)
        Me.Button_K9.Text = "Button_K9"
        '
        'Button_E9
        '
        Me.Button_E9.Enabled = False
        Me.Button_E9.Name = "Button_E9"
        Me.Button_E9.Size = New System.Drawing.Size(80, 22)
        Me.Button_E9.Text = "Button_E9"
        '
        'II_Od_strony_9
        '
        Me.II_Od_strony_9.Enabled = False
        Me.II_Od_strony_9.MaxValue = 1
        Me.II_Od_strony_9.MinValue = 1
        Me.II_Od_strony_9.ShowUpDown = True
        Me.II_Od_strony_9.Value = 1
        Me.II_Od_strony_9.Name = "II_Od_strony_9"
        Me.II_Od_strony_9.Size = New System.Drawing.Size(80, 20)
        '
        'II_Do_strony_9
        '
        Me.II_Do_strony_9.Enabled = False
        Me.II_Do_strony_9.MaxValue = 1
        Me.II_Do_strony_9.MinValue = 1
        Me.II_Do_strony_9.ShowUpDown = True
        Me.II_Do_strony_9.Value = 1
        Me.II_Do_strony_9.Name = "II_Do_strony_9"
        Me.II_Do_strony_9.Size = New System.Drawing.Size(80, 20)
        '
        'II_Zacznij_9
        '
        Me.II_Zacznij_9.Enabled = False
        Me.II_Zacznij_9.MaxValue = 1
        Me.II_Zacznij_9.MinValue = 1
        Me.II_Zacznij_9.ShowUpDown = True
        Me.II_Zacznij_9.Value = 1
        Me.II_Zacznij_9.Name = "II_Zacznij_9"
        Me.II_Zacznij_9.Size = New System.Drawing.Size(80, 20)
        '
        'DI_poziom_9
        '
        Me.DI_poziom_9.Enabled = False
        Me.DI_poziom_9.MaxValue = 10000
        Me.DI_poziom_9.MinValue = -10000
        Me.DI_poziom_9.ShowUpDown = True
        Me.DI_poziom_9.Name = "DI_poziom_9"
        Me.DI_poziom_9.Size = New System.Drawing.Size(80, 20)
        '
        'DI_pion_9
        '
        Me.DI_pion_9.Enabled = False
        Me.DI_pion_9.MaxValue = 10000
        Me.DI_pion_9.MinValue = -10000
        Me.DI_pion_9.ShowUpDown = True
        Me.DI_pion_9.Name = "DI_pion_9"
        Me.DI_pion_9.Size = New System.Drawing.Size(80, 20)
        '
        'WH9
        '
        Me.WH9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WH9.Enabled = False
        Me.WH9.Items.AddRange(New Object() {Me.ComboItem16, Me.ComboItem17, Me.ComboItem18})
        Me.WH9.Name = "WH9"
        Me.WH9.SelectedIndex = 0
        Me.WH9.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem16
        '
        Me.ComboItem16.Text = Messages.ResourceStringL
        '
        'ComboItem17
        '
        Me.ComboItem17.Text = Messages.ResourceStringC
        '
        'ComboItem18
        '
        Me.ComboItem18.Text = Messages.ResourceStringP
        '
        'WV9
        '
        Me.WV9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WV9.Enabled = False
        Me.WV9.Items.AddRange(New Object() {Me.ComboItem49, Me.ComboItem50, Me.ComboItem51})
        Me.WV9.Name = "WV9"
        Me.WV9.SelectedIndex = 0
        Me.WV9.Size = New System.Drawing.Size(80, 20)
        '
        'ComboItem49
        '
        Me.ComboItem49.Text = Messages.ResourceStringG
        '
        'ComboItem50
        '
        Me.ComboItem50.Text = Messages.ResourceStringC
        '
        'ComboItem51
        '
        Me.ComboItem51.Text = Messages.ResourceStringD
        '
        'CHB_all9
        '
        Me.CHB_all9.Enabled = False
        Me.CHB_all9.Name = "CHB_all9"
        Me.CHB_all9.Size = New System.Drawing.Size(80, 20)
        '
        'GroupPanel1
        '
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel1.Location = New System.Drawing.Point(6, 352)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(620, 220)
        Me.GroupPanel1.Text = "GroupPanel1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GP_WlasneRozmiary, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX10, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_SiatkaMM, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX11, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_Polacz, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX14, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_Zamknij, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX15, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_RozmiarStronyDefiniowany, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'GP_WlasneRozmiary
        '
        Me.GP_WlasneRozmiary.Controls.Add(Me.TableLayoutPanel4)
        Me.GP_WlasneRozmiary.Name = "GP_WlasneRozmiary"
        Me.GP_WlasneRozmiary.Size = New System.Drawing.Size(200, 110)
        Me.GP_WlasneRozmiary.Text = "GP_WlasneRozmiary"
        Me.GP_WlasneRozmiary.Visible = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX16, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.NUD_ilosc_stron_NK, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX18, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.NUD_szerokosc_strony_NK, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX19, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.NUD_wysokosc_strony_NK, 1, 2)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX17, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblIloscStron, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'LabelX10
        '
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(90, 20)
        Me.LabelX10.Text = "LabelX10"
        '
        'LabelX11
        '
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(90, 20)
        Me.LabelX11.Text = "LabelX11"
        '
        'LabelX14
        '
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(90, 20)
        Me.LabelX14.Text = "LabelX14"
        '
        'LabelX15
        '
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(90, 20)
        Me.LabelX15.Text = "LabelX15"
        '
        'LabelX16
        '
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(90, 20)
        Me.LabelX16.Text = "LabelX16"
        '
        'LabelX18
        '
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(90, 20)
        Me.LabelX18.Text = "LabelX18"
        '
        'LabelX19
        '
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(90, 20)
        Me.LabelX19.Text = "LabelX19"
        '
        'LabelX17
        '
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(90, 20)
        Me.LabelX17.Text = "LabelX17"
        '
        'lblIloscStron
        '
        Me.lblIloscStron.Name = "lblIloscStron"
        Me.lblIloscStron.Size = New System.Drawing.Size(60, 20)
        Me.lblIloscStron.Text = "0"
        '
        'SB_SiatkaMM
        '
        Me.SB_SiatkaMM.Name = "SB_SiatkaMM"
        Me.SB_SiatkaMM.Size = New System.Drawing.Size(80, 22)
        '
        'SB_Polacz
        '
        Me.SB_Polacz.Name = "SB_Polacz"
        Me.SB_Polacz.Size = New System.Drawing.Size(80, 22)
        '
        'SB_Zamknij
        '
        Me.SB_Zamknij.Name = "SB_Zamknij"
        Me.SB_Zamknij.Size = New System.Drawing.Size(80, 22)
        '
        'SB_RozmiarStronyDefiniowany
        '
        Me.SB_RozmiarStronyDefiniowany.Name = "SB_RozmiarStronyDefiniowany"
        Me.SB_RozmiarStronyDefiniowany.Size = New System.Drawing.Size(80, 22)
        '
        'NUD_ilosc_stron_NK
        '
        Me.NUD_ilosc_stron_NK.MaxValue = 10000
        Me.NUD_ilosc_stron_NK.MinValue = 1
        Me.NUD_ilosc_stron_NK.ShowUpDown = True
        Me.NUD_ilosc_stron_NK.Value = 1
        Me.NUD_ilosc_stron_NK.Name = "NUD_ilosc_stron_NK"
        Me.NUD_ilosc_stron_NK.Size = New System.Drawing.Size(90, 20)
        '
        'NUD_szerokosc_strony_NK
        '
        Me.NUD_szerokosc_strony_NK.MaxValue = 10000
        Me.NUD_szerokosc_strony_NK.MinValue = 1
        Me.NUD_szerokosc_strony_NK.ShowUpDown = True
        Me.NUD_szerokosc_strony_NK.Value = 100
        Me.NUD_szerokosc_strony_NK.Name = "NUD_szerokosc_strony_NK"
        Me.NUD_szerokosc_strony_NK.Size = New System.Drawing.Size(90, 20)
        '
        'NUD_wysokosc_strony_NK
        '
        Me.NUD_wysokosc_strony_NK.MaxValue = 10000
        Me.NUD_wysokosc_strony_NK.MinValue = 1
        Me.NUD_wysokosc_strony_NK.ShowUpDown = True
        Me.NUD_wysokosc_strony_NK.Value = 100
        Me.NUD_wysokosc_strony_NK.Name = "NUD_wysokosc_strony_NK"
        Me.NUD_wysokosc_strony_NK.Size = New System.Drawing.Size(90, 20)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX2a, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX3a, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX4a, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX5a, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX6a, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX7a, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX8a, 0, 6)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(632, 352)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX2a
        '
        Me.LabelX2a.Name = "LabelX2a"
        Me.LabelX2a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX2a.Text = "LabelX2a"
        '
        'LabelX3a
        '
        Me.LabelX3a.Name = "LabelX3a"
        Me.LabelX3a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX3a.Text = "LabelX3a"
        '
        'LabelX4a
        '
        Me.LabelX4a.Name = "LabelX4a"
        Me.LabelX4a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX4a.Text = "LabelX4a"
        '
        'LabelX5a
        '
        Me.LabelX5a.Name = "LabelX5a"
        Me.LabelX5a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX5a.Text = "LabelX5a"
        '
        'LabelX6a
        '
        Me.LabelX6a.Name = "LabelX6a"
        Me.LabelX6a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX6a.Text = "LabelX6a"
        '
        'LabelX7a
        '
        Me.LabelX7a.Name = "LabelX7a"
        Me.LabelX7a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX7a.Text = "LabelX7a"
        '
        'LabelX8a
        '
        Me.LabelX8a.Name = "LabelX8a"
        Me.LabelX8a.Size = New System.Drawing.Size(120, 20)
        Me.LabelX8a.Text = "LabelX8a"
        '
        'PanelExPRZY
        '
        Me.PanelExPRZY.Controls.Add(Me.lbl1)
        Me.PanelExPRZY.Controls.Add(Me.lbl2)
        Me.PanelExPRZY.Controls.Add(Me.lbl3)
        Me.PanelExPRZY.Controls.Add(Me.lbl4)
        Me.PanelExPRZY.Controls.Add(Me.lbl5)
        Me.PanelExPRZY.Controls.Add(Me.lbl6)
        Me.PanelExPRZY.Controls.Add(Me.lbl7)
        Me.PanelExPRZY.Controls.Add(Me.lbl8)
        Me.PanelExPRZY.Controls.Add(Me.lbl9)
        Me.PanelExPRZY.Controls.Add(Me.lbl10)
        Me.PanelExPRZY.Controls.Add(Me.lbl11)
        Me.PanelExPRZY.Controls.Add(Me.lbl12)
        Me.PanelExPRZY.Controls.Add(Me.ShapeContainer1)
        Me.PanelExPRZY.Location = New System.Drawing.Point(1008, 352)
        Me.PanelExPRZY.Name = "PanelExPRZY"
        Me.PanelExPRZY.Size = New System.Drawing.Size(226, 192)
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(10, 8)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(60, 20)
        Me.lbl1.Text = "lbl1"
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(82, 8)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(60, 20)
        Me.lbl2.Text = "lbl2"
        '
        'lbl3
        '
        Me.lbl3.Location = New System.Drawing.Point(154, 8)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(60, 20)
        Me.lbl3.Text = "lbl3"
        '
        'lbl4
        '
        Me.lbl4.Location = New System.Drawing.Point(10, 44)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(60, 20)
        Me.lbl4.Text = "lbl4"
        '
        'lbl5
        '
        Me.lbl5.Location = New System.Drawing.Point(82, 44)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(60, 20)
        Me.lbl5.Text = "lbl5"
        '
        'lbl6
        '
        Me.lbl6.Location = New System.Drawing.Point(154, 44)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(60, 20)
        Me.lbl6.Text = "lbl6"
        '
        'lbl7
        '
        Me.lbl7.Location = New System.Drawing.Point(10, 80)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(60, 20)
        Me.lbl7.Text = "lbl7"
        '
        'lbl8
        '
        Me.lbl8.Location = New System.Drawing.Point(82, 80)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(60, 20)
        Me.lbl8.Text = "lbl8"
        '
        'lbl9
        '
        Me.lbl9.Location = New System.Drawing.Point(154, 80)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(60, 20)
        Me.lbl9.Text = "lbl9"
        '
        'lbl10
        '
        Me.lbl10.Location = New System.Drawing.Point(10, 116)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(60, 20)
        Me.lbl10.Text = "lbl10"
        '
        'lbl11
        '
        Me.lbl11.Location = New System.Drawing.Point(82, 116)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(60, 20)
        Me.lbl11.Text = "lbl11"
        '
        'lbl12
        '
        Me.lbl12.Location = New System.Drawing.Point(154, 116)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(60, 20)
        Me.lbl12.Text = "lbl12"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape2, Me.OvalShape3, Me.OvalShape6, Me.OvalShape7, Me.OvalShape8, Me.OvalShape9, Me.OvalShape10, Me.OvalShape11, Me.OvalShape12, Me.OvalShape13, Me.LineShape1, Me.LineShape2, Me.LineShape3, Me.LineShape4, Me.LineShape5, Me.LineShape6, Me.RectangleShape3, Me.RectangleShape4})
        Me.ShapeContainer1.Size = New System.Drawing.Size(226, 192)
        Me.ShapeContainer1.TabStop = False
        '
        'OvalShape2
        '
        Me.OvalShape2.Location = New System.Drawing.Point(56, 160)
        Me.OvalShape2.Name = "OvalShape2"
        Me.OvalShape2.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape3
        '
        Me.OvalShape3.Location = New System.Drawing.Point(70, 160)
        Me.OvalShape3.Name = "OvalShape3"
        Me.OvalShape3.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape6
        '
        Me.OvalShape6.Location = New System.Drawing.Point(84, 160)
        Me.OvalShape6.Name = "OvalShape6"
        Me.OvalShape6.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape7
        '
        Me.OvalShape7.Location = New System.Drawing.Point(98, 160)
        Me.OvalShape7.Name = "OvalShape7"
        Me.OvalShape7.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape8
        '
        Me.OvalShape8.Location = New System.Drawing.Point(112, 160)
        Me.OvalShape8.Name = "OvalShape8"
        Me.OvalShape8.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape9
        '
        Me.OvalShape9.Location = New System.Drawing.Point(126, 160)
        Me.OvalShape9.Name = "OvalShape9"
        Me.OvalShape9.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape10
        '
        Me.OvalShape10.Location = New System.Drawing.Point(140, 160)
        Me.OvalShape10.Name = "OvalShape10"
        Me.OvalShape10.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape11
        '
        Me.OvalShape11.Location = New System.Drawing.Point(154, 160)
        Me.OvalShape11.Name = "OvalShape11"
        Me.OvalShape11.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape12
        '
        Me.OvalShape12.Location = New System.Drawing.Point(168, 160)
        Me.OvalShape12.Name = "OvalShape12"
        Me.OvalShape12.Size = New System.Drawing.Size(10, 10)
        '
        'OvalShape13
        '
        Me.OvalShape13.Location = New System.Drawing.Point(182, 160)
        Me.OvalShape13.Name = "OvalShape13"
        Me.OvalShape13.Size = New System.Drawing.Size(10, 10)
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 196
        Me.LineShape1.X2 = 196
        Me.LineShape1.Y1 = 152
        Me.LineShape1.Y2 = 186
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 200
        Me.LineShape2.X2 = 200
        Me.LineShape2.Y1 = 152
        Me.LineShape2.Y2 = 186
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 204
        Me.LineShape3.X2 = 204
        Me.LineShape3.Y1 = 152
        Me.LineShape3.Y2 = 186
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 208
        Me.LineShape4.X2 = 208
        Me.LineShape4.Y1 = 152
        Me.LineShape4.Y2 = 186
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 212
        Me.LineShape5.X2 = 212
        Me.LineShape5.Y1 = 152
        Me.LineShape5.Y2 = 186
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 216
        Me.LineShape6.X2 = 216
        Me.LineShape6.Y1 = 152
        Me.LineShape6.Y2 = 186
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(4, 154)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(20, 20)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.Location = New System.Drawing.Point(28, 154)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(20, 20)
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.ColumnCount = 5
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_WykonajTest, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX1, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX2, 3, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX_Anuluj, 4, 0)
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(6, 578)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.Enabled = False
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.Size = New System.Drawing.Size(150, 26)
        Me.ButtonX_Wykonaj.Text = "ButtonX_Wykonaj"
        '
        'ButtonX_WykonajTest
        '
        Me.ButtonX_WykonajTest.Enabled = False
        Me.ButtonX_WykonajTest.Name = "ButtonX_WykonajTest"
        Me.ButtonX_WykonajTest.Size = New System.Drawing.Size(150, 26)
        Me.ButtonX_WykonajTest.Text = "ButtonX_WykonajTest"
        '
        'ButtonX1
        '
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(150, 26)
        Me.ButtonX1.Text = "ButtonX1"
        '
        'ButtonX2
        '
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(150, 26)
        Me.ButtonX2.Text = "ButtonX2"
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Size = New System.Drawing.Size(150, 26)
        Me.ButtonX_Anuluj.Text = "ButtonX_Anuluj"
        '
        'TLP
        '
        Me.TLP.AutoSize = True
        Me.TLP.ColumnCount = 1
        Me.TLP.RowCount = 1
        Me.TLP.Controls.Add(Me.CP, 0, 0)
        Me.TLP.Location = New System.Drawing.Point(800, 578)
        Me.TLP.Name = "TLP"
        '
        'CP
        '
        Me.CP.Visible = False
        Me.CP.Name = "CP"
        Me.CP.Size = New System.Drawing.Size(26, 26)
        '
        'ProgressBar_Postep
        '
        Me.ProgressBar_Postep.Location = New System.Drawing.Point(6, 612)
        Me.ProgressBar_Postep.TextVisible = True
        Me.ProgressBar_Postep.Visible = False
        Me.ProgressBar_Postep.Name = "ProgressBar_Postep"
        Me.ProgressBar_Postep.Size = New System.Drawing.Size(1228, 22)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 640)
        Me.TextBox1.Visible = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        '
        'Dodatkowe_NakStary
        '
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.ClientSize = New System.Drawing.Size(1240, 640)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ramka1)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.PanelExPRZY)
        Me.Controls.Add(Me.TableLayoutPanel14)
        Me.Controls.Add(Me.ProgressBar_Postep)
        Me.Controls.Add(Me.TextBox1)
        Me.KeyPreview = True
        Me.Name = "Dodatkowe_NakStary"
        Me.Text = "Dodatkowe_NakStary"
        Me.ramka1.ResumeLayout(False)
        Me.ramka1.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.GP_WlasneRozmiary.ResumeLayout(False)
        Me.GP_WlasneRozmiary.PerformLayout()
        Me.PanelExPRZY.ResumeLayout(False)
        Me.PanelExPRZY.PerformLayout()
        Me.TLP.ResumeLayout(False)
        Me.TLP.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
