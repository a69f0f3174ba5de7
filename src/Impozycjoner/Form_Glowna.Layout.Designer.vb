Namespace Impozycjoner
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeLayout()
        Me._components = New System.ComponentModel.Container()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog1.Multiselect = True
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NarzędziaDodatkoweToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NumericUpDown12 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox_ParametryWycinki = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.NUD_OdsuniecieZnacznikaWycinki = New System.Windows.Forms.NumericUpDown()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.GroupBox_WycinkaSzerokosc = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_SzerokoscWycinka = New System.Windows.Forms.NumericUpDown()
        Me.NUD_OdlegloscWycinka = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.RB_StronaNadSpad_Zami = New System.Windows.Forms.RadioButton()
        Me.RB_StronaPodSpad_Zami = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.RB_WycinkiNadNaroznikami = New System.Windows.Forms.RadioButton()
        Me.RB_WycinkiPodNaroznikami = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button_WczytajPDFa = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Jednostronny = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyNiepelnyC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyNiepelnyB = New DevComponents.DotNetBar.ButtonX()
        Me.GP_ListaStronMono = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.DGW_ListaPlikowI = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ButtonX3_WykonajImpozycje_I = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel_IMPOZYCJONER = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonX_ZnacznikiNetto = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiWycinka = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiMarginesy = New DevComponents.DotNetBar.ButtonX()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonX_ZnacznikiOpis = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiPaski = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiOpcje = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.MainTab = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ButtonX_DwustronnyPelnyB = New DevComponents.DotNetBar.ButtonX()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.LabelX_Status = New DevComponents.DotNetBar.LabelItem()
        Me.StyleManager = New DevComponents.DotNetBar.StyleManager()
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl()
        Me.RibbonPanel_Impozycjoner = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonBar5 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonBar4 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonBar_Uzytek_i = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer8 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem8 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer22 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer23 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem18 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.RibbonTabItem_IMPOZYCJONER = New DevComponents.DotNetBar.RibbonTabItem()
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem_NowaImpozycja = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_WczytajUstawienia = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_WczytajPDF = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem16 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer13 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem10 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem11 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem12 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem14 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ListaPlikow = New System.Windows.Forms.ListBox()
        Me.ItemContainer12 = New DevComponents.DotNetBar.ItemContainer()
        Me.Bar2 = New DevComponents.DotNetBar.Bar()
        Me.ProgressBar = New DevComponents.DotNetBar.ProgressBarItem()
        Me.Label_nazwa = New DevComponents.DotNetBar.LabelItem()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Arkusze_Impozycjoner = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.RibbonPanel_MultiImpozycjoner = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonTabItem_MULTI = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonX_2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_8 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_12 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_16 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZapiszDomyslnySchematFalcowania = New DevComponents.DotNetBar.ButtonX()
        Me.ItemContainer18 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer20 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem20 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem23 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem24 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem25 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem26 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer30 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem28 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.RibbonBar6 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer31 = New DevComponents.DotNetBar.ItemContainer()
        Me.RibbonBar9 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer32 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer33 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer34 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem10 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonX_ZnacznikiRedukcja = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiSygnaturaG = New DevComponents.DotNetBar.ButtonX()
        Me.DataGridView_Obroty_M = New System.Windows.Forms.DataGridView()
        Me.RibbonBar_Uzytek_m = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer17 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer28 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem11 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer29 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem12 = New DevComponents.DotNetBar.LabelItem()
        Me.DataGridView_Skladka_M = New System.Windows.Forms.DataGridView()
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.MenuPK_TabelaStron = New DevComponents.DotNetBar.ButtonItem()
        Me.KorygujToolStripMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_EdytujWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZamienPlik = New DevComponents.DotNetBar.ButtonItem()
        Me.Ustaw_parametry_uzytka = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wstaw = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Zaznacz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_OdwrocZaznaczenie = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczNieujete = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczUjete = New DevComponents.DotNetBar.ButtonItem()
        Me.Iten_ZaznaczParzyste = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczNieparzyste = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZaznaczWszystko = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WierszPrzed = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WyczyscWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WierszPo = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WstawPlikPRZED = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WstawPilkPO = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ZapiszZaznaczone = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Usun = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_SzerokoscWysokosc = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Kopiuj = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wytnij = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wklej = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UsunWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UsunStronyZPlikiem = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UsunWakaty = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuPK_Impozycjoner = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_uzytek = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wszystkie_uzytki = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS8 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_WykonajImpozycje_TrybTabelaKolejno = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_WykonajImpozycje_TrybPlikKolejno = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonChangeStyle = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonBialy2014 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonCzarny2014 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonSzary2014 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_KartyPowielone = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar11 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer16 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer39 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer40 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer41 = New DevComponents.DotNetBar.ItemContainer()
        Me.Item_OtworzAcrobat = New DevComponents.DotNetBar.ButtonItem()
        Me.ChB_SpadyRowne_i = New DevComponents.DotNetBar.CheckBoxItem()
        Me.buttonCzarny2012 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_KartyPowieloneK = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonX_CO = New DevComponents.DotNetBar.ButtonX()
        Me.Kreator_Start = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer11 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonX16 = New DevComponents.DotNetBar.ButtonX()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ButtonX_Obrot_90 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Obrot_0 = New DevComponents.DotNetBar.ButtonX()
        Me.ItemContainer51 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer52 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer53 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Item_Wyczysc_wszystkie_uzytki_all = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180 = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180Rzad = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180Kolumna = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonX_ZnacznikiFalcowanie = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiPasery = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZnacznikiBrutto = New DevComponents.DotNetBar.ButtonX()
        Me.ItemContainer36 = New DevComponents.DotNetBar.ItemContainer()
        Me.Label_Gorny_m = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer37 = New DevComponents.DotNetBar.ItemContainer()
        Me.Label_Dolny_m = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer42 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItemLS = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItemPS = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer43 = New DevComponents.DotNetBar.ItemContainer()
        Me.Label_Gorny_i = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer44 = New DevComponents.DotNetBar.ItemContainer()
        Me.Label_Dolny_i = New DevComponents.DotNetBar.LabelItem()
        Me.CBox_SchematFalcowania = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ControlContainerItem27 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Button_WykonajImpozycje_TrybTabelaStos = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_WykonajImpozycje_TrybPlikStos = New DevComponents.DotNetBar.ButtonItem()
        Me.SaveFileDialogUstawienia = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogUstawienia = New System.Windows.Forms.OpenFileDialog()
        Me.OznaczenieRodzajuPracy = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuPK_Multi = New DevComponents.DotNetBar.ButtonItem()
        Me.NP16_Default = New DevComponents.DotNetBar.ButtonItem()
        Me.NP16_BezKrzyzowego = New DevComponents.DotNetBar.ButtonItem()
        Me.NP16_PrzezCzolowa = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuOpcjeiUstawienia = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_Ustawienia = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_OProgramie = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_OtworzMyImpozycjoner = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuOznaczenieRodzajuZestawu = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimOryginal = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimOryginal0Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimOryginal3Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimKorekta0Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_TrimKorekta3Spad = New DevComponents.DotNetBar.ButtonItem()
        Me.NUD_VNetto_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_HNetto_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_HNetto_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_VNetto_m = New System.Windows.Forms.NumericUpDown()
        Me.ControlContainerItem21 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem22 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem8 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ButtonItem_ZapiszUstawienia = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.NUD_UzytkiWiersze = New System.Windows.Forms.NumericUpDown()
        Me.ButtonX_DwustronnyPelnyC = New DevComponents.DotNetBar.ButtonX()
        Me.ControlContainerItem33 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ButtonX_ZnacznikiCrop = New DevComponents.DotNetBar.ButtonX()
        Me.NUD_Sd_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sg_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sw_m = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sz_m = New System.Windows.Forms.NumericUpDown()
        Me.ControlContainerItem31 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem32 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem34 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem35 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.NUD_Sl_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sp_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sg_i = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sd_i = New System.Windows.Forms.NumericUpDown()
        Me.ControlContainerItem17 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem30 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem36 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem37 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ButtonItem_Polski = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_English = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_SzytoKlejonaCyfra = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC1 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC2 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC3 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWSC4 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PolozenieSkladkiNiepelnej = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Umiesc = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UmiescNaUzytkach = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UmiescNaUzytkachWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_UmiescNaUzytkachKolumna = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_WyczyscKolumne = New DevComponents.DotNetBar.ButtonItem()
        Me.AutoFillMenuItem = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PolozenieArkuszyNiepelnych = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_KolejnoscDomyslna = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoNastepnej = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoPoprzedniej = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoPoprzedniej_Wew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoPoprzedniej_Zew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoNastepnej_Wew = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_PrzerzucDoNastepnej_Zew = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_UsunArkusz = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DodajArkusz = New DevComponents.DotNetBar.ButtonX()
        Me.Item_AutoWypelnianiePelne = New DevComponents.DotNetBar.ButtonItem()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_KompletLeft = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KompletRight = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonX_ZnacznikiWycinarek = New DevComponents.DotNetBar.ButtonX()
        Me.PdfDocument1I = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.PdfDocument2I = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.tlp_ZoomViewerI = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_PreviewTrueI = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OznaczeniaArkuszy_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA_I = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Zoom100_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomPlus30_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomMinus30_I = New DevComponents.DotNetBar.ButtonX()
        Me.exp_OpcjeWykonczeniowe = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TLP_Wspolny = New System.Windows.Forms.TableLayoutPanel()
        Me.exp_OpcjeDodatkowe_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_DodajTrimBox = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_GenerujPrevJpg = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_OtworzOstatni = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_Perfector = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_UsunAll = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_PolaczAll = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GB_Offset_I = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.exp_PlytyPapieryOffset_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.CB_plyty_I = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.NUD_RPlyty_Wys_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_RPlyty_Szer_I = New System.Windows.Forms.NumericUpDown()
        Me.CB_papier_I = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.L3 = New DevComponents.DotNetBar.LabelX()
        Me.L5 = New DevComponents.DotNetBar.LabelX()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_RPapieru_Szer_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_RPapieru_Wys_I = New System.Windows.Forms.NumericUpDown()
        Me.SB_ZMBNP_na13_I = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.L7 = New DevComponents.DotNetBar.LabelX()
        Me.L6 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Lapki_I = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MarginesDolny_I = New System.Windows.Forms.NumericUpDown()
        Me.ChB_PasekKontrolnyPlyty_I = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_CentrujOsPozioma_I = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX_PZ_I = New DevComponents.DotNetBar.LabelX()
        Me.sb_RozmiarMakiety = New DevComponents.DotNetBar.ButtonX()
        Me.sb_RozmiarPapieru = New DevComponents.DotNetBar.ButtonX()
        Me.sb_PoleZadruku = New DevComponents.DotNetBar.ButtonX()
        Me.sb_RozmiarPlyty = New DevComponents.DotNetBar.ButtonX()
        Me.GB_CyfraI = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.exp_PrzesunieciePolaZadruku_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TLP_Przesuniecie = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_OstatniaScinka_I = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Centrowanie = New DevComponents.DotNetBar.ButtonX()
        Me.sb_OstatniaScinka = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_OstatniaScinka = New System.Windows.Forms.NumericUpDown()
        Me.sb_OsiePapieru = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.L18 = New DevComponents.DotNetBar.LabelX()
        Me.TLP_P_NP = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_PrzesuniecieNieparzystej_I = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TLP_PrzesuniecieNieparzystej_I = New System.Windows.Forms.TableLayoutPanel()
        Me.L15 = New DevComponents.DotNetBar.LabelX()
        Me.L20 = New DevComponents.DotNetBar.LabelX()
        Me.DI_X_Nieparzysta = New System.Windows.Forms.NumericUpDown()
        Me.DI_Y_Nieparzysta = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.KP = New DevComponents.DotNetBar.RadialMenu()
        Me.GP_PrzesuniecieParzystej_I = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TLP_PrzesuniecieParzystej_I = New System.Windows.Forms.TableLayoutPanel()
        Me.L17 = New DevComponents.DotNetBar.LabelX()
        Me.L16 = New DevComponents.DotNetBar.LabelX()
        Me.DI_X_Parzysta = New System.Windows.Forms.NumericUpDown()
        Me.DI_Y_Parzysta = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_DodajSummary = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP_PZPapier_I = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_PapierCyfra_I = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_RPapieru_Wys_Cyfra = New System.Windows.Forms.NumericUpDown()
        Me.CB_papier_cyfra = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.NUD_RPapieru_Szer_Cyfra = New System.Windows.Forms.NumericUpDown()
        Me.L9 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_Zamiana = New DevComponents.DotNetBar.ButtonX()
        Me.L10 = New DevComponents.DotNetBar.LabelX()
        Me.L11 = New DevComponents.DotNetBar.LabelX()
        Me.SB_DodajMakieteCyfra = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP_Makieta = New System.Windows.Forms.TableLayoutPanel()
        Me.CB_template_cyfra = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.RB_MakietaCyfraNajwyzej = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP_Korekta_I = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.L13 = New DevComponents.DotNetBar.LabelX()
        Me.L19 = New DevComponents.DotNetBar.LabelX()
        Me.L12 = New DevComponents.DotNetBar.LabelX()
        Me.L14 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_korektaA4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_korektaA3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.StatusLabel = New DevComponents.DotNetBar.LabelX()
        Me.SB_KorektaRozmiaru = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_Cyfra_DodajParzysta = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PZ_CyfraPapier = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RB_TrybOffsetowy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ItemContainer_RP = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer14 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem()
        Me.NUD_KorektaRozmiaruPlyty = New DevComponents.DotNetBar.ComboBoxItem()
        Me.SizeOption0 = New DevComponents.Editors.ComboItem()
        Me.ComboItem11 = New DevComponents.Editors.ComboItem()
        Me.ComboItem10 = New DevComponents.Editors.ComboItem()
        Me.ComboItem9 = New DevComponents.Editors.ComboItem()
        Me.ComboItem8 = New DevComponents.Editors.ComboItem()
        Me.ComboItem7 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.SizeOption1 = New DevComponents.Editors.ComboItem()
        Me.SizeOption2 = New DevComponents.Editors.ComboItem()
        Me.SizeOption3 = New DevComponents.Editors.ComboItem()
        Me.SizeOption4 = New DevComponents.Editors.ComboItem()
        Me.SizeOption5 = New DevComponents.Editors.ComboItem()
        Me.SizeOption6 = New DevComponents.Editors.ComboItem()
        Me.SizeOption7 = New DevComponents.Editors.ComboItem()
        Me.SizeOption8 = New DevComponents.Editors.ComboItem()
        Me.SizeOption9 = New DevComponents.Editors.ComboItem()
        Me.SizeOption10 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer15 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer19 = New DevComponents.DotNetBar.ItemContainer()
        Me.CB_template_I = New DevComponents.DotNetBar.ComboBoxItem()
        Me.RB_MakietaNajwyzej = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.exp_KorektaPapieru_I = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ParzystaNiezaleznie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PokazujArkusz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sc_VieweryI = New System.Windows.Forms.SplitContainer()
        Me.btn_PaneleRowne_I = New DevComponents.DotNetBar.ButtonX()
        Me.item_ZablokujUzytek = New DevComponents.DotNetBar.ButtonItem()
        Me.item_ZablokujWszystkieUzytki = New DevComponents.DotNetBar.ButtonItem()
        Me.item_OdblokujWszystkieUzytki = New DevComponents.DotNetBar.ButtonItem()
        Me.MenuPK_Kreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Plus180Kreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_uzytekKreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Wyczysc_wszystkie_uzytkiKreator = New DevComponents.DotNetBar.ButtonItem()
        Me.Kreator_End = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_Powiel = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.GP_PodsumowanieImpozycji = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_PodsumowanieImpozycji = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6i = New System.Windows.Forms.Label()
        Me.Label_StronDoImpozycji_I = New System.Windows.Forms.Label()
        Me.Label4i = New System.Windows.Forms.Label()
        Me.Label_IloscPelnychArkuszy_I = New System.Windows.Forms.Label()
        Me.Label8i = New System.Windows.Forms.Label()
        Me.Label_IloscStronNieujetych_I = New System.Windows.Forms.Label()
        Me.ButtonItem24 = New DevComponents.DotNetBar.ButtonItem()
        Me.tlp_TabelaMono = New System.Windows.Forms.TableLayoutPanel()
        Me.btnWykonajSzablon = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem29 = New DevComponents.DotNetBar.ButtonItem()
        Me.ZapiszDomyslneImpo = New DevComponents.DotNetBar.ButtonItem()
        Me.ZapiszWstegaImpo = New DevComponents.DotNetBar.ButtonItem()
        Me.ZapiszDomyslneMulti = New DevComponents.DotNetBar.ButtonItem()
        Me.ZapiszWstegaMulti = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer9 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer10 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_WorkMode_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Lupka_I = New DevComponents.DotNetBar.ButtonX()
        Me.Split_MonoMulti = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel_MULTI = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel48 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer_ArkuszeM = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel49 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_ZoomViewerM = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Lupka_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PaneleRowne_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PreviewTrueM = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OznaczeniaArkuszy_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom100_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomPlus30_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomMinus30_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc_M = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc_M = New DevComponents.DotNetBar.ButtonX()
        Me.sc_VieweryM = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel51 = New System.Windows.Forms.TableLayoutPanel()
        Me.Viewer1M = New O2S.Components.PDFView4NET.PDFPageView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel52 = New System.Windows.Forms.TableLayoutPanel()
        Me.Viewer2M = New O2S.Components.PDFView4NET.PDFPageView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlp_TabelaMulti = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_ListaStronMulti = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ComboItem12 = New DevComponents.Editors.ComboItem()
        Me.ComboItem13 = New DevComponents.Editors.ComboItem()
        Me.ComboItem14 = New DevComponents.Editors.ComboItem()
        Me.ComboItem15 = New DevComponents.Editors.ComboItem()
        Me.ComboItem16 = New DevComponents.Editors.ComboItem()
        Me.ComboItem17 = New DevComponents.Editors.ComboItem()
        Me.ComboItem18 = New DevComponents.Editors.ComboItem()
        Me.ComboItem19 = New DevComponents.Editors.ComboItem()
        Me.ComboItem20 = New DevComponents.Editors.ComboItem()
        Me.ComboItem21 = New DevComponents.Editors.ComboItem()
        Me.ComboItem22 = New DevComponents.Editors.ComboItem()
        Me.TableLayoutPanel45 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel46 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Ostrzezenie_M = New System.Windows.Forms.Label()
        Me.TableLayoutPanel47 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6m = New System.Windows.Forms.Label()
        Me.Label_StronDoImpozycji_M = New System.Windows.Forms.Label()
        Me.Label4m = New System.Windows.Forms.Label()
        Me.Label_IloscPelnychArkuszy_M = New System.Windows.Forms.Label()
        Me.Label8m = New System.Windows.Forms.Label()
        Me.Label_IloscStronNieujetych_M = New System.Windows.Forms.Label()
        Me.DGW_ListaPlikowM = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.ButtonX3_WykonajImpozycje_M = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonItem30 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem23 = New DevComponents.Editors.ComboItem()
        Me.ComboItem24 = New DevComponents.Editors.ComboItem()
        Me.ComboItem25 = New DevComponents.Editors.ComboItem()
        Me.ComboItem26 = New DevComponents.Editors.ComboItem()
        Me.ComboItem27 = New DevComponents.Editors.ComboItem()
        Me.ComboItem28 = New DevComponents.Editors.ComboItem()
        Me.ComboItem29 = New DevComponents.Editors.ComboItem()
        Me.ComboItem30 = New DevComponents.Editors.ComboItem()
        Me.ComboItem31 = New DevComponents.Editors.ComboItem()
        Me.ComboItem32 = New DevComponents.Editors.ComboItem()
        Me.ComboItem33 = New DevComponents.Editors.ComboItem()
        Me.itemTop = New DevComponents.DotNetBar.RadialMenuItem()
        Me.itemRight = New DevComponents.DotNetBar.RadialMenuItem()
        Me.itemBottom = New DevComponents.DotNetBar.RadialMenuItem()
        Me.itemLeft = New DevComponents.DotNetBar.RadialMenuItem()
        Me.PdfDocument1M = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.PdfDocument2M = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.NUD_Korekta_V = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Korekta_H = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Viewer1I = New O2S.Components.PDFView4NET.PDFPageView()
        Me.Viewer2I = New O2S.Components.PDFView4NET.PDFPageView()
        Me.ButtonX_SkopiujDoKsiazek = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_SkopiujDoAkcydensów = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3_WykonajImpozycje = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonItem31 = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PoleZadruku_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarPlyty_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarPapieru_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PoleZadrukuChwyt_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel26 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PoleZadrukuChwyt = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel27 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_RozmiarMakiety_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel28 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_RozmiarPapieruChwyt_ZMB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_RozmiarPapieruChwyt = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zapisz_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_StartNakladacz2 = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel29 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Zapisz_M = New DevComponents.DotNetBar.ButtonX()
        Me.PageNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Strona_PDF2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nazwa_pliku_Bez_path2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szerokosc_PDF_w_mm2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wysokosc_PDF_w_mm2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IloscStron_W_PDF2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nazwa_full2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szer_PDF_w_pt2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wys_PDF_w_pt2_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UsedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempH_TB_pt_NAZWA_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempV_TB_pt_NAZWA_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Hnl_TB_NAZWA_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Hnp_TB_NAZWA_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChB_SpadyRowne_m = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ButtonItem_ZeszytowaANA = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_UsunNieaktywne = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_WlasnyRozmiarUzytka = New DevComponents.DotNetBar.ButtonItem()
        Me.DGW_Arkusze = New System.Windows.Forms.DataGridView()
        Me.NUD_UzytkiKolumny = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem_ZapiszUstawieniaJako = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Dodatkowe = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem16 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem17 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem18 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem19 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem20 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem21 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_StartNakladacz = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem25 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem26 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem27 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem14 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem15 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem23 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem28 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem22 = New DevComponents.DotNetBar.ButtonItem()
        Me.lp2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WyrównajObszarBrutto = New DevComponents.DotNetBar.ButtonItem()
        Me.Centralnie_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.LewegoGórnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.LewegoDolnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.PrawegoGórnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.PrawegoDolnego_Item = New DevComponents.DotNetBar.ButtonItem()
        Me.Item_ObliczIloscUzytkow = New DevComponents.DotNetBar.ButtonItem()
        Me.ImpozycjaCzastkowa0 = New DevComponents.DotNetBar.ButtonItem()
        Me.ImpozycjaCzastkowa1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ImpozycjaCzastkowa2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer38 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonX_RodzajOprawy = New DevComponents.DotNetBar.ButtonX()
        Me.LabelItem17 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem_KlejonaAOA = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_ZeszytowaAWA = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_SzytoKlejona = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem20 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem18 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem_KlejonaANA = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem_StronyPowielone = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem29 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.AWS1 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS2 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS3 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS4 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS5 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS6 = New DevComponents.DotNetBar.ButtonItem()
        Me.AWS7 = New DevComponents.DotNetBar.ButtonItem()
        Me.Crop_Vng_TB_NAZWA_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Vnd_TB_NAZWA_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TB_zmieniony_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Weryfikacja_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RotatePage_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDFX_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDFX_visible_I = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Strona_PDF2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nazwa_pliku_Bez_path2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szerokosc_PDF_w_mm2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wysokosc_PDF_w_mm2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IloscStron_W_PDF2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nazwa_full2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szer_PDF_w_pt2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wys_PDF_w_pt2_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Uzyty_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempH_TB_pt_NAZWA_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempV_TB_pt_NAZWA_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Hnl_TB_NAZWA_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Hnp_TB_NAZWA_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Vng_TB_NAZWA_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Crop_Vnd_TB_NAZWA_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TB_zmieniony_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Weryfikacja_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RotatePage_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDFX_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDFX_visible_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ButtonX_SpadySymetryczne = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Minimum = -100000
        Me.NumericUpDown1.Maximum = 100000
        Me.NumericUpDown1.DecimalPlaces = 2
        Me.NumericUpDown1.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown1.Location = New System.Drawing.Point(112, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Label35"
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Label36"
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 46)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Label37"
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(112, 46)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Label38"
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 67)
        Me.GroupBox14.Controls.Add(Me.Label35)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox14.Controls.Add(Me.Label36)
        Me.GroupBox14.Controls.Add(Me.Label37)
        Me.GroupBox14.Controls.Add(Me.Label38)
        Me.GroupBox14.Controls.Add(Me.Label39)
        Me.GroupBox14.Controls.Add(Me.Label40)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox14.Controls.Add(Me.Label41)
        Me.GroupBox14.Controls.Add(Me.Label42)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox14.Controls.Add(Me.Label44)
        Me.GroupBox14.Controls.Add(Me.Label45)
        Me.GroupBox14.Controls.Add(Me.Label46)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown6)
        Me.GroupBox14.Controls.Add(Me.Label47)
        Me.GroupBox14.Controls.Add(Me.Label48)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown7)
        Me.GroupBox14.Controls.Add(Me.Label49)
        Me.GroupBox14.Controls.Add(Me.NumericUpDown8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Text = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(220, 288)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Label39"
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(112, 67)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Label40"
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 88)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Minimum = -100000
        Me.NumericUpDown3.Maximum = 100000
        Me.NumericUpDown3.DecimalPlaces = 2
        Me.NumericUpDown3.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown3.Location = New System.Drawing.Point(112, 88)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Label41"
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 114)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Label42"
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(112, 114)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Label43"
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 135)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Minimum = -100000
        Me.NumericUpDown4.Maximum = 100000
        Me.NumericUpDown4.DecimalPlaces = 2
        Me.NumericUpDown4.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown4.Location = New System.Drawing.Point(112, 135)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Label44"
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 161)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Label45"
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(112, 161)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Label46"
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 182)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Minimum = -100000
        Me.NumericUpDown5.Maximum = 100000
        Me.NumericUpDown5.DecimalPlaces = 2
        Me.NumericUpDown5.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown5.Location = New System.Drawing.Point(112, 182)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Minimum = -100000
        Me.NumericUpDown6.Maximum = 100000
        Me.NumericUpDown6.DecimalPlaces = 2
        Me.NumericUpDown6.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown6.Location = New System.Drawing.Point(6, 208)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "Label47"
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(92, 208)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Label48"
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 234)
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Minimum = -100000
        Me.NumericUpDown7.Maximum = 100000
        Me.NumericUpDown7.DecimalPlaces = 2
        Me.NumericUpDown7.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown7.Location = New System.Drawing.Point(112, 234)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Label49"
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 260)
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Minimum = -100000
        Me.NumericUpDown8.Maximum = 100000
        Me.NumericUpDown8.DecimalPlaces = 2
        Me.NumericUpDown8.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown8.Location = New System.Drawing.Point(112, 260)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        Me.NarzędziaDodatkoweToolStripMenuItem.Name = "NarzędziaDodatkoweToolStripMenuItem"
        Me.NarzędziaDodatkoweToolStripMenuItem.Text = "NarzędziaDodatkoweToolStripMenuItem"
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Label34"
        Me.Label34.AutoSize = True
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.NumericUpDown12.Minimum = -100000
        Me.NumericUpDown12.Maximum = 100000
        Me.NumericUpDown12.DecimalPlaces = 2
        Me.NumericUpDown12.Size = New System.Drawing.Size(80, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Label33"
        Me.Label33.AutoSize = True
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Minimum = -100000
        Me.NumericUpDown11.Maximum = 100000
        Me.NumericUpDown11.DecimalPlaces = 2
        Me.NumericUpDown11.Size = New System.Drawing.Size(80, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Label30"
        Me.Label30.AutoSize = True
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Minimum = -100000
        Me.NumericUpDown10.Maximum = 100000
        Me.NumericUpDown10.DecimalPlaces = 2
        Me.NumericUpDown10.Size = New System.Drawing.Size(80, 20)
        Me.GroupBox_ParametryWycinki.Controls.Add(Me.Label76)
        Me.GroupBox_ParametryWycinki.Controls.Add(Me.NUD_OdsuniecieZnacznikaWycinki)
        Me.GroupBox_ParametryWycinki.Controls.Add(Me.Label77)
        Me.GroupBox_ParametryWycinki.Controls.Add(Me.GroupBox12)
        Me.GroupBox_ParametryWycinki.Controls.Add(Me.GroupBox_WycinkaSzerokosc)
        Me.GroupBox_ParametryWycinki.Name = "GroupBox_ParametryWycinki"
        Me.GroupBox_ParametryWycinki.Text = "GroupBox_ParametryWycinki"
        Me.GroupBox_ParametryWycinki.Size = New System.Drawing.Size(264, 203)
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Label76"
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 20)
        Me.NUD_OdsuniecieZnacznikaWycinki.Name = "NUD_OdsuniecieZnacznikaWycinki"
        Me.NUD_OdsuniecieZnacznikaWycinki.Minimum = -100000
        Me.NUD_OdsuniecieZnacznikaWycinki.Maximum = 100000
        Me.NUD_OdsuniecieZnacznikaWycinki.DecimalPlaces = 2
        Me.NUD_OdsuniecieZnacznikaWycinki.Size = New System.Drawing.Size(80, 20)
        Me.NUD_OdsuniecieZnacznikaWycinki.Location = New System.Drawing.Point(112, 20)
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "Label77"
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(6, 46)
        Me.GroupBox12.Controls.Add(Me.RadioButton12)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(144, 48)
        Me.GroupBox12.Location = New System.Drawing.Point(112, 46)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Text = "RadioButton12"
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox_WycinkaSzerokosc.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_WycinkaSzerokosc.Controls.Add(Me.Label26)
        Me.GroupBox_WycinkaSzerokosc.Controls.Add(Me.NumericUpDown9)
        Me.GroupBox_WycinkaSzerokosc.Controls.Add(Me.Label29)
        Me.GroupBox_WycinkaSzerokosc.Controls.Add(Me.Label72)
        Me.GroupBox_WycinkaSzerokosc.Controls.Add(Me.Label62)
        Me.GroupBox_WycinkaSzerokosc.Name = "GroupBox_WycinkaSzerokosc"
        Me.GroupBox_WycinkaSzerokosc.Text = "GroupBox_WycinkaSzerokosc"
        Me.GroupBox_WycinkaSzerokosc.Size = New System.Drawing.Size(220, 95)
        Me.GroupBox_WycinkaSzerokosc.Location = New System.Drawing.Point(6, 100)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Minimum = -100000
        Me.NumericUpDown2.Maximum = 100000
        Me.NumericUpDown2.DecimalPlaces = 2
        Me.NumericUpDown2.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown2.Location = New System.Drawing.Point(6, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Label26"
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(92, 20)
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Minimum = -100000
        Me.NumericUpDown9.Maximum = 100000
        Me.NumericUpDown9.DecimalPlaces = 2
        Me.NumericUpDown9.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown9.Location = New System.Drawing.Point(6, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Label29"
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(92, 46)
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "Label72"
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(6, 72)
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Label62"
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(112, 72)
        Me.GroupBox17.Controls.Add(Me.Label9)
        Me.GroupBox17.Controls.Add(Me.NUD_SzerokoscWycinka)
        Me.GroupBox17.Controls.Add(Me.NUD_OdlegloscWycinka)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Text = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(200, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 20)
        Me.NUD_SzerokoscWycinka.Name = "NUD_SzerokoscWycinka"
        Me.NUD_SzerokoscWycinka.Minimum = -100000
        Me.NUD_SzerokoscWycinka.Maximum = 100000
        Me.NUD_SzerokoscWycinka.DecimalPlaces = 2
        Me.NUD_SzerokoscWycinka.Size = New System.Drawing.Size(80, 20)
        Me.NUD_SzerokoscWycinka.Location = New System.Drawing.Point(112, 20)
        Me.NUD_OdlegloscWycinka.Name = "NUD_OdlegloscWycinka"
        Me.NUD_OdlegloscWycinka.Minimum = -100000
        Me.NUD_OdlegloscWycinka.Maximum = 100000
        Me.NUD_OdlegloscWycinka.DecimalPlaces = 2
        Me.NUD_OdlegloscWycinka.Size = New System.Drawing.Size(80, 20)
        Me.NUD_OdlegloscWycinka.Location = New System.Drawing.Point(6, 46)
        Me.GroupBox16.Controls.Add(Me.RB_StronaNadSpad_Zami)
        Me.GroupBox16.Controls.Add(Me.RB_StronaPodSpad_Zami)
        Me.GroupBox16.Controls.Add(Me.Label5)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Text = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(280, 69)
        Me.RB_StronaNadSpad_Zami.Name = "RB_StronaNadSpad_Zami"
        Me.RB_StronaNadSpad_Zami.Text = "RB_StronaNadSpad_Zami"
        Me.RB_StronaNadSpad_Zami.AutoSize = True
        Me.RB_StronaNadSpad_Zami.Location = New System.Drawing.Point(6, 20)
        Me.RB_StronaPodSpad_Zami.Name = "RB_StronaPodSpad_Zami"
        Me.RB_StronaPodSpad_Zami.Text = "RB_StronaPodSpad_Zami"
        Me.RB_StronaPodSpad_Zami.AutoSize = True
        Me.RB_StronaPodSpad_Zami.Location = New System.Drawing.Point(142, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 46)
        Me.GroupBox18.Controls.Add(Me.RB_WycinkiNadNaroznikami)
        Me.GroupBox18.Controls.Add(Me.RB_WycinkiPodNaroznikami)
        Me.GroupBox18.Controls.Add(Me.Label17)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Text = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(280, 69)
        Me.RB_WycinkiNadNaroznikami.Name = "RB_WycinkiNadNaroznikami"
        Me.RB_WycinkiNadNaroznikami.Text = "RB_WycinkiNadNaroznikami"
        Me.RB_WycinkiNadNaroznikami.AutoSize = True
        Me.RB_WycinkiNadNaroznikami.Location = New System.Drawing.Point(6, 20)
        Me.RB_WycinkiPodNaroznikami.Name = "RB_WycinkiPodNaroznikami"
        Me.RB_WycinkiPodNaroznikami.Text = "RB_WycinkiPodNaroznikami"
        Me.RB_WycinkiPodNaroznikami.AutoSize = True
        Me.RB_WycinkiPodNaroznikami.Location = New System.Drawing.Point(142, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Label17"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 46)
        Me.Button_WczytajPDFa.Name = "Button_WczytajPDFa"
        Me.Button_WczytajPDFa.Text = "Button_WczytajPDFa"
        Me.Button_WczytajPDFa.Size = New System.Drawing.Size(110, 26)
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_Jednostronny, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_DwustronnyNiepelnyC, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_DwustronnyNiepelnyB, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_DwustronnyPelnyB, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_DwustronnyPelnyC, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_SpadySymetryczne, 2, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(348, 64)
        Me.ButtonX_Jednostronny.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Button_WykonajImpozycje_TrybTabelaKolejno, Me.Button_WykonajImpozycje_TrybPlikKolejno, Me.Button_WykonajImpozycje_TrybTabelaStos, Me.Button_WykonajImpozycje_TrybPlikStos})
        Me.ButtonX_Jednostronny.Name = "ButtonX_Jednostronny"
        Me.ButtonX_Jednostronny.Text = "ButtonX_Jednostronny"
        Me.ButtonX_Jednostronny.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_DwustronnyNiepelnyC.Name = "ButtonX_DwustronnyNiepelnyC"
        Me.ButtonX_DwustronnyNiepelnyC.Text = "ButtonX_DwustronnyNiepelnyC"
        Me.ButtonX_DwustronnyNiepelnyC.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_DwustronnyNiepelnyB.Name = "ButtonX_DwustronnyNiepelnyB"
        Me.ButtonX_DwustronnyNiepelnyB.Text = "ButtonX_DwustronnyNiepelnyB"
        Me.ButtonX_DwustronnyNiepelnyB.Size = New System.Drawing.Size(110, 26)
        Me.GP_ListaStronMono.Controls.Add(Me.tlp_TabelaMono)
        Me.GP_ListaStronMono.Name = "GP_ListaStronMono"
        Me.GP_ListaStronMono.Text = "GP_ListaStronMono"
        Me.GP_ListaStronMono.Dock = System.Windows.Forms.DockStyle.Left
        Me.GP_ListaStronMono.Width = 440
        Me.DGW_ListaPlikowI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PageNumberColumn, Me.Strona_PDF2_I, Me.Nazwa_pliku_Bez_path2_I, Me.Szerokosc_PDF_w_mm2_I, Me.Wysokosc_PDF_w_mm2_I, Me.IloscStron_W_PDF2_I, Me.Nazwa_full2_I, Me.Szer_PDF_w_pt2_I, Me.Wys_PDF_w_pt2_I, Me.UsedColumn, Me.tempH_TB_pt_NAZWA_I, Me.tempV_TB_pt_NAZWA_I, Me.Crop_Hnl_TB_NAZWA_I, Me.Crop_Hnp_TB_NAZWA_I, Me.Crop_Vng_TB_NAZWA_I, Me.Crop_Vnd_TB_NAZWA_I, Me.TB_zmieniony_I, Me.Weryfikacja_I, Me.RotatePage_I, Me.PDFX_I, Me.PDFX_visible_I})
        Me.DGW_ListaPlikowI.Name = "DGW_ListaPlikowI"
        Me.DGW_ListaPlikowI.AllowUserToAddRows = False
        Me.DGW_ListaPlikowI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW_ListaPlikowI.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGW_ListaPlikowI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX3_WykonajImpozycje_I.Name = "ButtonX3_WykonajImpozycje_I"
        Me.ButtonX3_WykonajImpozycje_I.Text = Messages.txtWykonaj_impozycje.ToUpper
        Me.ButtonX3_WykonajImpozycje_I.Size = New System.Drawing.Size(110, 26)
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.Controls.Add(Me.Button_WczytajPDFa, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonX3_WykonajImpozycje_I, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonX3_WykonajImpozycje, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonX_SkopiujDoKsiazek, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonX_SkopiujDoAkcydensów, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Button_Zapisz, 2, 1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(348, 64)
        Me.GroupPanel_IMPOZYCJONER.Controls.Add(Me.sc_VieweryI)
        Me.GroupPanel_IMPOZYCJONER.Controls.Add(Me.tlp_ZoomViewerI)
        Me.GroupPanel_IMPOZYCJONER.Controls.Add(Me.GP_Arkusze_Impozycjoner)
        Me.GroupPanel_IMPOZYCJONER.Controls.Add(Me.GP_ListaStronMono)
        Me.GroupPanel_IMPOZYCJONER.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupPanel_IMPOZYCJONER.Name = "GroupPanel_IMPOZYCJONER"
        Me.GroupPanel_IMPOZYCJONER.Text = "GroupPanel_IMPOZYCJONER"
        Me.GroupPanel_IMPOZYCJONER.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ButtonX_ZnacznikiNetto.Name = "ButtonX_ZnacznikiNetto"
        Me.ButtonX_ZnacznikiNetto.Text = "ButtonX_ZnacznikiNetto"
        Me.ButtonX_ZnacznikiNetto.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiWycinka.Name = "ButtonX_ZnacznikiWycinka"
        Me.ButtonX_ZnacznikiWycinka.Text = "ButtonX_ZnacznikiWycinka"
        Me.ButtonX_ZnacznikiWycinka.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiMarginesy.Name = "ButtonX_ZnacznikiMarginesy"
        Me.ButtonX_ZnacznikiMarginesy.Text = "ButtonX_ZnacznikiMarginesy"
        Me.ButtonX_ZnacznikiMarginesy.Size = New System.Drawing.Size(110, 26)
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "LabelItem1"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ButtonX_ZnacznikiOpis.Name = "ButtonX_ZnacznikiOpis"
        Me.ButtonX_ZnacznikiOpis.Text = "ButtonX_ZnacznikiOpis"
        Me.ButtonX_ZnacznikiOpis.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiPaski.Name = "ButtonX_ZnacznikiPaski"
        Me.ButtonX_ZnacznikiPaski.Text = "ButtonX_ZnacznikiPaski"
        Me.ButtonX_ZnacznikiPaski.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiOpcje.Name = "ButtonX_ZnacznikiOpcje"
        Me.ButtonX_ZnacznikiOpcje.Text = "ButtonX_ZnacznikiOpcje"
        Me.ButtonX_ZnacznikiOpcje.Size = New System.Drawing.Size(110, 26)
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiNetto, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiBrutto, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiCrop, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiMarginesy, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiWycinka, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiWycinarek, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiOpis, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiPaski, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiPasery, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiFalcowanie, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ZnacznikiOpcje, 2, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(464, 96)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.Text = "MainTab"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ButtonX_DwustronnyPelnyB.Name = "ButtonX_DwustronnyPelnyB"
        Me.ButtonX_DwustronnyPelnyB.Text = "ButtonX_DwustronnyPelnyB"
        Me.ButtonX_DwustronnyPelnyB.Size = New System.Drawing.Size(110, 26)
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelX_Status})
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Height = 24
        Me.LabelX_Status.Name = "LabelX_Status"
        Me.LabelX_Status.Text = "LabelX_Status"
        Me.RibbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Office2007StartButton1, Me.RibbonTabItem_IMPOZYCJONER, Me.RibbonTabItem_MULTI})
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel_Impozycjoner)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel_MultiImpozycjoner)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl1.Height = 175
        Me.RibbonPanel_Impozycjoner.Controls.Add(Me.RibbonBar5)
        Me.RibbonPanel_Impozycjoner.Controls.Add(Me.RibbonBar4)
        Me.RibbonPanel_Impozycjoner.Controls.Add(Me.RibbonBar_Uzytek_i)
        Me.RibbonPanel_Impozycjoner.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel_Impozycjoner.Controls.Add(Me.RibbonBar11)
        Me.RibbonPanel_Impozycjoner.Name = "RibbonPanel_Impozycjoner"
        Me.RibbonPanel_Impozycjoner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1, Me.ItemContainer2, Me.ItemContainer3, Me.ItemContainer12})
        Me.RibbonBar5.Name = "RibbonBar5"
        Me.RibbonBar5.Text = "RibbonBar5"
        Me.RibbonBar5.Size = New System.Drawing.Size(200, 100)
        Me.RibbonBar4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer13, Me.ItemContainer38, Me.ItemContainer11})
        Me.RibbonBar4.Name = "RibbonBar4"
        Me.RibbonBar4.Text = "RibbonBar4"
        Me.RibbonBar4.Size = New System.Drawing.Size(200, 100)
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer16, Me.ItemContainer39})
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.Text = "RibbonBar3"
        Me.RibbonBar3.Size = New System.Drawing.Size(200, 100)
        Me.RibbonBar_Uzytek_i.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer6, Me.ItemContainer22, Me.ItemContainer23})
        Me.RibbonBar_Uzytek_i.Name = "RibbonBar_Uzytek_i"
        Me.RibbonBar_Uzytek_i.Text = "RibbonBar_Uzytek_i"
        Me.RibbonBar_Uzytek_i.Size = New System.Drawing.Size(200, 100)
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer7, Me.ItemContainer8})
        Me.ItemContainer6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.ControlContainerItem10})
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Text = "LabelItem3"
        Me.ItemContainer8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem8, Me.ControlContainerItem11})
        Me.ItemContainer8.Name = "ItemContainer8"
        Me.LabelItem8.Name = "LabelItem8"
        Me.LabelItem8.Text = "LabelItem8"
        Me.ItemContainer22.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem7, Me.ControlContainerItem12, Me.ControlContainerItem14, Me.ControlContainerItem1})
        Me.ItemContainer22.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer22.Name = "ItemContainer22"
        Me.ControlContainerItem1.Control = Me.TableLayoutPanel19
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ItemContainer23.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ChB_SpadyRowne_i, Me.ItemContainer42, Me.ItemContainer43, Me.ItemContainer44})
        Me.ItemContainer23.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer23.Name = "ItemContainer23"
        Me.ControlContainerItem18.Control = Me.ButtonX_CO
        Me.ControlContainerItem18.Name = "ControlContainerItem18"
        Me.RibbonTabItem_IMPOZYCJONER.Name = "RibbonTabItem_IMPOZYCJONER"
        Me.RibbonTabItem_IMPOZYCJONER.Text = "RibbonTabItem_IMPOZYCJONER"
        Me.RibbonTabItem_IMPOZYCJONER.Panel = Me.RibbonPanel_Impozycjoner
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuOpcjeiUstawienia})
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.Text = "Office2007StartButton1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem_NowaImpozycja, Me.ButtonItem3, Me.ButtonItem13})
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Button_WczytajPDF, Me.ButtonItem_WczytajUstawienia, Me.ButtonItem_ZapiszUstawienia, Me.ButtonItem_ZapiszUstawieniaJako})
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Button_TrimOryginal, Me.Button_TrimOryginal0Spad, Me.Button_TrimOryginal3Spad, Me.Button_TrimKorekta0Spad, Me.Button_TrimKorekta3Spad})
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ButtonItem_NowaImpozycja.Name = "ButtonItem_NowaImpozycja"
        Me.ButtonItem_NowaImpozycja.Text = "ButtonItem_NowaImpozycja"
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "ButtonItem3"
        Me.ButtonItem_WczytajUstawienia.Name = "ButtonItem_WczytajUstawienia"
        Me.ButtonItem_WczytajUstawienia.Text = "ButtonItem_WczytajUstawienia"
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.Text = "ButtonItem13"
        Me.Button_WczytajPDF.Name = "Button_WczytajPDF"
        Me.Button_WczytajPDF.Text = "Button_WczytajPDF"
        Me.ControlContainerItem16.Control = Me.TableLayoutPanel5
        Me.ControlContainerItem16.Name = "ControlContainerItem16"
        Me.ItemContainer13.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem16, Me.ControlContainerItem18})
        Me.ItemContainer13.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer13.Name = "ItemContainer13"
        Me.ControlContainerItem10.Control = Me.NUD_HNetto_i
        Me.ControlContainerItem10.Name = "ControlContainerItem10"
        Me.ControlContainerItem11.Control = Me.NUD_VNetto_i
        Me.ControlContainerItem11.Name = "ControlContainerItem11"
        Me.ControlContainerItem12.Control = Me.NUD_UzytkiWiersze
        Me.ControlContainerItem12.Name = "ControlContainerItem12"
        Me.ControlContainerItem14.Control = Me.NUD_UzytkiKolumny
        Me.ControlContainerItem14.Name = "ControlContainerItem14"
        Me.ListaPlikow.Name = "ListaPlikow"
        Me.ListaPlikow.Size = New System.Drawing.Size(130, 60)
        Me.ItemContainer12.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem4, Me.ButtonItem5, Me.ButtonItem24, Me.ButtonItem2, Me.OznaczenieRodzajuPracy, Me.MenuOznaczenieRodzajuZestawu})
        Me.ItemContainer12.Name = "ItemContainer12"
        Me.Bar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ProgressBar, Me.Label_nazwa})
        Me.Bar2.Name = "Bar2"
        Me.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar2.Height = 24
        Me.ProgressBar.Name = "ProgressBar"
        Me.Label_nazwa.Name = "Label_nazwa"
        Me.Label_nazwa.Text = "Label_nazwa"
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DGW_Arkusze, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GP_Arkusze_Impozycjoner.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_Arkusze_Impozycjoner.Name = "GP_Arkusze_Impozycjoner"
        Me.GP_Arkusze_Impozycjoner.Text = "GP_Arkusze_Impozycjoner"
        Me.GP_Arkusze_Impozycjoner.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GP_Arkusze_Impozycjoner.Height = 170
        Me.RibbonPanel_MultiImpozycjoner.Controls.Add(Me.RibbonBar1)
        Me.RibbonPanel_MultiImpozycjoner.Controls.Add(Me.RibbonBar6)
        Me.RibbonPanel_MultiImpozycjoner.Controls.Add(Me.RibbonBar_Uzytek_m)
        Me.RibbonPanel_MultiImpozycjoner.Controls.Add(Me.RibbonBar9)
        Me.RibbonPanel_MultiImpozycjoner.Name = "RibbonPanel_MultiImpozycjoner"
        Me.RibbonPanel_MultiImpozycjoner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonTabItem_MULTI.Name = "RibbonTabItem_MULTI"
        Me.RibbonTabItem_MULTI.Text = "RibbonTabItem_MULTI"
        Me.RibbonTabItem_MULTI.Panel = Me.RibbonPanel_MultiImpozycjoner
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer18, Me.ItemContainer20, Me.ItemContainer30})
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Text = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(200, 100)
        Me.ButtonX_2.Name = "ButtonX_2"
        Me.ButtonX_2.Text = "ButtonX_2"
        Me.ButtonX_2.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_4.Name = "ButtonX_4"
        Me.ButtonX_4.Text = "ButtonX_4"
        Me.ButtonX_4.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_8.Name = "ButtonX_8"
        Me.ButtonX_8.Text = "ButtonX_8"
        Me.ButtonX_8.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_12.Name = "ButtonX_12"
        Me.ButtonX_12.Text = "ButtonX_12"
        Me.ButtonX_12.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_16.Name = "ButtonX_16"
        Me.ButtonX_16.Text = "ButtonX_16"
        Me.ButtonX_16.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.Name = "ButtonX_ZapiszDomyslnySchematFalcowania"
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.Text = "ButtonX_ZapiszDomyslnySchematFalcowania"
        Me.ButtonX_ZapiszDomyslnySchematFalcowania.Size = New System.Drawing.Size(110, 26)
        Me.ItemContainer18.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem20, Me.ControlContainerItem23, Me.ControlContainerItem24, Me.ControlContainerItem25, Me.ControlContainerItem26})
        Me.ItemContainer18.Name = "ItemContainer18"
        Me.ItemContainer20.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem27, Me.ControlContainerItem28})
        Me.ItemContainer20.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer20.Name = "ItemContainer20"
        Me.ControlContainerItem20.Control = Me.ButtonX_2
        Me.ControlContainerItem20.Name = "ControlContainerItem20"
        Me.ControlContainerItem23.Control = Me.ButtonX_4
        Me.ControlContainerItem23.Name = "ControlContainerItem23"
        Me.ControlContainerItem24.Control = Me.ButtonX_8
        Me.ControlContainerItem24.Name = "ControlContainerItem24"
        Me.ControlContainerItem25.Control = Me.ButtonX_12
        Me.ControlContainerItem25.Name = "ControlContainerItem25"
        Me.ControlContainerItem26.Control = Me.ButtonX_16
        Me.ControlContainerItem26.Name = "ControlContainerItem26"
        Me.ItemContainer30.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem6, Me.ButtonItem30, Me.ButtonItem31, Me.ZapiszDomyslneMulti, Me.ZapiszWstegaMulti})
        Me.ItemContainer30.Name = "ItemContainer30"
        Me.LabelItem6.Name = "LabelItem6"
        Me.LabelItem6.Text = "LabelItem6"
        Me.ControlContainerItem28.Control = Me.ButtonX_ZapiszDomyslnySchematFalcowania
        Me.ControlContainerItem28.Name = "ControlContainerItem28"
        Me.RibbonBar6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer31, Me.ItemContainer51})
        Me.RibbonBar6.Name = "RibbonBar6"
        Me.RibbonBar6.Text = "RibbonBar6"
        Me.RibbonBar6.Size = New System.Drawing.Size(200, 100)
        Me.ItemContainer31.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer32, Me.ItemContainer33})
        Me.ItemContainer31.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer31.Name = "ItemContainer31"
        Me.RibbonBar9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer34, Me.ControlContainerItem33, Me.ControlContainerItem35})
        Me.RibbonBar9.Name = "RibbonBar9"
        Me.RibbonBar9.Text = "RibbonBar9"
        Me.RibbonBar9.Size = New System.Drawing.Size(200, 100)
        Me.ItemContainer32.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.ControlContainerItem21})
        Me.ItemContainer32.Name = "ItemContainer32"
        Me.ItemContainer33.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem10, Me.ControlContainerItem22})
        Me.ItemContainer33.Name = "ItemContainer33"
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "LabelItem2"
        Me.ItemContainer34.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1})
        Me.ItemContainer34.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer34.Name = "ItemContainer34"
        Me.LabelItem10.Name = "LabelItem10"
        Me.LabelItem10.Text = "LabelItem10"
        Me.ButtonX_ZnacznikiRedukcja.Name = "ButtonX_ZnacznikiRedukcja"
        Me.ButtonX_ZnacznikiRedukcja.Text = "ButtonX_ZnacznikiRedukcja"
        Me.ButtonX_ZnacznikiRedukcja.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiSygnaturaG.Name = "ButtonX_ZnacznikiSygnaturaG"
        Me.ButtonX_ZnacznikiSygnaturaG.Text = "ButtonX_ZnacznikiSygnaturaG"
        Me.ButtonX_ZnacznikiSygnaturaG.Size = New System.Drawing.Size(110, 26)
        Me.DataGridView_Obroty_M.Name = "DataGridView_Obroty_M"
        Me.DataGridView_Obroty_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Obroty_M.AllowUserToAddRows = False
        Me.RibbonBar_Uzytek_m.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer17, Me.ItemContainer28, Me.ItemContainer29})
        Me.RibbonBar_Uzytek_m.Name = "RibbonBar_Uzytek_m"
        Me.RibbonBar_Uzytek_m.Text = "RibbonBar_Uzytek_m"
        Me.RibbonBar_Uzytek_m.Size = New System.Drawing.Size(200, 100)
        Me.ItemContainer17.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem31})
        Me.ItemContainer17.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer17.Name = "ItemContainer17"
        Me.ItemContainer28.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem11, Me.ControlContainerItem32})
        Me.ItemContainer28.Name = "ItemContainer28"
        Me.LabelItem11.Name = "LabelItem11"
        Me.LabelItem11.Text = "LabelItem11"
        Me.ItemContainer29.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem12, Me.ControlContainerItem34})
        Me.ItemContainer29.Name = "ItemContainer29"
        Me.LabelItem12.Name = "LabelItem12"
        Me.LabelItem12.Text = "LabelItem12"
        Me.DataGridView_Skladka_M.Name = "DataGridView_Skladka_M"
        Me.DataGridView_Skladka_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Skladka_M.AllowUserToAddRows = False
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuPK_TabelaStron, Me.MenuPK_Impozycjoner, Me.MenuPK_Kreator, Me.MenuPK_Multi})
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Size = New System.Drawing.Size(200, 100)
        Me.MenuPK_TabelaStron.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.KorygujToolStripMenuItem, Me.Item_EdytujWiersz, Me.Item_ZamienPlik, Me.Ustaw_parametry_uzytka, Me.Item_Wstaw, Me.Item_Zaznacz, Me.Item_ZapiszZaznaczone, Me.Item_Usun, Me.Item_SzerokoscWysokosc, Me.Item_Kopiuj, Me.Item_Wytnij, Me.Item_Wklej, Me.Item_WyczyscWiersz, Me.Item_Powiel})
        Me.MenuPK_TabelaStron.Name = "MenuPK_TabelaStron"
        Me.MenuPK_TabelaStron.Text = "MenuPK_TabelaStron"
        Me.KorygujToolStripMenuItem.Name = "KorygujToolStripMenuItem"
        Me.KorygujToolStripMenuItem.Text = "KorygujToolStripMenuItem"
        Me.Item_EdytujWiersz.Name = "Item_EdytujWiersz"
        Me.Item_EdytujWiersz.Text = "Item_EdytujWiersz"
        Me.Item_ZamienPlik.Name = "Item_ZamienPlik"
        Me.Item_ZamienPlik.Text = "Item_ZamienPlik"
        Me.Ustaw_parametry_uzytka.Name = "Ustaw_parametry_uzytka"
        Me.Ustaw_parametry_uzytka.Text = "Ustaw_parametry_uzytka"
        Me.Item_Wstaw.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Item_WierszPrzed, Me.Item_WierszPo, Me.Item_WstawPlikPRZED, Me.Item_WstawPilkPO})
        Me.Item_Wstaw.Name = "Item_Wstaw"
        Me.Item_Wstaw.Text = "Item_Wstaw"
        Me.Item_Zaznacz.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Item_OdwrocZaznaczenie, Me.Item_ZaznaczNieujete, Me.Item_ZaznaczUjete, Me.Iten_ZaznaczParzyste, Me.Item_ZaznaczNieparzyste, Me.Item_ZaznaczWszystko})
        Me.Item_Zaznacz.Name = "Item_Zaznacz"
        Me.Item_Zaznacz.Text = "Item_Zaznacz"
        Me.Item_OdwrocZaznaczenie.Name = "Item_OdwrocZaznaczenie"
        Me.Item_OdwrocZaznaczenie.Text = "Item_OdwrocZaznaczenie"
        Me.Item_ZaznaczNieujete.Name = "Item_ZaznaczNieujete"
        Me.Item_ZaznaczNieujete.Text = "Item_ZaznaczNieujete"
        Me.Item_ZaznaczUjete.Name = "Item_ZaznaczUjete"
        Me.Item_ZaznaczUjete.Text = "Item_ZaznaczUjete"
        Me.Iten_ZaznaczParzyste.Name = "Iten_ZaznaczParzyste"
        Me.Iten_ZaznaczParzyste.Text = "Iten_ZaznaczParzyste"
        Me.Item_ZaznaczNieparzyste.Name = "Item_ZaznaczNieparzyste"
        Me.Item_ZaznaczNieparzyste.Text = "Item_ZaznaczNieparzyste"
        Me.Item_ZaznaczWszystko.Name = "Item_ZaznaczWszystko"
        Me.Item_ZaznaczWszystko.Text = "Item_ZaznaczWszystko"
        Me.Item_WierszPrzed.Name = "Item_WierszPrzed"
        Me.Item_WierszPrzed.Text = "Item_WierszPrzed"
        Me.Item_WyczyscWiersz.Name = "Item_WyczyscWiersz"
        Me.Item_WyczyscWiersz.Text = "Item_WyczyscWiersz"
        Me.Item_WierszPo.Name = "Item_WierszPo"
        Me.Item_WierszPo.Text = "Item_WierszPo"
        Me.Item_WstawPlikPRZED.Name = "Item_WstawPlikPRZED"
        Me.Item_WstawPlikPRZED.Text = "Item_WstawPlikPRZED"
        Me.Item_WstawPilkPO.Name = "Item_WstawPilkPO"
        Me.Item_WstawPilkPO.Text = "Item_WstawPilkPO"
        Me.Item_ZapiszZaznaczone.Name = "Item_ZapiszZaznaczone"
        Me.Item_ZapiszZaznaczone.Text = "Item_ZapiszZaznaczone"
        Me.Item_Usun.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Item_UsunWiersz, Me.Item_UsunStronyZPlikiem, Me.Item_UsunWakaty})
        Me.Item_Usun.Name = "Item_Usun"
        Me.Item_Usun.Text = "Item_Usun"
        Me.Item_SzerokoscWysokosc.Name = "Item_SzerokoscWysokosc"
        Me.Item_SzerokoscWysokosc.Text = "Item_SzerokoscWysokosc"
        Me.Item_Kopiuj.Name = "Item_Kopiuj"
        Me.Item_Kopiuj.Text = "Item_Kopiuj"
        Me.Item_Wytnij.Name = "Item_Wytnij"
        Me.Item_Wytnij.Text = "Item_Wytnij"
        Me.Item_Wklej.Name = "Item_Wklej"
        Me.Item_Wklej.Text = "Item_Wklej"
        Me.Item_UsunWiersz.Name = "Item_UsunWiersz"
        Me.Item_UsunWiersz.Text = "Item_UsunWiersz"
        Me.Item_UsunStronyZPlikiem.Name = "Item_UsunStronyZPlikiem"
        Me.Item_UsunStronyZPlikiem.Text = "Item_UsunStronyZPlikiem"
        Me.Item_UsunWakaty.Name = "Item_UsunWakaty"
        Me.Item_UsunWakaty.Text = "Item_UsunWakaty"
        Me.MenuPK_Impozycjoner.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Item_Wyczysc_uzytek, Me.Item_Wyczysc_wszystkie_uzytki, Me.Item_Wyczysc_wiersz, Me.Item_WyczyscKolumne, Me.Item_Wyczysc_wszystkie_uzytki_all, Me.Item_Plus180, Me.Item_Plus180Rzad, Me.Item_Plus180Kolumna, Me.item_ZablokujUzytek, Me.item_ZablokujWszystkieUzytki, Me.item_OdblokujWszystkieUzytki, Me.Item_Wyczysc, Me.Item_Umiesc, Me.Item_UmiescNaUzytkach, Me.Item_UmiescNaUzytkachWiersz, Me.Item_UmiescNaUzytkachKolumna})
        Me.MenuPK_Impozycjoner.Name = "MenuPK_Impozycjoner"
        Me.MenuPK_Impozycjoner.Text = "MenuPK_Impozycjoner"
        Me.Item_Wyczysc_uzytek.Name = "Item_Wyczysc_uzytek"
        Me.Item_Wyczysc_uzytek.Text = "Item_Wyczysc_uzytek"
        Me.Item_Wyczysc_wszystkie_uzytki.Name = "Item_Wyczysc_wszystkie_uzytki"
        Me.Item_Wyczysc_wszystkie_uzytki.Text = "Item_Wyczysc_wszystkie_uzytki"
        Me.Item_Wyczysc_wiersz.Name = "Item_Wyczysc_wiersz"
        Me.Item_Wyczysc_wiersz.Text = "Item_Wyczysc_wiersz"
        Me.AWS8.Name = "AWS8"
        Me.AWS8.Text = "AWS8"
        Me.Button_WykonajImpozycje_TrybTabelaKolejno.Name = "Button_WykonajImpozycje_TrybTabelaKolejno"
        Me.Button_WykonajImpozycje_TrybTabelaKolejno.Text = "Button_WykonajImpozycje_TrybTabelaKolejno"
        Me.Button_WykonajImpozycje_TrybPlikKolejno.Name = "Button_WykonajImpozycje_TrybPlikKolejno"
        Me.Button_WykonajImpozycje_TrybPlikKolejno.Text = "Button_WykonajImpozycje_TrybPlikKolejno"
        Me.buttonChangeStyle.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.buttonBialy2014, Me.buttonCzarny2014, Me.buttonSzary2014, Me.buttonCzarny2012})
        Me.buttonChangeStyle.Name = "buttonChangeStyle"
        Me.buttonChangeStyle.Text = "buttonChangeStyle"
        Me.buttonBialy2014.Name = "buttonBialy2014"
        Me.buttonBialy2014.Text = "buttonBialy2014"
        Me.buttonCzarny2014.Name = "buttonCzarny2014"
        Me.buttonCzarny2014.Text = "buttonCzarny2014"
        Me.buttonSzary2014.Name = "buttonSzary2014"
        Me.buttonSzary2014.Text = "buttonSzary2014"
        Me.ButtonItem_KartyPowielone.Name = "ButtonItem_KartyPowielone"
        Me.ButtonItem_KartyPowielone.Text = "ButtonItem_KartyPowielone"
        Me.RibbonBar11.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer40, Me.ItemContainer41})
        Me.RibbonBar11.Name = "RibbonBar11"
        Me.RibbonBar11.Text = "RibbonBar11"
        Me.RibbonBar11.Size = New System.Drawing.Size(200, 100)
        Me.ItemContainer16.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemContainer16.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer16.Name = "ItemContainer16"
        Me.ItemContainer39.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ItemContainer_RP, Me.ItemContainer14, Me.ItemContainer15, Me.ItemContainer19})
        Me.ItemContainer39.Name = "ItemContainer39"
        Me.ItemContainer40.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Dodatkowe, Me.buttonChangeStyle, Me.ButtonItem_Polski, Me.ButtonItem_English})
        Me.ItemContainer40.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer40.Name = "ItemContainer40"
        Me.ItemContainer41.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Item_OtworzAcrobat, Me.Item_ObliczIloscUzytkow, Me.WyrównajObszarBrutto, Me.ImpozycjaCzastkowa0, Me.ImpozycjaCzastkowa1, Me.ImpozycjaCzastkowa2, Me.btn_WlasnyRozmiarUzytka, Me.btn_StartNakladacz2, Me.ButtonItem29})
        Me.ItemContainer41.Name = "ItemContainer41"
        Me.Item_OtworzAcrobat.Name = "Item_OtworzAcrobat"
        Me.Item_OtworzAcrobat.Text = "Item_OtworzAcrobat"
        Me.ChB_SpadyRowne_i.Name = "ChB_SpadyRowne_i"
        Me.ChB_SpadyRowne_i.Text = "ChB_SpadyRowne_i"
        Me.buttonCzarny2012.Name = "buttonCzarny2012"
        Me.buttonCzarny2012.Text = "buttonCzarny2012"
        Me.ButtonItem_KartyPowieloneK.Name = "ButtonItem_KartyPowieloneK"
        Me.ButtonItem_KartyPowieloneK.Text = "ButtonItem_KartyPowieloneK"
        Me.ButtonX_CO.Name = "ButtonX_CO"
        Me.ButtonX_CO.Text = "ButtonX_CO"
        Me.ButtonX_CO.Size = New System.Drawing.Size(110, 26)
        Me.Kreator_Start.Name = "Kreator_Start"
        Me.Kreator_Start.Text = "Kreator_Start"
        Me.ItemContainer11.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Kreator_Start, Me.ButtonItem6, Me.ButtonItem9, Me.ButtonItem10, Me.btnWykonajSzablon, Me.ZapiszDomyslneImpo, Me.ZapiszWstegaImpo})
        Me.ItemContainer11.Name = "ItemContainer11"
        Me.ButtonX16.Name = "ButtonX16"
        Me.ButtonX16.Text = "ButtonX16"
        Me.ButtonX16.Size = New System.Drawing.Size(80, 24)
        Me.ControlContainerItem2.Control = Me.TableLayoutPanel3
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        Me.ButtonX_Obrot_90.Name = "ButtonX_Obrot_90"
        Me.ButtonX_Obrot_90.Text = "ButtonX_Obrot_90"
        Me.ButtonX_Obrot_90.Size = New System.Drawing.Size(80, 24)
        Me.ButtonX_Obrot_0.Name = "ButtonX_Obrot_0"
        Me.ButtonX_Obrot_0.Text = "ButtonX_Obrot_0"
        Me.ButtonX_Obrot_0.Size = New System.Drawing.Size(80, 24)
        Me.ItemContainer51.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ChB_SpadyRowne_m, Me.ItemContainer52, Me.ItemContainer53})
        Me.ItemContainer51.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer51.Name = "ItemContainer51"
        Me.ItemContainer52.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3, Me.ControlContainerItem4})
        Me.ItemContainer52.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer52.Name = "ItemContainer52"
        Me.ControlContainerItem3.Control = Me.NUD_Sz_m
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        Me.ItemContainer53.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer36, Me.ItemContainer37})
        Me.ItemContainer53.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer53.Name = "ItemContainer53"
        Me.ControlContainerItem4.Control = Me.NUD_Sw_m
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        Me.Item_Wyczysc_wszystkie_uzytki_all.Name = "Item_Wyczysc_wszystkie_uzytki_all"
        Me.Item_Wyczysc_wszystkie_uzytki_all.Text = "Item_Wyczysc_wszystkie_uzytki_all"
        Me.Item_Plus180.Name = "Item_Plus180"
        Me.Item_Plus180.Text = "Item_Plus180"
        Me.Item_Plus180Rzad.Name = "Item_Plus180Rzad"
        Me.Item_Plus180Rzad.Text = "Item_Plus180Rzad"
        Me.Item_Plus180Kolumna.Name = "Item_Plus180Kolumna"
        Me.Item_Plus180Kolumna.Text = "Item_Plus180Kolumna"
        Me.ButtonX_ZnacznikiFalcowanie.Name = "ButtonX_ZnacznikiFalcowanie"
        Me.ButtonX_ZnacznikiFalcowanie.Text = "ButtonX_ZnacznikiFalcowanie"
        Me.ButtonX_ZnacznikiFalcowanie.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiPasery.Name = "ButtonX_ZnacznikiPasery"
        Me.ButtonX_ZnacznikiPasery.Text = "ButtonX_ZnacznikiPasery"
        Me.ButtonX_ZnacznikiPasery.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_ZnacznikiBrutto.Name = "ButtonX_ZnacznikiBrutto"
        Me.ButtonX_ZnacznikiBrutto.Text = "ButtonX_ZnacznikiBrutto"
        Me.ButtonX_ZnacznikiBrutto.Size = New System.Drawing.Size(110, 26)
        Me.ItemContainer36.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Label_Gorny_m, Me.ControlContainerItem5})
        Me.ItemContainer36.Name = "ItemContainer36"
        Me.Label_Gorny_m.Name = "Label_Gorny_m"
        Me.Label_Gorny_m.Text = "Label_Gorny_m"
        Me.ItemContainer37.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Label_Dolny_m, Me.ControlContainerItem8})
        Me.ItemContainer37.Name = "ItemContainer37"
        Me.Label_Dolny_m.Name = "Label_Dolny_m"
        Me.Label_Dolny_m.Text = "Label_Dolny_m"
        Me.ItemContainer42.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItemLS, Me.ControlContainerItem17, Me.LabelItemPS, Me.ControlContainerItem30})
        Me.ItemContainer42.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer42.Name = "ItemContainer42"
        Me.LabelItemLS.Name = "LabelItemLS"
        Me.LabelItemLS.Text = "LabelItemLS"
        Me.LabelItemPS.Name = "LabelItemPS"
        Me.LabelItemPS.Text = "LabelItemPS"
        Me.ItemContainer43.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Label_Gorny_i, Me.ControlContainerItem36})
        Me.ItemContainer43.Name = "ItemContainer43"
        Me.Label_Gorny_i.Name = "Label_Gorny_i"
        Me.Label_Gorny_i.Text = "Label_Gorny_i"
        Me.ItemContainer44.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Label_Dolny_i, Me.ControlContainerItem37})
        Me.ItemContainer44.Name = "ItemContainer44"
        Me.Label_Dolny_i.Name = "Label_Dolny_i"
        Me.Label_Dolny_i.Text = "Label_Dolny_i"
        Me.CBox_SchematFalcowania.Items.AddRange(New Object() {Me.ComboItem12, Me.ComboItem13, Me.ComboItem14, Me.ComboItem15, Me.ComboItem16, Me.ComboItem17, Me.ComboItem18, Me.ComboItem19, Me.ComboItem20, Me.ComboItem21, Me.ComboItem22})
        Me.CBox_SchematFalcowania.Name = "CBox_SchematFalcowania"
        Me.CBox_SchematFalcowania.Size = New System.Drawing.Size(150, 21)
        Me.ControlContainerItem27.Control = Me.CBox_SchematFalcowania
        Me.ControlContainerItem27.Name = "ControlContainerItem27"
        Me.Button_WykonajImpozycje_TrybTabelaStos.Name = "Button_WykonajImpozycje_TrybTabelaStos"
        Me.Button_WykonajImpozycje_TrybTabelaStos.Text = "Button_WykonajImpozycje_TrybTabelaStos"
        Me.Button_WykonajImpozycje_TrybTabelaStos.Tag = "PLIK"
        Me.Button_WykonajImpozycje_TrybPlikStos.Name = "Button_WykonajImpozycje_TrybPlikStos"
        Me.Button_WykonajImpozycje_TrybPlikStos.Text = "Button_WykonajImpozycje_TrybPlikStos"
        Me.Button_WykonajImpozycje_TrybPlikStos.Tag = "STOS"
        Me.OznaczenieRodzajuPracy.Name = "OznaczenieRodzajuPracy"
        Me.OznaczenieRodzajuPracy.Text = "OznaczenieRodzajuPracy"
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "ButtonItem1"
        Me.MenuPK_Multi.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.NP16_Default, Me.NP16_BezKrzyzowego, Me.NP16_PrzezCzolowa, Me.btn_PolozenieSkladkiNiepelnej, Me.btn_PolozenieArkuszyNiepelnych, Me.btn_KolejnoscDomyslna, Me.btn_PrzerzucDoNastepnej, Me.btn_PrzerzucDoPoprzedniej, Me.Item_AutoWypelnianiePelne, Me.Button_UsunNieaktywne})
        Me.MenuPK_Multi.Name = "MenuPK_Multi"
        Me.MenuPK_Multi.Text = "MenuPK_Multi"
        Me.NP16_Default.Name = "NP16_Default"
        Me.NP16_Default.Text = "NP16_Default"
        Me.NP16_BezKrzyzowego.Name = "NP16_BezKrzyzowego"
        Me.NP16_BezKrzyzowego.Text = "NP16_BezKrzyzowego"
        Me.NP16_PrzezCzolowa.Name = "NP16_PrzezCzolowa"
        Me.NP16_PrzezCzolowa.Text = "NP16_PrzezCzolowa"
        Me.MenuOpcjeiUstawienia.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Button_Ustawienia, Me.Button_OProgramie, Me.Button_OtworzMyImpozycjoner})
        Me.MenuOpcjeiUstawienia.Name = "MenuOpcjeiUstawienia"
        Me.MenuOpcjeiUstawienia.Text = "MenuOpcjeiUstawienia"
        Me.Button_Ustawienia.Name = "Button_Ustawienia"
        Me.Button_Ustawienia.Text = "Button_Ustawienia"
        Me.Button_OProgramie.Name = "Button_OProgramie"
        Me.Button_OProgramie.Text = "Button_OProgramie"
        Me.Button_OtworzMyImpozycjoner.Name = "Button_OtworzMyImpozycjoner"
        Me.Button_OtworzMyImpozycjoner.Text = "Button_OtworzMyImpozycjoner"
        Me.MenuOznaczenieRodzajuZestawu.Name = "MenuOznaczenieRodzajuZestawu"
        Me.MenuOznaczenieRodzajuZestawu.Text = "MenuOznaczenieRodzajuZestawu"
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "ButtonItem2"
        Me.Button_TrimOryginal.Name = "Button_TrimOryginal"
        Me.Button_TrimOryginal.Text = "Button_TrimOryginal"
        Me.Button_TrimOryginal0Spad.Name = "Button_TrimOryginal0Spad"
        Me.Button_TrimOryginal0Spad.Text = "Button_TrimOryginal0Spad"
        Me.Button_TrimOryginal3Spad.Name = "Button_TrimOryginal3Spad"
        Me.Button_TrimOryginal3Spad.Text = "Button_TrimOryginal3Spad"
        Me.Button_TrimKorekta0Spad.Name = "Button_TrimKorekta0Spad"
        Me.Button_TrimKorekta0Spad.Text = "Button_TrimKorekta0Spad"
        Me.Button_TrimKorekta3Spad.Name = "Button_TrimKorekta3Spad"
        Me.Button_TrimKorekta3Spad.Text = "Button_TrimKorekta3Spad"
        Me.NUD_VNetto_i.Name = "NUD_VNetto_i"
        Me.NUD_VNetto_i.Minimum = -100000
        Me.NUD_VNetto_i.Maximum = 100000
        Me.NUD_VNetto_i.DecimalPlaces = 2
        Me.NUD_VNetto_i.Size = New System.Drawing.Size(80, 20)
        Me.NUD_HNetto_i.Name = "NUD_HNetto_i"
        Me.NUD_HNetto_i.Minimum = -100000
        Me.NUD_HNetto_i.Maximum = 100000
        Me.NUD_HNetto_i.DecimalPlaces = 2
        Me.NUD_HNetto_i.Size = New System.Drawing.Size(80, 20)
        Me.NUD_HNetto_m.Name = "NUD_HNetto_m"
        Me.NUD_HNetto_m.Minimum = -100000
        Me.NUD_HNetto_m.Maximum = 100000
        Me.NUD_HNetto_m.DecimalPlaces = 2
        Me.NUD_HNetto_m.Size = New System.Drawing.Size(80, 20)
        Me.NUD_VNetto_m.Name = "NUD_VNetto_m"
        Me.NUD_VNetto_m.Minimum = -100000
        Me.NUD_VNetto_m.Maximum = 100000
        Me.NUD_VNetto_m.DecimalPlaces = 2
        Me.NUD_VNetto_m.Size = New System.Drawing.Size(80, 20)
        Me.ControlContainerItem21.Control = Me.NUD_HNetto_m
        Me.ControlContainerItem21.Name = "ControlContainerItem21"
        Me.ControlContainerItem22.Control = Me.NUD_VNetto_m
        Me.ControlContainerItem22.Name = "ControlContainerItem22"
        Me.ControlContainerItem5.Control = Me.NUD_Sg_m
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        Me.ControlContainerItem8.Control = Me.NUD_Sd_m
        Me.ControlContainerItem8.Name = "ControlContainerItem8"
        Me.ButtonItem_ZapiszUstawienia.Name = "ButtonItem_ZapiszUstawienia"
        Me.ButtonItem_ZapiszUstawienia.Text = "ButtonItem_ZapiszUstawienia"
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "ButtonItem4"
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.Text = "ButtonItem5"
        Me.NUD_UzytkiWiersze.Name = "NUD_UzytkiWiersze"
        Me.NUD_UzytkiWiersze.Minimum = -100000
        Me.NUD_UzytkiWiersze.Maximum = 100000
        Me.NUD_UzytkiWiersze.DecimalPlaces = 2
        Me.NUD_UzytkiWiersze.Size = New System.Drawing.Size(80, 20)
        Me.ButtonX_DwustronnyPelnyC.Name = "ButtonX_DwustronnyPelnyC"
        Me.ButtonX_DwustronnyPelnyC.Text = "ButtonX_DwustronnyPelnyC"
        Me.ButtonX_DwustronnyPelnyC.Size = New System.Drawing.Size(110, 26)
        Me.ControlContainerItem33.Control = Me.TableLayoutPanel28
        Me.ControlContainerItem33.Name = "ControlContainerItem33"
        Me.ButtonX_ZnacznikiCrop.Name = "ButtonX_ZnacznikiCrop"
        Me.ButtonX_ZnacznikiCrop.Text = "ButtonX_ZnacznikiCrop"
        Me.ButtonX_ZnacznikiCrop.Size = New System.Drawing.Size(110, 26)
        Me.NUD_Sd_m.Name = "NUD_Sd_m"
        Me.NUD_Sd_m.Minimum = -100000
        Me.NUD_Sd_m.Maximum = 100000
        Me.NUD_Sd_m.DecimalPlaces = 2
        Me.NUD_Sd_m.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sg_m.Name = "NUD_Sg_m"
        Me.NUD_Sg_m.Minimum = -100000
        Me.NUD_Sg_m.Maximum = 100000
        Me.NUD_Sg_m.DecimalPlaces = 2
        Me.NUD_Sg_m.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sw_m.Name = "NUD_Sw_m"
        Me.NUD_Sw_m.Minimum = -100000
        Me.NUD_Sw_m.Maximum = 100000
        Me.NUD_Sw_m.DecimalPlaces = 2
        Me.NUD_Sw_m.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sz_m.Name = "NUD_Sz_m"
        Me.NUD_Sz_m.Minimum = -100000
        Me.NUD_Sz_m.Maximum = 100000
        Me.NUD_Sz_m.DecimalPlaces = 2
        Me.NUD_Sz_m.Size = New System.Drawing.Size(80, 20)
        Me.ControlContainerItem31.Control = Me.TableLayoutPanel29
        Me.ControlContainerItem31.Name = "ControlContainerItem31"
        Me.ControlContainerItem32.Control = Me.NUD_Korekta_H
        Me.ControlContainerItem32.Name = "ControlContainerItem32"
        Me.ControlContainerItem34.Control = Me.NUD_Korekta_V
        Me.ControlContainerItem34.Name = "ControlContainerItem34"
        Me.ControlContainerItem35.Control = Me.RB_TrybOffsetowy
        Me.ControlContainerItem35.Name = "ControlContainerItem35"
        Me.NUD_Sl_i.Name = "NUD_Sl_i"
        Me.NUD_Sl_i.Minimum = -100000
        Me.NUD_Sl_i.Maximum = 100000
        Me.NUD_Sl_i.DecimalPlaces = 2
        Me.NUD_Sl_i.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sp_i.Name = "NUD_Sp_i"
        Me.NUD_Sp_i.Minimum = -100000
        Me.NUD_Sp_i.Maximum = 100000
        Me.NUD_Sp_i.DecimalPlaces = 2
        Me.NUD_Sp_i.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sg_i.Name = "NUD_Sg_i"
        Me.NUD_Sg_i.Minimum = -100000
        Me.NUD_Sg_i.Maximum = 100000
        Me.NUD_Sg_i.DecimalPlaces = 2
        Me.NUD_Sg_i.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sd_i.Name = "NUD_Sd_i"
        Me.NUD_Sd_i.Minimum = -100000
        Me.NUD_Sd_i.Maximum = 100000
        Me.NUD_Sd_i.DecimalPlaces = 2
        Me.NUD_Sd_i.Size = New System.Drawing.Size(80, 20)
        Me.ControlContainerItem17.Control = Me.NUD_Sl_i
        Me.ControlContainerItem17.Name = "ControlContainerItem17"
        Me.ControlContainerItem30.Control = Me.NUD_Sp_i
        Me.ControlContainerItem30.Name = "ControlContainerItem30"
        Me.ControlContainerItem36.Control = Me.NUD_Sg_i
        Me.ControlContainerItem36.Name = "ControlContainerItem36"
        Me.ControlContainerItem37.Control = Me.NUD_Sd_i
        Me.ControlContainerItem37.Name = "ControlContainerItem37"
        Me.ButtonItem_Polski.Name = "ButtonItem_Polski"
        Me.ButtonItem_Polski.Text = "ButtonItem_Polski"
        Me.ButtonItem_English.Name = "ButtonItem_English"
        Me.ButtonItem_English.Text = "ButtonItem_English"
        Me.ButtonItem_SzytoKlejonaCyfra.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.AWSC1, Me.AWSC2, Me.AWSC3, Me.AWSC4})
        Me.ButtonItem_SzytoKlejonaCyfra.Name = "ButtonItem_SzytoKlejonaCyfra"
        Me.ButtonItem_SzytoKlejonaCyfra.Text = "ButtonItem_SzytoKlejonaCyfra"
        Me.AWSC1.Name = "AWSC1"
        Me.AWSC1.Text = "AWSC1"
        Me.AWSC2.Name = "AWSC2"
        Me.AWSC2.Text = "AWSC2"
        Me.AWSC3.Name = "AWSC3"
        Me.AWSC3.Text = "AWSC3"
        Me.AWSC4.Name = "AWSC4"
        Me.AWSC4.Text = "AWSC4"
        Me.btn_PolozenieSkladkiNiepelnej.Name = "btn_PolozenieSkladkiNiepelnej"
        Me.btn_PolozenieSkladkiNiepelnej.Text = "btn_PolozenieSkladkiNiepelnej"
        Me.Item_Wyczysc.Name = "Item_Wyczysc"
        Me.Item_Wyczysc.Text = "Item_Wyczysc"
        Me.Item_Umiesc.Name = "Item_Umiesc"
        Me.Item_Umiesc.Text = "Item_Umiesc"
        Me.Item_UmiescNaUzytkach.Name = "Item_UmiescNaUzytkach"
        Me.Item_UmiescNaUzytkach.Text = "Item_UmiescNaUzytkach"
        Me.Item_UmiescNaUzytkachWiersz.Name = "Item_UmiescNaUzytkachWiersz"
        Me.Item_UmiescNaUzytkachWiersz.Text = "Item_UmiescNaUzytkachWiersz"
        Me.Item_UmiescNaUzytkachKolumna.Name = "Item_UmiescNaUzytkachKolumna"
        Me.Item_UmiescNaUzytkachKolumna.Text = "Item_UmiescNaUzytkachKolumna"
        Me.Item_WyczyscKolumne.Name = "Item_WyczyscKolumne"
        Me.Item_WyczyscKolumne.Text = "Item_WyczyscKolumne"
        Me.AutoFillMenuItem.Name = "AutoFillMenuItem"
        Me.AutoFillMenuItem.Text = "AutoFillMenuItem"
        Me.btn_PolozenieArkuszyNiepelnych.Name = "btn_PolozenieArkuszyNiepelnych"
        Me.btn_PolozenieArkuszyNiepelnych.Text = "btn_PolozenieArkuszyNiepelnych"
        Me.btn_KolejnoscDomyslna.Name = "btn_KolejnoscDomyslna"
        Me.btn_KolejnoscDomyslna.Text = "btn_KolejnoscDomyslna"
        Me.btn_PrzerzucDoNastepnej.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_PrzerzucDoNastepnej_Wew, Me.btn_PrzerzucDoNastepnej_Zew})
        Me.btn_PrzerzucDoNastepnej.Name = "btn_PrzerzucDoNastepnej"
        Me.btn_PrzerzucDoNastepnej.Text = "btn_PrzerzucDoNastepnej"
        Me.btn_PrzerzucDoPoprzedniej.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_PrzerzucDoPoprzedniej_Wew, Me.btn_PrzerzucDoPoprzedniej_Zew})
        Me.btn_PrzerzucDoPoprzedniej.Name = "btn_PrzerzucDoPoprzedniej"
        Me.btn_PrzerzucDoPoprzedniej.Text = "btn_PrzerzucDoPoprzedniej"
        Me.btn_PrzerzucDoPoprzedniej_Wew.Name = "btn_PrzerzucDoPoprzedniej_Wew"
        Me.btn_PrzerzucDoPoprzedniej_Wew.Text = "btn_PrzerzucDoPoprzedniej_Wew"
        Me.btn_PrzerzucDoPoprzedniej_Zew.Name = "btn_PrzerzucDoPoprzedniej_Zew"
        Me.btn_PrzerzucDoPoprzedniej_Zew.Text = "btn_PrzerzucDoPoprzedniej_Zew"
        Me.btn_PrzerzucDoNastepnej_Wew.Name = "btn_PrzerzucDoNastepnej_Wew"
        Me.btn_PrzerzucDoNastepnej_Wew.Text = "btn_PrzerzucDoNastepnej_Wew"
        Me.btn_PrzerzucDoNastepnej_Zew.Name = "btn_PrzerzucDoNastepnej_Zew"
        Me.btn_PrzerzucDoNastepnej_Zew.Text = "btn_PrzerzucDoNastepnej_Zew"
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_DodajArkusz, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_UsunArkusz, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_KompletLeft, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btn_KompletRight, 3, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(464, 32)
        Me.ButtonX_UsunArkusz.Name = "ButtonX_UsunArkusz"
        Me.ButtonX_UsunArkusz.Text = "ButtonX_UsunArkusz"
        Me.ButtonX_UsunArkusz.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_DodajArkusz.Name = "ButtonX_DodajArkusz"
        Me.ButtonX_DodajArkusz.Text = "ButtonX_DodajArkusz"
        Me.ButtonX_DodajArkusz.Size = New System.Drawing.Size(110, 26)
        Me.Item_AutoWypelnianiePelne.Name = "Item_AutoWypelnianiePelne"
        Me.Item_AutoWypelnianiePelne.Text = "Item_AutoWypelnianiePelne"
        Me.Column1.Name = "Column1"
        Me.Column1.HeaderText = "Column1"
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Column2"
        Me.Column3.Name = "Column3"
        Me.Column3.HeaderText = "Column3"
        Me.Column4.Name = "Column4"
        Me.Column4.HeaderText = "Column4"
        Me.Column5.Name = "Column5"
        Me.Column5.HeaderText = "Column5"
        Me.Column6.Name = "Column6"
        Me.Column6.HeaderText = "Column6"
        Me.Column7.Name = "Column7"
        Me.Column7.HeaderText = "Column7"
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "ButtonItem6"
        Me.btn_KompletLeft.Name = "btn_KompletLeft"
        Me.btn_KompletLeft.Text = "btn_KompletLeft"
        Me.btn_KompletLeft.Size = New System.Drawing.Size(110, 26)
        Me.btn_KompletRight.Name = "btn_KompletRight"
        Me.btn_KompletRight.Text = "btn_KompletRight"
        Me.btn_KompletRight.Size = New System.Drawing.Size(110, 26)
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "ButtonItem9"
        Me.ButtonX_ZnacznikiWycinarek.Name = "ButtonX_ZnacznikiWycinarek"
        Me.ButtonX_ZnacznikiWycinarek.Text = "ButtonX_ZnacznikiWycinarek"
        Me.ButtonX_ZnacznikiWycinarek.Size = New System.Drawing.Size(110, 26)
        Me.tlp_ZoomViewerI.ColumnCount = 5
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PreviewTrueI, 0, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerWysokosc_I, 1, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerSzerokosc_I, 2, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerFit_I, 3, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_OznaczeniaArkuszy_I, 4, 0)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_SIATKA_I, 0, 1)
        Me.tlp_ZoomViewerI.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PaneleRowne_I, 2, 1)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_WorkMode_I, 3, 1)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Lupka_I, 4, 1)
        Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Zapisz_I, 0, 2)
        Me.tlp_ZoomViewerI.Controls.Add(Me.sb_PokazujArkusz, 1, 2)
        Me.tlp_ZoomViewerI.Controls.Add(Me.TLP, 2, 2)
        Me.tlp_ZoomViewerI.Name = "tlp_ZoomViewerI"
        Me.tlp_ZoomViewerI.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_ZoomViewerI.Height = 102
        Me.btn_PreviewTrueI.Name = "btn_PreviewTrueI"
        Me.btn_PreviewTrueI.Text = "btn_PreviewTrueI"
        Me.btn_PreviewTrueI.Size = New System.Drawing.Size(80, 24)
        Me.btn_ViewerWysokosc_I.Name = "btn_ViewerWysokosc_I"
        Me.btn_ViewerWysokosc_I.Text = "btn_ViewerWysokosc_I"
        Me.btn_ViewerWysokosc_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_ViewerSzerokosc_I.Name = "btn_ViewerSzerokosc_I"
        Me.btn_ViewerSzerokosc_I.Text = "btn_ViewerSzerokosc_I"
        Me.btn_ViewerSzerokosc_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_ViewerFit_I.Name = "btn_ViewerFit_I"
        Me.btn_ViewerFit_I.Text = "btn_ViewerFit_I"
        Me.btn_ViewerFit_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_OznaczeniaArkuszy_I.Name = "btn_OznaczeniaArkuszy_I"
        Me.btn_OznaczeniaArkuszy_I.Text = "btn_OznaczeniaArkuszy_I"
        Me.btn_OznaczeniaArkuszy_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_SIATKA_I.Name = "btn_SIATKA_I"
        Me.btn_SIATKA_I.Text = "btn_SIATKA_I"
        Me.btn_SIATKA_I.Size = New System.Drawing.Size(80, 24)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Zoom100_I, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_ZoomPlus30_I, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_ZoomMinus30_I, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(258, 30)
        Me.btn_Zoom100_I.Name = "btn_Zoom100_I"
        Me.btn_Zoom100_I.Text = "btn_Zoom100_I"
        Me.btn_Zoom100_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_ZoomPlus30_I.Name = "btn_ZoomPlus30_I"
        Me.btn_ZoomPlus30_I.Text = "btn_ZoomPlus30_I"
        Me.btn_ZoomPlus30_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_ZoomMinus30_I.Name = "btn_ZoomMinus30_I"
        Me.btn_ZoomMinus30_I.Text = "btn_ZoomMinus30_I"
        Me.btn_ZoomMinus30_I.Size = New System.Drawing.Size(80, 24)
        Me.exp_OpcjeWykonczeniowe.Controls.Add(Me.TLP_Wspolny)
        Me.exp_OpcjeWykonczeniowe.Name = "exp_OpcjeWykonczeniowe"
        Me.exp_OpcjeWykonczeniowe.TitleText = "exp_OpcjeWykonczeniowe"
        Me.exp_OpcjeWykonczeniowe.Size = New System.Drawing.Size(272, 154)
        Me.exp_OpcjeWykonczeniowe.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 272, 154)
        Me.TLP_Wspolny.ColumnCount = 2
        Me.TLP_Wspolny.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TLP_Wspolny.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_Wspolny.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TLP_Wspolny.Controls.Add(Me.TableLayoutPanel24, 0, 0)
        Me.TLP_Wspolny.Controls.Add(Me.TableLayoutPanel25, 1, 0)
        Me.TLP_Wspolny.Controls.Add(Me.TableLayoutPanel26, 0, 1)
        Me.TLP_Wspolny.Controls.Add(Me.TableLayoutPanel27, 1, 1)
        Me.TLP_Wspolny.Name = "TLP_Wspolny"
        Me.TLP_Wspolny.Dock = System.Windows.Forms.DockStyle.Fill
        Me.exp_OpcjeDodatkowe_I.Controls.Add(Me.TableLayoutPanel4)
        Me.exp_OpcjeDodatkowe_I.Name = "exp_OpcjeDodatkowe_I"
        Me.exp_OpcjeDodatkowe_I.TitleText = "exp_OpcjeDodatkowe_I"
        Me.exp_OpcjeDodatkowe_I.Size = New System.Drawing.Size(260, 114)
        Me.exp_OpcjeDodatkowe_I.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 260, 114)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.Controls.Add(Me.SB_DodajTrimBox, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ChB_GenerujPrevJpg, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ChB_OtworzOstatni, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.SB_Perfector, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ChB_UsunAll, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ChB_PolaczAll, 1, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SB_DodajTrimBox.Name = "SB_DodajTrimBox"
        Me.SB_DodajTrimBox.Text = "SB_DodajTrimBox"
        Me.SB_DodajTrimBox.Size = New System.Drawing.Size(120, 22)
        Me.ChB_GenerujPrevJpg.Name = "ChB_GenerujPrevJpg"
        Me.ChB_GenerujPrevJpg.Text = "ChB_GenerujPrevJpg"
        Me.ChB_GenerujPrevJpg.Size = New System.Drawing.Size(120, 22)
        Me.ChB_OtworzOstatni.Name = "ChB_OtworzOstatni"
        Me.ChB_OtworzOstatni.Text = "ChB_OtworzOstatni"
        Me.ChB_OtworzOstatni.Size = New System.Drawing.Size(120, 22)
        Me.SB_Perfector.Name = "SB_Perfector"
        Me.SB_Perfector.Text = "SB_Perfector"
        Me.SB_Perfector.Size = New System.Drawing.Size(120, 22)
        Me.ChB_UsunAll.Name = "ChB_UsunAll"
        Me.ChB_UsunAll.Text = "ChB_UsunAll"
        Me.ChB_UsunAll.Size = New System.Drawing.Size(120, 22)
        Me.ChB_PolaczAll.Name = "ChB_PolaczAll"
        Me.ChB_PolaczAll.Text = "ChB_PolaczAll"
        Me.ChB_PolaczAll.Size = New System.Drawing.Size(120, 22)
        Me.GB_Offset_I.Controls.Add(Me.TableLayoutPanel11)
        Me.GB_Offset_I.Name = "GB_Offset_I"
        Me.GB_Offset_I.Text = "GB_Offset_I"
        Me.GB_Offset_I.Size = New System.Drawing.Size(290, 190)
        Me.exp_PlytyPapieryOffset_I.Controls.Add(Me.TableLayoutPanel10)
        Me.exp_PlytyPapieryOffset_I.Name = "exp_PlytyPapieryOffset_I"
        Me.exp_PlytyPapieryOffset_I.TitleText = "exp_PlytyPapieryOffset_I"
        Me.exp_PlytyPapieryOffset_I.Size = New System.Drawing.Size(304, 886)
        Me.exp_PlytyPapieryOffset_I.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 304, 886)
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.Controls.Add(Me.GB_Offset_I, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel13, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel16, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.GB_CyfraI, 0, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.Controls.Add(Me.L2, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.CB_plyty_I, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.L3, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.NUD_RPlyty_Szer_I, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.L5, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.NUD_RPlyty_Wys_I, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.L4, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.CB_papier_I, 1, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.NUD_RPapieru_Szer_I, 0, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.NUD_RPapieru_Wys_I, 1, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.SB_ZMBNP_na13_I, 0, 5)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CB_plyty_I.Name = "CB_plyty_I"
        Me.CB_plyty_I.Size = New System.Drawing.Size(150, 21)
        Me.NUD_RPlyty_Wys_I.Name = "NUD_RPlyty_Wys_I"
        Me.NUD_RPlyty_Wys_I.Minimum = -100000
        Me.NUD_RPlyty_Wys_I.Maximum = 100000
        Me.NUD_RPlyty_Wys_I.DecimalPlaces = 2
        Me.NUD_RPlyty_Wys_I.Size = New System.Drawing.Size(80, 20)
        Me.NUD_RPlyty_Szer_I.Name = "NUD_RPlyty_Szer_I"
        Me.NUD_RPlyty_Szer_I.Minimum = -100000
        Me.NUD_RPlyty_Szer_I.Maximum = 100000
        Me.NUD_RPlyty_Szer_I.DecimalPlaces = 2
        Me.NUD_RPlyty_Szer_I.Size = New System.Drawing.Size(80, 20)
        Me.CB_papier_I.Name = "CB_papier_I"
        Me.CB_papier_I.Size = New System.Drawing.Size(150, 21)
        Me.L2.Name = "L2"
        Me.L2.Text = "L2"
        Me.L2.Size = New System.Drawing.Size(110, 20)
        Me.L3.Name = "L3"
        Me.L3.Text = "L3"
        Me.L3.Size = New System.Drawing.Size(110, 20)
        Me.L5.Name = "L5"
        Me.L5.Text = "L5"
        Me.L5.Size = New System.Drawing.Size(110, 20)
        Me.L4.Name = "L4"
        Me.L4.Text = "L4"
        Me.L4.Size = New System.Drawing.Size(110, 20)
        Me.NUD_RPapieru_Szer_I.Name = "NUD_RPapieru_Szer_I"
        Me.NUD_RPapieru_Szer_I.Minimum = -100000
        Me.NUD_RPapieru_Szer_I.Maximum = 100000
        Me.NUD_RPapieru_Szer_I.DecimalPlaces = 2
        Me.NUD_RPapieru_Szer_I.Size = New System.Drawing.Size(80, 20)
        Me.NUD_RPapieru_Wys_I.Name = "NUD_RPapieru_Wys_I"
        Me.NUD_RPapieru_Wys_I.Minimum = -100000
        Me.NUD_RPapieru_Wys_I.Maximum = 100000
        Me.NUD_RPapieru_Wys_I.DecimalPlaces = 2
        Me.NUD_RPapieru_Wys_I.Size = New System.Drawing.Size(80, 20)
        Me.SB_ZMBNP_na13_I.Name = "SB_ZMBNP_na13_I"
        Me.SB_ZMBNP_na13_I.Text = "SB_ZMBNP_na13_I"
        Me.SB_ZMBNP_na13_I.Size = New System.Drawing.Size(120, 22)
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.Controls.Add(Me.L7, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.NUD_Lapki_I, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.L6, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.NUD_MarginesDolny_I, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.ChB_PasekKontrolnyPlyty_I, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.ChB_CentrujOsPozioma_I, 1, 2)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(252, 80)
        Me.L7.Name = "L7"
        Me.L7.Text = "L7"
        Me.L7.Size = New System.Drawing.Size(110, 20)
        Me.L6.Name = "L6"
        Me.L6.Text = "L6"
        Me.L6.Size = New System.Drawing.Size(110, 20)
        Me.NUD_Lapki_I.Name = "NUD_Lapki_I"
        Me.NUD_Lapki_I.Minimum = -100000
        Me.NUD_Lapki_I.Maximum = 100000
        Me.NUD_Lapki_I.DecimalPlaces = 2
        Me.NUD_Lapki_I.Size = New System.Drawing.Size(80, 20)
        Me.NUD_MarginesDolny_I.Name = "NUD_MarginesDolny_I"
        Me.NUD_MarginesDolny_I.Minimum = -100000
        Me.NUD_MarginesDolny_I.Maximum = 100000
        Me.NUD_MarginesDolny_I.DecimalPlaces = 2
        Me.NUD_MarginesDolny_I.Size = New System.Drawing.Size(80, 20)
        Me.ChB_PasekKontrolnyPlyty_I.Name = "ChB_PasekKontrolnyPlyty_I"
        Me.ChB_PasekKontrolnyPlyty_I.Text = "ChB_PasekKontrolnyPlyty_I"
        Me.ChB_PasekKontrolnyPlyty_I.Size = New System.Drawing.Size(120, 22)
        Me.ChB_CentrujOsPozioma_I.Name = "ChB_CentrujOsPozioma_I"
        Me.ChB_CentrujOsPozioma_I.Text = "ChB_CentrujOsPozioma_I"
        Me.ChB_CentrujOsPozioma_I.Size = New System.Drawing.Size(120, 22)
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX_PZ_I, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.sb_RozmiarMakiety, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.sb_RozmiarPapieru, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.sb_PoleZadruku, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.sb_RozmiarPlyty, 0, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.sb_PoleZadrukuChwyt, 1, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.sb_RozmiarPapieruChwyt, 0, 3)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(202, 120)
        Me.LabelX_PZ_I.Name = "LabelX_PZ_I"
        Me.LabelX_PZ_I.Text = "LabelX_PZ_I"
        Me.LabelX_PZ_I.Size = New System.Drawing.Size(110, 20)
        Me.sb_RozmiarMakiety.Name = "sb_RozmiarMakiety"
        Me.sb_RozmiarMakiety.Text = "sb_RozmiarMakiety"
        Me.sb_RozmiarMakiety.Size = New System.Drawing.Size(80, 24)
        Me.sb_RozmiarPapieru.Name = "sb_RozmiarPapieru"
        Me.sb_RozmiarPapieru.Text = "sb_RozmiarPapieru"
        Me.sb_RozmiarPapieru.Size = New System.Drawing.Size(80, 24)
        Me.sb_PoleZadruku.Name = "sb_PoleZadruku"
        Me.sb_PoleZadruku.Text = "sb_PoleZadruku"
        Me.sb_PoleZadruku.Size = New System.Drawing.Size(80, 24)
        Me.sb_RozmiarPlyty.Name = "sb_RozmiarPlyty"
        Me.sb_RozmiarPlyty.Text = "sb_RozmiarPlyty"
        Me.sb_RozmiarPlyty.Size = New System.Drawing.Size(80, 24)
        Me.GB_CyfraI.Controls.Add(Me.TLP_PZPapier_I)
        Me.GB_CyfraI.Name = "GB_CyfraI"
        Me.GB_CyfraI.Text = "GB_CyfraI"
        Me.GB_CyfraI.Size = New System.Drawing.Size(286, 442)
        Me.exp_PrzesunieciePolaZadruku_I.Controls.Add(Me.TLP_Przesuniecie)
        Me.exp_PrzesunieciePolaZadruku_I.Name = "exp_PrzesunieciePolaZadruku_I"
        Me.exp_PrzesunieciePolaZadruku_I.TitleText = "exp_PrzesunieciePolaZadruku_I"
        Me.exp_PrzesunieciePolaZadruku_I.Size = New System.Drawing.Size(256, 344)
        Me.exp_PrzesunieciePolaZadruku_I.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 256, 344)
        Me.TLP_Przesuniecie.ColumnCount = 1
        Me.TLP_Przesuniecie.Controls.Add(Me.tlp_OstatniaScinka_I, 0, 0)
        Me.TLP_Przesuniecie.Controls.Add(Me.TLP_P_NP, 0, 1)
        Me.TLP_Przesuniecie.Name = "TLP_Przesuniecie"
        Me.TLP_Przesuniecie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_OstatniaScinka_I.ColumnCount = 2
        Me.tlp_OstatniaScinka_I.Controls.Add(Me.btn_Centrowanie, 0, 0)
        Me.tlp_OstatniaScinka_I.Controls.Add(Me.sb_OstatniaScinka, 1, 0)
        Me.tlp_OstatniaScinka_I.Controls.Add(Me.nud_OstatniaScinka, 0, 1)
        Me.tlp_OstatniaScinka_I.Controls.Add(Me.sb_OsiePapieru, 1, 1)
        Me.tlp_OstatniaScinka_I.Controls.Add(Me.L18, 0, 2)
        Me.tlp_OstatniaScinka_I.Name = "tlp_OstatniaScinka_I"
        Me.tlp_OstatniaScinka_I.Size = New System.Drawing.Size(242, 86)
        Me.btn_Centrowanie.Name = "btn_Centrowanie"
        Me.btn_Centrowanie.Text = "btn_Centrowanie"
        Me.btn_Centrowanie.Size = New System.Drawing.Size(110, 26)
        Me.sb_OstatniaScinka.Name = "sb_OstatniaScinka"
        Me.sb_OstatniaScinka.Text = "sb_OstatniaScinka"
        Me.sb_OstatniaScinka.Size = New System.Drawing.Size(120, 22)
        Me.nud_OstatniaScinka.Name = "nud_OstatniaScinka"
        Me.nud_OstatniaScinka.Minimum = -100000
        Me.nud_OstatniaScinka.Maximum = 100000
        Me.nud_OstatniaScinka.DecimalPlaces = 2
        Me.nud_OstatniaScinka.Size = New System.Drawing.Size(80, 20)
        Me.sb_OsiePapieru.Name = "sb_OsiePapieru"
        Me.sb_OsiePapieru.Text = "sb_OsiePapieru"
        Me.sb_OsiePapieru.Size = New System.Drawing.Size(120, 22)
        Me.L18.Name = "L18"
        Me.L18.Text = "L18"
        Me.L18.Size = New System.Drawing.Size(110, 20)
        Me.TLP_P_NP.ColumnCount = 1
        Me.TLP_P_NP.Controls.Add(Me.GP_PrzesuniecieNieparzystej_I, 0, 0)
        Me.TLP_P_NP.Controls.Add(Me.TableLayoutPanel17, 0, 1)
        Me.TLP_P_NP.Controls.Add(Me.GP_PrzesuniecieParzystej_I, 0, 2)
        Me.TLP_P_NP.Name = "TLP_P_NP"
        Me.TLP_P_NP.Size = New System.Drawing.Size(216, 216)
        Me.GP_PrzesuniecieNieparzystej_I.Controls.Add(Me.TLP_PrzesuniecieNieparzystej_I)
        Me.GP_PrzesuniecieNieparzystej_I.Name = "GP_PrzesuniecieNieparzystej_I"
        Me.GP_PrzesuniecieNieparzystej_I.Text = "GP_PrzesuniecieNieparzystej_I"
        Me.GP_PrzesuniecieNieparzystej_I.Size = New System.Drawing.Size(210, 82)
        Me.TLP_PrzesuniecieNieparzystej_I.ColumnCount = 2
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(Me.L15, 0, 0)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(Me.DI_X_Nieparzysta, 1, 0)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(Me.L20, 0, 1)
        Me.TLP_PrzesuniecieNieparzystej_I.Controls.Add(Me.DI_Y_Nieparzysta, 1, 1)
        Me.TLP_PrzesuniecieNieparzystej_I.Name = "TLP_PrzesuniecieNieparzystej_I"
        Me.TLP_PrzesuniecieNieparzystej_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L15.Name = "L15"
        Me.L15.Text = "L15"
        Me.L15.Size = New System.Drawing.Size(110, 20)
        Me.L20.Name = "L20"
        Me.L20.Text = "L20"
        Me.L20.Size = New System.Drawing.Size(110, 20)
        Me.DI_X_Nieparzysta.Name = "DI_X_Nieparzysta"
        Me.DI_X_Nieparzysta.Minimum = -100000
        Me.DI_X_Nieparzysta.Maximum = 100000
        Me.DI_X_Nieparzysta.DecimalPlaces = 2
        Me.DI_X_Nieparzysta.Size = New System.Drawing.Size(80, 20)
        Me.DI_Y_Nieparzysta.Name = "DI_Y_Nieparzysta"
        Me.DI_Y_Nieparzysta.Minimum = -100000
        Me.DI_Y_Nieparzysta.Maximum = 100000
        Me.DI_Y_Nieparzysta.DecimalPlaces = 2
        Me.DI_Y_Nieparzysta.Size = New System.Drawing.Size(80, 20)
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.Controls.Add(Me.KP, 0, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(34, 34)
        Me.KP.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itemTop, Me.itemRight, Me.itemBottom, Me.itemLeft})
        Me.KP.Name = "KP"
        Me.KP.Size = New System.Drawing.Size(28, 28)
        Me.GP_PrzesuniecieParzystej_I.Controls.Add(Me.TLP_PrzesuniecieParzystej_I)
        Me.GP_PrzesuniecieParzystej_I.Name = "GP_PrzesuniecieParzystej_I"
        Me.GP_PrzesuniecieParzystej_I.Text = "GP_PrzesuniecieParzystej_I"
        Me.GP_PrzesuniecieParzystej_I.Size = New System.Drawing.Size(210, 82)
        Me.TLP_PrzesuniecieParzystej_I.ColumnCount = 2
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(Me.L17, 0, 0)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(Me.DI_X_Parzysta, 1, 0)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(Me.L16, 0, 1)
        Me.TLP_PrzesuniecieParzystej_I.Controls.Add(Me.DI_Y_Parzysta, 1, 1)
        Me.TLP_PrzesuniecieParzystej_I.Name = "TLP_PrzesuniecieParzystej_I"
        Me.TLP_PrzesuniecieParzystej_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L17.Name = "L17"
        Me.L17.Text = "L17"
        Me.L17.Size = New System.Drawing.Size(110, 20)
        Me.L16.Name = "L16"
        Me.L16.Text = "L16"
        Me.L16.Size = New System.Drawing.Size(110, 20)
        Me.DI_X_Parzysta.Name = "DI_X_Parzysta"
        Me.DI_X_Parzysta.Minimum = -100000
        Me.DI_X_Parzysta.Maximum = 100000
        Me.DI_X_Parzysta.DecimalPlaces = 2
        Me.DI_X_Parzysta.Size = New System.Drawing.Size(80, 20)
        Me.DI_Y_Parzysta.Name = "DI_Y_Parzysta"
        Me.DI_Y_Parzysta.Minimum = -100000
        Me.DI_Y_Parzysta.Maximum = 100000
        Me.DI_Y_Parzysta.DecimalPlaces = 2
        Me.DI_Y_Parzysta.Size = New System.Drawing.Size(80, 20)
        Me.TableLayoutPanel20.ColumnCount = 2
        Me.TableLayoutPanel20.Controls.Add(Me.Label30, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.NumericUpDown10, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label33, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.NumericUpDown11, 1, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Label34, 0, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.NumericUpDown12, 1, 2)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(192, 78)
        Me.sb_DodajSummary.Name = "sb_DodajSummary"
        Me.sb_DodajSummary.Text = "sb_DodajSummary"
        Me.sb_DodajSummary.Size = New System.Drawing.Size(120, 22)
        Me.TLP_PZPapier_I.ColumnCount = 1
        Me.TLP_PZPapier_I.Controls.Add(Me.SB_PZ_CyfraPapier, 0, 0)
        Me.TLP_PZPapier_I.Controls.Add(Me.TLP_PapierCyfra_I, 0, 1)
        Me.TLP_PZPapier_I.Controls.Add(Me.SB_DodajMakieteCyfra, 0, 2)
        Me.TLP_PZPapier_I.Controls.Add(Me.TLP_Makieta, 0, 3)
        Me.TLP_PZPapier_I.Controls.Add(Me.SB_KorektaRozmiaru, 0, 4)
        Me.TLP_PZPapier_I.Controls.Add(Me.TLP_Korekta_I, 0, 5)
        Me.TLP_PZPapier_I.Controls.Add(Me.ChB_Cyfra_DodajParzysta, 0, 6)
        Me.TLP_PZPapier_I.Controls.Add(Me.StatusLabel, 0, 7)
        Me.TLP_PZPapier_I.Name = "TLP_PZPapier_I"
        Me.TLP_PZPapier_I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_PapierCyfra_I.ColumnCount = 2
        Me.TLP_PapierCyfra_I.Controls.Add(Me.L9, 0, 0)
        Me.TLP_PapierCyfra_I.Controls.Add(Me.CB_papier_cyfra, 1, 0)
        Me.TLP_PapierCyfra_I.Controls.Add(Me.L10, 0, 1)
        Me.TLP_PapierCyfra_I.Controls.Add(Me.NUD_RPapieru_Szer_Cyfra, 1, 1)
        Me.TLP_PapierCyfra_I.Controls.Add(Me.L11, 0, 2)
        Me.TLP_PapierCyfra_I.Controls.Add(Me.NUD_RPapieru_Wys_Cyfra, 1, 2)
        Me.TLP_PapierCyfra_I.Controls.Add(Me.ButtonX_Zamiana, 0, 3)
        Me.TLP_PapierCyfra_I.Name = "TLP_PapierCyfra_I"
        Me.TLP_PapierCyfra_I.Size = New System.Drawing.Size(272, 111)
        Me.NUD_RPapieru_Wys_Cyfra.Name = "NUD_RPapieru_Wys_Cyfra"
        Me.NUD_RPapieru_Wys_Cyfra.Minimum = -100000
        Me.NUD_RPapieru_Wys_Cyfra.Maximum = 100000
        Me.NUD_RPapieru_Wys_Cyfra.DecimalPlaces = 2
        Me.NUD_RPapieru_Wys_Cyfra.Size = New System.Drawing.Size(80, 20)
        Me.CB_papier_cyfra.Name = "CB_papier_cyfra"
        Me.CB_papier_cyfra.Size = New System.Drawing.Size(150, 21)
        Me.NUD_RPapieru_Szer_Cyfra.Name = "NUD_RPapieru_Szer_Cyfra"
        Me.NUD_RPapieru_Szer_Cyfra.Minimum = -100000
        Me.NUD_RPapieru_Szer_Cyfra.Maximum = 100000
        Me.NUD_RPapieru_Szer_Cyfra.DecimalPlaces = 2
        Me.NUD_RPapieru_Szer_Cyfra.Size = New System.Drawing.Size(80, 20)
        Me.L9.Name = "L9"
        Me.L9.Text = "L9"
        Me.L9.Size = New System.Drawing.Size(110, 20)
        Me.ButtonX_Zamiana.Name = "ButtonX_Zamiana"
        Me.ButtonX_Zamiana.Text = "ButtonX_Zamiana"
        Me.ButtonX_Zamiana.Size = New System.Drawing.Size(110, 26)
        Me.L10.Name = "L10"
        Me.L10.Text = "L10"
        Me.L10.Size = New System.Drawing.Size(110, 20)
        Me.L11.Name = "L11"
        Me.L11.Text = "L11"
        Me.L11.Size = New System.Drawing.Size(110, 20)
        Me.SB_DodajMakieteCyfra.Name = "SB_DodajMakieteCyfra"
        Me.SB_DodajMakieteCyfra.Text = "SB_DodajMakieteCyfra"
        Me.SB_DodajMakieteCyfra.Size = New System.Drawing.Size(120, 22)
        Me.TLP_Makieta.ColumnCount = 1
        Me.TLP_Makieta.Controls.Add(Me.CB_template_cyfra, 0, 0)
        Me.TLP_Makieta.Controls.Add(Me.RB_MakietaCyfraNajwyzej, 0, 1)
        Me.TLP_Makieta.Name = "TLP_Makieta"
        Me.TLP_Makieta.Size = New System.Drawing.Size(156, 55)
        Me.CB_template_cyfra.Items.AddRange(New Object() {Me.ComboItem23, Me.ComboItem24, Me.ComboItem25, Me.ComboItem26, Me.ComboItem27, Me.ComboItem28, Me.ComboItem29, Me.ComboItem30, Me.ComboItem31, Me.ComboItem32, Me.ComboItem33})
        Me.CB_template_cyfra.Name = "CB_template_cyfra"
        Me.CB_template_cyfra.Size = New System.Drawing.Size(150, 21)
        Me.RB_MakietaCyfraNajwyzej.Name = "RB_MakietaCyfraNajwyzej"
        Me.RB_MakietaCyfraNajwyzej.Text = "RB_MakietaCyfraNajwyzej"
        Me.RB_MakietaCyfraNajwyzej.Size = New System.Drawing.Size(120, 22)
        Me.TLP_Korekta_I.ColumnCount = 1
        Me.TLP_Korekta_I.Controls.Add(Me.TableLayoutPanel21, 0, 0)
        Me.TLP_Korekta_I.Controls.Add(Me.TableLayoutPanel22, 0, 1)
        Me.TLP_Korekta_I.Name = "TLP_Korekta_I"
        Me.TLP_Korekta_I.Size = New System.Drawing.Size(238, 90)
        Me.TableLayoutPanel21.ColumnCount = 2
        Me.TableLayoutPanel21.Controls.Add(Me.L13, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.L19, 1, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.L12, 0, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.L14, 1, 1)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(232, 52)
        Me.L13.Name = "L13"
        Me.L13.Text = "L13"
        Me.L13.Size = New System.Drawing.Size(110, 20)
        Me.L19.Name = "L19"
        Me.L19.Text = "L19"
        Me.L19.Size = New System.Drawing.Size(110, 20)
        Me.L12.Name = "L12"
        Me.L12.Text = "L12"
        Me.L12.Size = New System.Drawing.Size(110, 20)
        Me.L14.Name = "L14"
        Me.L14.Text = "L14"
        Me.L14.Size = New System.Drawing.Size(110, 20)
        Me.TableLayoutPanel22.ColumnCount = 2
        Me.TableLayoutPanel22.Controls.Add(Me.RB_korektaA4, 0, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.RB_korektaA3, 1, 0)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(232, 26)
        Me.RB_korektaA4.Name = "RB_korektaA4"
        Me.RB_korektaA4.Text = "RB_korektaA4"
        Me.RB_korektaA4.Size = New System.Drawing.Size(110, 20)
        Me.RB_korektaA3.Name = "RB_korektaA3"
        Me.RB_korektaA3.Text = "RB_korektaA3"
        Me.RB_korektaA3.Size = New System.Drawing.Size(110, 20)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Text = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(110, 20)
        Me.SB_KorektaRozmiaru.Name = "SB_KorektaRozmiaru"
        Me.SB_KorektaRozmiaru.Text = "SB_KorektaRozmiaru"
        Me.SB_KorektaRozmiaru.Size = New System.Drawing.Size(120, 22)
        Me.ChB_Cyfra_DodajParzysta.Name = "ChB_Cyfra_DodajParzysta"
        Me.ChB_Cyfra_DodajParzysta.Text = "ChB_Cyfra_DodajParzysta"
        Me.ChB_Cyfra_DodajParzysta.Size = New System.Drawing.Size(120, 22)
        Me.SB_PZ_CyfraPapier.Name = "SB_PZ_CyfraPapier"
        Me.SB_PZ_CyfraPapier.Text = "SB_PZ_CyfraPapier"
        Me.SB_PZ_CyfraPapier.Size = New System.Drawing.Size(120, 22)
        Me.RB_TrybOffsetowy.Name = "RB_TrybOffsetowy"
        Me.RB_TrybOffsetowy.Text = "RB_TrybOffsetowy"
        Me.RB_TrybOffsetowy.Size = New System.Drawing.Size(120, 22)
        Me.ItemContainer_RP.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem5, Me.NUD_KorektaRozmiaruPlyty})
        Me.ItemContainer_RP.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer_RP.Name = "ItemContainer_RP"
        Me.ItemContainer14.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem4, Me.CB_template_I})
        Me.ItemContainer14.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer14.Name = "ItemContainer14"
        Me.LabelItem7.Name = "LabelItem7"
        Me.LabelItem7.Text = "LabelItem7"
        Me.NUD_KorektaRozmiaruPlyty.Items.AddRange(New Object() {Me.SizeOption0, Me.ComboItem11, Me.ComboItem10, Me.ComboItem9, Me.ComboItem8, Me.ComboItem7, Me.ComboItem6, Me.ComboItem5, Me.ComboItem4, Me.SizeOption1, Me.SizeOption2, Me.SizeOption3, Me.SizeOption4, Me.SizeOption5, Me.SizeOption6, Me.SizeOption7, Me.SizeOption8, Me.SizeOption9, Me.SizeOption10})
        Me.NUD_KorektaRozmiaruPlyty.Name = "NUD_KorektaRozmiaruPlyty"
        Me.NUD_KorektaRozmiaruPlyty.Text = "NUD_KorektaRozmiaruPlyty"
        Me.SizeOption0.Text = "SizeOption0"
        Me.ComboItem11.Text = "ComboItem11"
        Me.ComboItem10.Text = "ComboItem10"
        Me.ComboItem9.Text = "ComboItem9"
        Me.ComboItem8.Text = "ComboItem8"
        Me.ComboItem7.Text = "ComboItem7"
        Me.ComboItem6.Text = "ComboItem6"
        Me.ComboItem5.Text = "ComboItem5"
        Me.ComboItem4.Text = "ComboItem4"
        Me.SizeOption1.Text = "SizeOption1"
        Me.SizeOption2.Text = "SizeOption2"
        Me.SizeOption3.Text = "SizeOption3"
        Me.SizeOption4.Text = "SizeOption4"
        Me.SizeOption5.Text = "SizeOption5"
        Me.SizeOption6.Text = "SizeOption6"
        Me.SizeOption7.Text = "SizeOption7"
        Me.SizeOption8.Text = "SizeOption8"
        Me.SizeOption9.Text = "SizeOption9"
        Me.SizeOption10.Text = "SizeOption10"
        Me.ItemContainer15.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RB_MakietaNajwyzej})
        Me.ItemContainer15.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer15.Name = "ItemContainer15"
        Me.ItemContainer19.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer5, Me.ItemContainer9, Me.ItemContainer10})
        Me.ItemContainer19.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer19.Name = "ItemContainer19"
        Me.CB_template_I.Name = "CB_template_I"
        Me.CB_template_I.Text = "CB_template_I"
        Me.RB_MakietaNajwyzej.Name = "RB_MakietaNajwyzej"
        Me.RB_MakietaNajwyzej.Text = "RB_MakietaNajwyzej"
        Me.exp_KorektaPapieru_I.Controls.Add(Me.TableLayoutPanel7)
        Me.exp_KorektaPapieru_I.Name = "exp_KorektaPapieru_I"
        Me.exp_KorektaPapieru_I.TitleText = "exp_KorektaPapieru_I"
        Me.exp_KorektaPapieru_I.Size = New System.Drawing.Size(134, 84)
        Me.exp_KorektaPapieru_I.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 134, 84)
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.Controls.Add(Me.sb_ParzystaNiezaleznie, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel14, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sb_ParzystaNiezaleznie.Name = "sb_ParzystaNiezaleznie"
        Me.sb_ParzystaNiezaleznie.Text = "sb_ParzystaNiezaleznie"
        Me.sb_ParzystaNiezaleznie.Size = New System.Drawing.Size(120, 22)
        Me.sb_PokazujArkusz.Name = "sb_PokazujArkusz"
        Me.sb_PokazujArkusz.Text = "sb_PokazujArkusz"
        Me.sb_PokazujArkusz.Size = New System.Drawing.Size(120, 22)
        Me.sc_VieweryI.Panel1.Controls.Add(Me.Viewer1I)
        Me.sc_VieweryI.Panel2.Controls.Add(Me.Viewer2I)
        Me.sc_VieweryI.Name = "sc_VieweryI"
        Me.sc_VieweryI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_PaneleRowne_I.Name = "btn_PaneleRowne_I"
        Me.btn_PaneleRowne_I.Text = "btn_PaneleRowne_I"
        Me.btn_PaneleRowne_I.Size = New System.Drawing.Size(80, 24)
        Me.item_ZablokujUzytek.Name = "item_ZablokujUzytek"
        Me.item_ZablokujUzytek.Text = "item_ZablokujUzytek"
        Me.item_ZablokujWszystkieUzytki.Name = "item_ZablokujWszystkieUzytki"
        Me.item_ZablokujWszystkieUzytki.Text = "item_ZablokujWszystkieUzytki"
        Me.item_OdblokujWszystkieUzytki.Name = "item_OdblokujWszystkieUzytki"
        Me.item_OdblokujWszystkieUzytki.Text = "item_OdblokujWszystkieUzytki"
        Me.MenuPK_Kreator.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Item_Plus180Kreator, Me.Item_Wyczysc_uzytekKreator, Me.Item_Wyczysc_wszystkie_uzytkiKreator, Me.Kreator_End})
        Me.MenuPK_Kreator.Name = "MenuPK_Kreator"
        Me.MenuPK_Kreator.Text = "MenuPK_Kreator"
        Me.Item_Plus180Kreator.Name = "Item_Plus180Kreator"
        Me.Item_Plus180Kreator.Text = "Item_Plus180Kreator"
        Me.Item_Wyczysc_uzytekKreator.Name = "Item_Wyczysc_uzytekKreator"
        Me.Item_Wyczysc_uzytekKreator.Text = "Item_Wyczysc_uzytekKreator"
        Me.Item_Wyczysc_wszystkie_uzytkiKreator.Name = "Item_Wyczysc_wszystkie_uzytkiKreator"
        Me.Item_Wyczysc_wszystkie_uzytkiKreator.Text = "Item_Wyczysc_wszystkie_uzytkiKreator"
        Me.Kreator_End.Name = "Kreator_End"
        Me.Kreator_End.Text = "Kreator_End"
        Me.Item_Powiel.Name = "Item_Powiel"
        Me.Item_Powiel.Text = "Item_Powiel"
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(20, 20)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Text = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(110, 26)
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.Text = "ButtonItem10"
        Me.GP_PodsumowanieImpozycji.Controls.Add(Me.TLP_PodsumowanieImpozycji)
        Me.GP_PodsumowanieImpozycji.Name = "GP_PodsumowanieImpozycji"
        Me.GP_PodsumowanieImpozycji.Text = "GP_PodsumowanieImpozycji"
        Me.GP_PodsumowanieImpozycji.Size = New System.Drawing.Size(220, 93)
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.Controls.Add(Me.exp_OpcjeWykonczeniowe, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.exp_OpcjeDodatkowe_I, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.exp_PlytyPapieryOffset_I, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.exp_PrzesunieciePolaZadruku_I, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.exp_KorektaPapieru_I, 0, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.TableLayoutPanel15, 0, 5)
        Me.TableLayoutPanel12.AutoScroll = True
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel12.Width = 335
        Me.TLP_PodsumowanieImpozycji.ColumnCount = 2
        Me.TLP_PodsumowanieImpozycji.Controls.Add(Me.Label6i, 0, 0)
        Me.TLP_PodsumowanieImpozycji.Controls.Add(Me.Label_StronDoImpozycji_I, 1, 0)
        Me.TLP_PodsumowanieImpozycji.Controls.Add(Me.Label4i, 0, 1)
        Me.TLP_PodsumowanieImpozycji.Controls.Add(Me.Label_IloscPelnychArkuszy_I, 1, 1)
        Me.TLP_PodsumowanieImpozycji.Controls.Add(Me.Label8i, 0, 2)
        Me.TLP_PodsumowanieImpozycji.Controls.Add(Me.Label_IloscStronNieujetych_I, 1, 2)
        Me.TLP_PodsumowanieImpozycji.Name = "TLP_PodsumowanieImpozycji"
        Me.TLP_PodsumowanieImpozycji.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6i.Name = "Label6i"
        Me.Label6i.Text = "Label6i"
        Me.Label6i.AutoSize = True
        Me.Label_StronDoImpozycji_I.Name = "Label_StronDoImpozycji_I"
        Me.Label_StronDoImpozycji_I.Text = "Label_StronDoImpozycji_I"
        Me.Label_StronDoImpozycji_I.AutoSize = True
        Me.Label4i.Name = "Label4i"
        Me.Label4i.Text = "Label4i"
        Me.Label4i.AutoSize = True
        Me.Label_IloscPelnychArkuszy_I.Name = "Label_IloscPelnychArkuszy_I"
        Me.Label_IloscPelnychArkuszy_I.Text = "Label_IloscPelnychArkuszy_I"
        Me.Label_IloscPelnychArkuszy_I.AutoSize = True
        Me.Label8i.Name = "Label8i"
        Me.Label8i.Text = "Label8i"
        Me.Label8i.AutoSize = True
        Me.Label_IloscStronNieujetych_I.Name = "Label_IloscStronNieujetych_I"
        Me.Label_IloscStronNieujetych_I.Text = "Label_IloscStronNieujetych_I"
        Me.Label_IloscStronNieujetych_I.AutoSize = True
        Me.ButtonItem24.Name = "ButtonItem24"
        Me.ButtonItem24.Text = "ButtonItem24"
        Me.tlp_TabelaMono.ColumnCount = 1
        Me.tlp_TabelaMono.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_TabelaMono.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlp_TabelaMono.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_TabelaMono.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlp_TabelaMono.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.tlp_TabelaMono.Controls.Add(Me.DGW_ListaPlikowI, 0, 1)
        Me.tlp_TabelaMono.Controls.Add(Me.GP_PodsumowanieImpozycji, 0, 2)
        Me.tlp_TabelaMono.Name = "tlp_TabelaMono"
        Me.tlp_TabelaMono.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnWykonajSzablon.Name = "btnWykonajSzablon"
        Me.btnWykonajSzablon.Text = "btnWykonajSzablon"
        Me.ButtonItem29.Name = "ButtonItem29"
        Me.ButtonItem29.Text = "ButtonItem29"
        Me.ZapiszDomyslneImpo.Name = "ZapiszDomyslneImpo"
        Me.ZapiszDomyslneImpo.Text = "ZapiszDomyslneImpo"
        Me.ZapiszWstegaImpo.Name = "ZapiszWstegaImpo"
        Me.ZapiszWstegaImpo.Text = "ZapiszWstegaImpo"
        Me.ZapiszDomyslneMulti.Name = "ZapiszDomyslneMulti"
        Me.ZapiszDomyslneMulti.Text = "ZapiszDomyslneMulti"
        Me.ZapiszWstegaMulti.Name = "ZapiszWstegaMulti"
        Me.ZapiszWstegaMulti.Text = "ZapiszWstegaMulti"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem20})
        Me.ItemContainer5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer9.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem18, Me.ControlContainerItem6})
        Me.ItemContainer9.Name = "ItemContainer9"
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "LabelItem5"
        Me.ControlContainerItem6.Control = Me.ListaPlikow
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        Me.ItemContainer10.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem7})
        Me.ItemContainer10.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer10.Name = "ItemContainer10"
        Me.LabelItem4.Name = "LabelItem4"
        Me.LabelItem4.Text = "LabelItem4"
        Me.ControlContainerItem7.Control = Me.TableLayoutPanel8
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        Me.TableLayoutPanel19.ColumnCount = 2
        Me.TableLayoutPanel19.Controls.Add(Me.ButtonX_Obrot_0, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.ButtonX_Obrot_90, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.ButtonX16, 0, 1)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(172, 60)
        Me.btn_WorkMode_I.Name = "btn_WorkMode_I"
        Me.btn_WorkMode_I.AutoCheckOnClick = True
        Me.btn_WorkMode_I.Text = "btn_WorkMode_I"
        Me.btn_WorkMode_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_Lupka_I.Name = "btn_Lupka_I"
        Me.btn_Lupka_I.AutoCheckOnClick = True
        Me.btn_Lupka_I.Text = "btn_Lupka_I"
        Me.btn_Lupka_I.Size = New System.Drawing.Size(80, 24)
        Me.Split_MonoMulti.Panel1.Controls.Add(Me.GroupPanel_IMPOZYCJONER)
        Me.Split_MonoMulti.Panel2.Controls.Add(Me.GroupPanel_MULTI)
        Me.Split_MonoMulti.Name = "Split_MonoMulti"
        Me.Split_MonoMulti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.tlp_ZoomViewerM, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.sc_VieweryM, 0, 1)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel23.ColumnCount = 2
        Me.TableLayoutPanel23.Controls.Add(Me.btn_WorkMode_M, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.btn_Lupka_M, 1, 0)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(172, 30)
        Me.GroupPanel_MULTI.Controls.Add(Me.SplitContainer_ArkuszeM)
        Me.GroupPanel_MULTI.Controls.Add(Me.GP_ListaStronMulti)
        Me.GroupPanel_MULTI.Name = "GroupPanel_MULTI"
        Me.GroupPanel_MULTI.Text = "GroupPanel_MULTI"
        Me.GroupPanel_MULTI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel48.ColumnCount = 2
        Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel48.Controls.Add(Me.DataGridView_Skladka_M, 0, 0)
        Me.TableLayoutPanel48.Controls.Add(Me.DataGridView_Obroty_M, 1, 0)
        Me.TableLayoutPanel48.Name = "TableLayoutPanel48"
        Me.TableLayoutPanel48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_ArkuszeM.Panel1.Controls.Add(Me.TableLayoutPanel18)
        Me.SplitContainer_ArkuszeM.Panel2.Controls.Add(Me.TableLayoutPanel48)
        Me.SplitContainer_ArkuszeM.Name = "SplitContainer_ArkuszeM"
        Me.SplitContainer_ArkuszeM.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer_ArkuszeM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_ArkuszeM.MinimumSize = New System.Drawing.Size(200, 300)
        Me.TableLayoutPanel49.ColumnCount = 3
        Me.TableLayoutPanel49.Controls.Add(Me.btn_Zoom100_M, 0, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.btn_ZoomPlus30_M, 1, 0)
        Me.TableLayoutPanel49.Controls.Add(Me.btn_ZoomMinus30_M, 2, 0)
        Me.TableLayoutPanel49.Name = "TableLayoutPanel49"
        Me.TableLayoutPanel49.Size = New System.Drawing.Size(258, 30)
        Me.tlp_ZoomViewerM.ColumnCount = 5
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_PreviewTrueM, 0, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ViewerWysokosc_M, 1, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ViewerSzerokosc_M, 2, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_ViewerFit_M, 3, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_OznaczeniaArkuszy_M, 4, 0)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_SIATKA_M, 0, 1)
        Me.tlp_ZoomViewerM.Controls.Add(Me.TableLayoutPanel49, 1, 1)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_PaneleRowne_M, 2, 1)
        Me.tlp_ZoomViewerM.Controls.Add(Me.TableLayoutPanel23, 3, 1)
        Me.tlp_ZoomViewerM.Controls.Add(Me.btn_Zapisz_M, 4, 1)
        Me.tlp_ZoomViewerM.Name = "tlp_ZoomViewerM"
        Me.tlp_ZoomViewerM.Size = New System.Drawing.Size(700, 66)
        Me.btn_Lupka_M.Name = "btn_Lupka_M"
        Me.btn_Lupka_M.AutoCheckOnClick = True
        Me.btn_Lupka_M.Text = "btn_Lupka_M"
        Me.btn_Lupka_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_WorkMode_M.Name = "btn_WorkMode_M"
        Me.btn_WorkMode_M.AutoCheckOnClick = True
        Me.btn_WorkMode_M.Text = "btn_WorkMode_M"
        Me.btn_WorkMode_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_PaneleRowne_M.Name = "btn_PaneleRowne_M"
        Me.btn_PaneleRowne_M.Text = "btn_PaneleRowne_M"
        Me.btn_PaneleRowne_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_PreviewTrueM.Name = "btn_PreviewTrueM"
        Me.btn_PreviewTrueM.Text = "btn_PreviewTrueM"
        Me.btn_PreviewTrueM.Size = New System.Drawing.Size(80, 24)
        Me.btn_OznaczeniaArkuszy_M.Name = "btn_OznaczeniaArkuszy_M"
        Me.btn_OznaczeniaArkuszy_M.Text = "btn_OznaczeniaArkuszy_M"
        Me.btn_OznaczeniaArkuszy_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_SIATKA_M.Name = "btn_SIATKA_M"
        Me.btn_SIATKA_M.Text = "btn_SIATKA_M"
        Me.btn_SIATKA_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_Zoom100_M.Name = "btn_Zoom100_M"
        Me.btn_Zoom100_M.Text = "btn_Zoom100_M"
        Me.btn_Zoom100_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_ZoomPlus30_M.Name = "btn_ZoomPlus30_M"
        Me.btn_ZoomPlus30_M.Text = "btn_ZoomPlus30_M"
        Me.btn_ZoomPlus30_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_ZoomMinus30_M.Name = "btn_ZoomMinus30_M"
        Me.btn_ZoomMinus30_M.Text = "btn_ZoomMinus30_M"
        Me.btn_ZoomMinus30_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_ViewerFit_M.Name = "btn_ViewerFit_M"
        Me.btn_ViewerFit_M.Text = "btn_ViewerFit_M"
        Me.btn_ViewerFit_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_ViewerWysokosc_M.Name = "btn_ViewerWysokosc_M"
        Me.btn_ViewerWysokosc_M.Text = "btn_ViewerWysokosc_M"
        Me.btn_ViewerWysokosc_M.Size = New System.Drawing.Size(80, 24)
        Me.btn_ViewerSzerokosc_M.Name = "btn_ViewerSzerokosc_M"
        Me.btn_ViewerSzerokosc_M.Text = "btn_ViewerSzerokosc_M"
        Me.btn_ViewerSzerokosc_M.Size = New System.Drawing.Size(80, 24)
        Me.sc_VieweryM.Panel1.Controls.Add(Me.TableLayoutPanel51)
        Me.sc_VieweryM.Panel2.Controls.Add(Me.TableLayoutPanel52)
        Me.sc_VieweryM.Name = "sc_VieweryM"
        Me.sc_VieweryM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel51.ColumnCount = 1
        Me.TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel51.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel51.Controls.Add(Me.Viewer1M, 0, 1)
        Me.TableLayoutPanel51.Name = "TableLayoutPanel51"
        Me.TableLayoutPanel51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer1M.Name = "Viewer1M"
        Me.Viewer1M.Document = Me.PdfDocument1M
        Me.Viewer1M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Label1"
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel52.ColumnCount = 1
        Me.TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel52.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel52.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel52.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel52.Controls.Add(Me.Viewer2M, 0, 1)
        Me.TableLayoutPanel52.Name = "TableLayoutPanel52"
        Me.TableLayoutPanel52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer2M.Name = "Viewer2M"
        Me.Viewer2M.Document = Me.PdfDocument2M
        Me.Viewer2M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Label2"
        Me.Label2.AutoSize = True
        Me.tlp_TabelaMulti.ColumnCount = 1
        Me.tlp_TabelaMulti.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_TabelaMulti.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlp_TabelaMulti.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_TabelaMulti.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlp_TabelaMulti.Controls.Add(Me.TableLayoutPanel45, 0, 0)
        Me.tlp_TabelaMulti.Controls.Add(Me.DGW_ListaPlikowM, 0, 1)
        Me.tlp_TabelaMulti.Controls.Add(Me.GroupPanel6, 0, 2)
        Me.tlp_TabelaMulti.Name = "tlp_TabelaMulti"
        Me.tlp_TabelaMulti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GP_ListaStronMulti.Controls.Add(Me.tlp_TabelaMulti)
        Me.GP_ListaStronMulti.Name = "GP_ListaStronMulti"
        Me.GP_ListaStronMulti.Text = "GP_ListaStronMulti"
        Me.GP_ListaStronMulti.Dock = System.Windows.Forms.DockStyle.Left
        Me.GP_ListaStronMulti.Width = 440
        Me.ComboItem12.Text = "ComboItem12"
        Me.ComboItem13.Text = "ComboItem13"
        Me.ComboItem14.Text = "ComboItem14"
        Me.ComboItem15.Text = "ComboItem15"
        Me.ComboItem16.Text = "ComboItem16"
        Me.ComboItem17.Text = "ComboItem17"
        Me.ComboItem18.Text = "ComboItem18"
        Me.ComboItem19.Text = "ComboItem19"
        Me.ComboItem20.Text = "ComboItem20"
        Me.ComboItem21.Text = "ComboItem21"
        Me.ComboItem22.Text = "ComboItem22"
        Me.TableLayoutPanel45.ColumnCount = 3
        Me.TableLayoutPanel45.Controls.Add(Me.ButtonX3_WykonajImpozycje_M, 0, 0)
        Me.TableLayoutPanel45.Name = "TableLayoutPanel45"
        Me.TableLayoutPanel45.Size = New System.Drawing.Size(116, 32)
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel46)
        Me.GroupPanel6.Name = "GroupPanel6"
        Me.GroupPanel6.Text = "GroupPanel6"
        Me.GroupPanel6.Size = New System.Drawing.Size(226, 120)
        Me.TableLayoutPanel46.ColumnCount = 1
        Me.TableLayoutPanel46.Controls.Add(Me.Label_Ostrzezenie_M, 0, 0)
        Me.TableLayoutPanel46.Controls.Add(Me.TableLayoutPanel47, 0, 1)
        Me.TableLayoutPanel46.Name = "TableLayoutPanel46"
        Me.TableLayoutPanel46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Ostrzezenie_M.Name = "Label_Ostrzezenie_M"
        Me.Label_Ostrzezenie_M.Text = "Label_Ostrzezenie_M"
        Me.Label_Ostrzezenie_M.AutoSize = True
        Me.TableLayoutPanel47.ColumnCount = 2
        Me.TableLayoutPanel47.Controls.Add(Me.Label6m, 0, 0)
        Me.TableLayoutPanel47.Controls.Add(Me.Label_StronDoImpozycji_M, 1, 0)
        Me.TableLayoutPanel47.Controls.Add(Me.Label4m, 0, 1)
        Me.TableLayoutPanel47.Controls.Add(Me.Label_IloscPelnychArkuszy_M, 1, 1)
        Me.TableLayoutPanel47.Controls.Add(Me.Label8m, 0, 2)
        Me.TableLayoutPanel47.Controls.Add(Me.Label_IloscStronNieujetych_M, 1, 2)
        Me.TableLayoutPanel47.Name = "TableLayoutPanel47"
        Me.TableLayoutPanel47.Size = New System.Drawing.Size(212, 63)
        Me.Label6m.Name = "Label6m"
        Me.Label6m.Text = "Label6m"
        Me.Label6m.AutoSize = True
        Me.Label_StronDoImpozycji_M.Name = "Label_StronDoImpozycji_M"
        Me.Label_StronDoImpozycji_M.Text = "Label_StronDoImpozycji_M"
        Me.Label_StronDoImpozycji_M.AutoSize = True
        Me.Label4m.Name = "Label4m"
        Me.Label4m.Text = "Label4m"
        Me.Label4m.AutoSize = True
        Me.Label_IloscPelnychArkuszy_M.Name = "Label_IloscPelnychArkuszy_M"
        Me.Label_IloscPelnychArkuszy_M.Text = "Label_IloscPelnychArkuszy_M"
        Me.Label_IloscPelnychArkuszy_M.AutoSize = True
        Me.Label8m.Name = "Label8m"
        Me.Label8m.Text = "Label8m"
        Me.Label8m.AutoSize = True
        Me.Label_IloscStronNieujetych_M.Name = "Label_IloscStronNieujetych_M"
        Me.Label_IloscStronNieujetych_M.Text = "Label_IloscStronNieujetych_M"
        Me.Label_IloscStronNieujetych_M.AutoSize = True
        Me.DGW_ListaPlikowM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.lp2_M, Me.Strona_PDF2_M, Me.Nazwa_pliku_Bez_path2_M, Me.Szerokosc_PDF_w_mm2_M, Me.Wysokosc_PDF_w_mm2_M, Me.IloscStron_W_PDF2_M, Me.Nazwa_full2_M, Me.Szer_PDF_w_pt2_M, Me.Wys_PDF_w_pt2_M, Me.Uzyty_M, Me.tempH_TB_pt_NAZWA_M, Me.tempV_TB_pt_NAZWA_M, Me.Crop_Hnl_TB_NAZWA_M, Me.Crop_Hnp_TB_NAZWA_M, Me.Crop_Vng_TB_NAZWA_M, Me.Crop_Vnd_TB_NAZWA_M, Me.TB_zmieniony_M, Me.Weryfikacja_M, Me.RotatePage_M, Me.PDFX_M, Me.PDFX_visible_M})
        Me.DGW_ListaPlikowM.Name = "DGW_ListaPlikowM"
        Me.DGW_ListaPlikowM.AllowUserToAddRows = False
        Me.DGW_ListaPlikowM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW_ListaPlikowM.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGW_ListaPlikowM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX3_WykonajImpozycje_M.Name = "ButtonX3_WykonajImpozycje_M"
        Me.ButtonX3_WykonajImpozycje_M.Text = "ButtonX3_WykonajImpozycje_M"
        Me.ButtonX3_WykonajImpozycje_M.Size = New System.Drawing.Size(110, 26)
        Me.ButtonItem30.Name = "ButtonItem30"
        Me.ButtonItem30.Text = "ButtonItem30"
        Me.ComboItem23.Text = "ComboItem23"
        Me.ComboItem24.Text = "ComboItem24"
        Me.ComboItem25.Text = "ComboItem25"
        Me.ComboItem26.Text = "ComboItem26"
        Me.ComboItem27.Text = "ComboItem27"
        Me.ComboItem28.Text = "ComboItem28"
        Me.ComboItem29.Text = "ComboItem29"
        Me.ComboItem30.Text = "ComboItem30"
        Me.ComboItem31.Text = "ComboItem31"
        Me.ComboItem32.Text = "ComboItem32"
        Me.ComboItem33.Text = "ComboItem33"
        Me.itemTop.Name = "itemTop"
        Me.itemTop.Text = "itemTop"
        Me.itemRight.Name = "itemRight"
        Me.itemRight.Text = "itemRight"
        Me.itemBottom.Name = "itemBottom"
        Me.itemBottom.Text = "itemBottom"
        Me.itemLeft.Name = "itemLeft"
        Me.itemLeft.Text = "itemLeft"
        Me.NUD_Korekta_V.Name = "NUD_Korekta_V"
        Me.NUD_Korekta_V.Minimum = -100000
        Me.NUD_Korekta_V.Maximum = 100000
        Me.NUD_Korekta_V.DecimalPlaces = 2
        Me.NUD_Korekta_V.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Korekta_H.Name = "NUD_Korekta_H"
        Me.NUD_Korekta_H.Minimum = -100000
        Me.NUD_Korekta_H.Maximum = 100000
        Me.NUD_Korekta_H.DecimalPlaces = 2
        Me.NUD_Korekta_H.Size = New System.Drawing.Size(80, 20)
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(20, 20)
        Me.Viewer1I.Name = "Viewer1I"
        Me.Viewer1I.Document = Me.PdfDocument1I
        Me.Viewer1I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer2I.Name = "Viewer2I"
        Me.Viewer2I.Document = Me.PdfDocument2I
        Me.Viewer2I.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX_SkopiujDoKsiazek.Name = "ButtonX_SkopiujDoKsiazek"
        Me.ButtonX_SkopiujDoKsiazek.Text = "ButtonX_SkopiujDoKsiazek"
        Me.ButtonX_SkopiujDoKsiazek.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX_SkopiujDoAkcydensów.Name = "ButtonX_SkopiujDoAkcydensów"
        Me.ButtonX_SkopiujDoAkcydensów.Text = "ButtonX_SkopiujDoAkcydensów"
        Me.ButtonX_SkopiujDoAkcydensów.Size = New System.Drawing.Size(110, 26)
        Me.ButtonX3_WykonajImpozycje.Name = "ButtonX3_WykonajImpozycje"
        Me.ButtonX3_WykonajImpozycje.Text = "ButtonX3_WykonajImpozycje"
        Me.ButtonX3_WykonajImpozycje.Size = New System.Drawing.Size(110, 26)
        Me.ButtonItem31.Name = "ButtonItem31"
        Me.ButtonItem31.Text = "ButtonItem31"
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox14, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox_ParametryWycinki, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox17, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox16, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox18, 0, 4)
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel20, 0, 5)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(286, 817)
        Me.TableLayoutPanel24.ColumnCount = 1
        Me.TableLayoutPanel24.Controls.Add(Me.sb_PoleZadruku_ZMB, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.sb_RozmiarPlyty_ZMB, 0, 1)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(126, 56)
        Me.TableLayoutPanel25.ColumnCount = 1
        Me.TableLayoutPanel25.Controls.Add(Me.sb_RozmiarPapieru_ZMB, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.sb_PoleZadrukuChwyt_ZMB, 0, 1)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(126, 56)
        Me.sb_PoleZadruku_ZMB.Name = "sb_PoleZadruku_ZMB"
        Me.sb_PoleZadruku_ZMB.Text = "sb_PoleZadruku_ZMB"
        Me.sb_PoleZadruku_ZMB.Size = New System.Drawing.Size(120, 22)
        Me.sb_RozmiarPlyty_ZMB.Name = "sb_RozmiarPlyty_ZMB"
        Me.sb_RozmiarPlyty_ZMB.Text = "sb_RozmiarPlyty_ZMB"
        Me.sb_RozmiarPlyty_ZMB.Size = New System.Drawing.Size(120, 22)
        Me.sb_RozmiarPapieru_ZMB.Name = "sb_RozmiarPapieru_ZMB"
        Me.sb_RozmiarPapieru_ZMB.Text = "sb_RozmiarPapieru_ZMB"
        Me.sb_RozmiarPapieru_ZMB.Size = New System.Drawing.Size(120, 22)
        Me.sb_PoleZadrukuChwyt_ZMB.Name = "sb_PoleZadrukuChwyt_ZMB"
        Me.sb_PoleZadrukuChwyt_ZMB.Text = "sb_PoleZadrukuChwyt_ZMB"
        Me.sb_PoleZadrukuChwyt_ZMB.Size = New System.Drawing.Size(120, 22)
        Me.TableLayoutPanel26.ColumnCount = 1
        Me.TableLayoutPanel26.Controls.Add(Me.sb_RozmiarMakiety_ZMB, 0, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.sb_RozmiarPapieruChwyt_ZMB, 0, 1)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(126, 56)
        Me.sb_PoleZadrukuChwyt.Name = "sb_PoleZadrukuChwyt"
        Me.sb_PoleZadrukuChwyt.Text = "sb_PoleZadrukuChwyt"
        Me.sb_PoleZadrukuChwyt.Size = New System.Drawing.Size(80, 24)
        Me.TableLayoutPanel27.ColumnCount = 1
        Me.TableLayoutPanel27.Controls.Add(Me.sb_DodajSummary, 0, 0)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(126, 28)
        Me.sb_RozmiarMakiety_ZMB.Name = "sb_RozmiarMakiety_ZMB"
        Me.sb_RozmiarMakiety_ZMB.Text = "sb_RozmiarMakiety_ZMB"
        Me.sb_RozmiarMakiety_ZMB.Size = New System.Drawing.Size(120, 22)
        Me.TableLayoutPanel28.Name = "TableLayoutPanel28"
        Me.TableLayoutPanel28.Size = New System.Drawing.Size(20, 20)
        Me.sb_RozmiarPapieruChwyt_ZMB.Name = "sb_RozmiarPapieruChwyt_ZMB"
        Me.sb_RozmiarPapieruChwyt_ZMB.Text = "sb_RozmiarPapieruChwyt_ZMB"
        Me.sb_RozmiarPapieruChwyt_ZMB.Size = New System.Drawing.Size(120, 22)
        Me.sb_RozmiarPapieruChwyt.Name = "sb_RozmiarPapieruChwyt"
        Me.sb_RozmiarPapieruChwyt.Text = "sb_RozmiarPapieruChwyt"
        Me.sb_RozmiarPapieruChwyt.Size = New System.Drawing.Size(80, 24)
        Me.btn_Zapisz_I.Name = "btn_Zapisz_I"
        Me.btn_Zapisz_I.Text = "btn_Zapisz_I"
        Me.btn_Zapisz_I.Size = New System.Drawing.Size(80, 24)
        Me.btn_StartNakladacz2.Name = "btn_StartNakladacz2"
        Me.btn_StartNakladacz2.Text = "btn_StartNakladacz2"
        Me.TableLayoutPanel29.ColumnCount = 3
        Me.TableLayoutPanel29.Controls.Add(Me.ButtonX_ZnacznikiRedukcja, 0, 0)
        Me.TableLayoutPanel29.Controls.Add(Me.ButtonX_ZnacznikiSygnaturaG, 1, 0)
        Me.TableLayoutPanel29.Name = "TableLayoutPanel29"
        Me.TableLayoutPanel29.Size = New System.Drawing.Size(232, 32)
        Me.btn_Zapisz_M.Name = "btn_Zapisz_M"
        Me.btn_Zapisz_M.Text = "btn_Zapisz_M"
        Me.btn_Zapisz_M.Size = New System.Drawing.Size(80, 24)
        Me.PageNumberColumn.Name = "PageNumberColumn"
        Me.PageNumberColumn.HeaderText = "PageNumberColumn"
        Me.Strona_PDF2_I.Name = "Strona_PDF2_I"
        Me.Strona_PDF2_I.HeaderText = "Strona_PDF2_I"
        Me.Nazwa_pliku_Bez_path2_I.Name = "Nazwa_pliku_Bez_path2_I"
        Me.Nazwa_pliku_Bez_path2_I.HeaderText = "Nazwa_pliku_Bez_path2_I"
        Me.Szerokosc_PDF_w_mm2_I.Name = "Szerokosc_PDF_w_mm2_I"
        Me.Szerokosc_PDF_w_mm2_I.HeaderText = "Szerokosc_PDF_w_mm2_I"
        Me.Wysokosc_PDF_w_mm2_I.Name = "Wysokosc_PDF_w_mm2_I"
        Me.Wysokosc_PDF_w_mm2_I.HeaderText = "Wysokosc_PDF_w_mm2_I"
        Me.IloscStron_W_PDF2_I.Name = "IloscStron_W_PDF2_I"
        Me.IloscStron_W_PDF2_I.HeaderText = "IloscStron_W_PDF2_I"
        Me.Nazwa_full2_I.Name = "Nazwa_full2_I"
        Me.Nazwa_full2_I.HeaderText = "Nazwa_full2_I"
        Me.Szer_PDF_w_pt2_I.Name = "Szer_PDF_w_pt2_I"
        Me.Szer_PDF_w_pt2_I.HeaderText = "Szer_PDF_w_pt2_I"
        Me.Wys_PDF_w_pt2_I.Name = "Wys_PDF_w_pt2_I"
        Me.Wys_PDF_w_pt2_I.HeaderText = "Wys_PDF_w_pt2_I"
        Me.UsedColumn.Name = "UsedColumn"
        Me.UsedColumn.HeaderText = "UsedColumn"
        Me.tempH_TB_pt_NAZWA_I.Name = "tempH_TB_pt_NAZWA_I"
        Me.tempH_TB_pt_NAZWA_I.HeaderText = "tempH_TB_pt_NAZWA_I"
        Me.tempV_TB_pt_NAZWA_I.Name = "tempV_TB_pt_NAZWA_I"
        Me.tempV_TB_pt_NAZWA_I.HeaderText = "tempV_TB_pt_NAZWA_I"
        Me.Crop_Hnl_TB_NAZWA_I.Name = "Crop_Hnl_TB_NAZWA_I"
        Me.Crop_Hnl_TB_NAZWA_I.HeaderText = "Crop_Hnl_TB_NAZWA_I"
        Me.Crop_Hnp_TB_NAZWA_I.Name = "Crop_Hnp_TB_NAZWA_I"
        Me.Crop_Hnp_TB_NAZWA_I.HeaderText = "Crop_Hnp_TB_NAZWA_I"
        Me.ChB_SpadyRowne_m.Name = "ChB_SpadyRowne_m"
        Me.ChB_SpadyRowne_m.Text = "ChB_SpadyRowne_m"
        Me.ButtonItem_ZeszytowaANA.Name = "ButtonItem_ZeszytowaANA"
        Me.ButtonItem_ZeszytowaANA.Text = "ButtonItem_ZeszytowaANA"
        Me.Button_UsunNieaktywne.Name = "Button_UsunNieaktywne"
        Me.Button_UsunNieaktywne.Text = "Button_UsunNieaktywne"
        Me.btn_WlasnyRozmiarUzytka.Name = "btn_WlasnyRozmiarUzytka"
        Me.btn_WlasnyRozmiarUzytka.Text = "btn_WlasnyRozmiarUzytka"
        'Under Mono a grid whose current cell is set before its handle exists clears it again when the handle is
        'created; the handle comes first here so that the sheet grid keeps its first cell current.
        Me.DGW_Arkusze.BindingContext = New System.Windows.Forms.BindingContext()
        Me.DGW_Arkusze.CreateControl()
        Me.DGW_Arkusze.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.DGW_Arkusze.AllowUserToAddRows = False
        Me.DGW_Arkusze.RowCount = 1
        Me.DGW_Arkusze.Item(0, 0).Value = 1
        Me.DGW_Arkusze.MinimumSize = New System.Drawing.Size(120, 48)
        Me.DGW_Arkusze.Name = "DGW_Arkusze"
        Me.DGW_Arkusze.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_UzytkiKolumny.Name = "NUD_UzytkiKolumny"
        Me.NUD_UzytkiKolumny.Minimum = -100000
        Me.NUD_UzytkiKolumny.Maximum = 100000
        Me.NUD_UzytkiKolumny.DecimalPlaces = 2
        Me.NUD_UzytkiKolumny.Size = New System.Drawing.Size(80, 20)
        Me.ButtonItem_ZapiszUstawieniaJako.Name = "ButtonItem_ZapiszUstawieniaJako"
        Me.ButtonItem_ZapiszUstawieniaJako.Text = "ButtonItem_ZapiszUstawieniaJako"
        Me.btn_Dodatkowe.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.buttonItem7, Me.buttonItem8, Me.buttonItem12, Me.buttonItem14, Me.buttonItem15, Me.buttonItem16, Me.buttonItem17, Me.buttonItem18, Me.buttonItem19, Me.buttonItem20, Me.buttonItem21, Me.buttonItem22, Me.buttonItem23, Me.buttonItem25, Me.buttonItem26, Me.buttonItem27, Me.buttonItem28, Me.btn_StartNakladacz})
        Me.btn_Dodatkowe.Name = "btn_Dodatkowe"
        Me.btn_Dodatkowe.Text = "btn_Dodatkowe"
        Me.buttonItem7.Name = "buttonItem7"
        Me.buttonItem7.Text = "buttonItem7"
        Me.buttonItem8.Name = "buttonItem8"
        Me.buttonItem8.Text = "buttonItem8"
        Me.buttonItem16.Name = "buttonItem16"
        Me.buttonItem16.Text = "buttonItem16"
        Me.buttonItem17.Name = "buttonItem17"
        Me.buttonItem17.Text = "buttonItem17"
        Me.buttonItem18.Name = "buttonItem18"
        Me.buttonItem18.Text = "buttonItem18"
        Me.buttonItem19.Name = "buttonItem19"
        Me.buttonItem19.Text = "buttonItem19"
        Me.buttonItem20.Name = "buttonItem20"
        Me.buttonItem20.Text = "buttonItem20"
        Me.buttonItem21.Name = "buttonItem21"
        Me.buttonItem21.Text = "buttonItem21"
        Me.btn_StartNakladacz.Name = "btn_StartNakladacz"
        Me.btn_StartNakladacz.Text = "btn_StartNakladacz"
        Me.buttonItem25.Name = "buttonItem25"
        Me.buttonItem25.Text = "buttonItem25"
        Me.buttonItem26.Name = "buttonItem26"
        Me.buttonItem26.Text = "buttonItem26"
        Me.buttonItem27.Name = "buttonItem27"
        Me.buttonItem27.Text = "buttonItem27"
        Me.buttonItem12.Name = "buttonItem12"
        Me.buttonItem12.Text = "buttonItem12"
        Me.buttonItem14.Name = "buttonItem14"
        Me.buttonItem14.Text = "buttonItem14"
        Me.buttonItem15.Name = "buttonItem15"
        Me.buttonItem15.Text = "buttonItem15"
        Me.buttonItem23.Name = "buttonItem23"
        Me.buttonItem23.Text = "buttonItem23"
        Me.buttonItem28.Name = "buttonItem28"
        Me.buttonItem28.Text = "buttonItem28"
        Me.buttonItem22.Name = "buttonItem22"
        Me.buttonItem22.Text = "buttonItem22"
        Me.lp2_M.Name = "lp2_M"
        Me.lp2_M.HeaderText = "lp2_M"
        Me.WyrównajObszarBrutto.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Centralnie_Item, Me.LewegoGórnego_Item, Me.LewegoDolnego_Item, Me.PrawegoGórnego_Item, Me.PrawegoDolnego_Item})
        Me.WyrównajObszarBrutto.Name = "WyrównajObszarBrutto"
        Me.WyrównajObszarBrutto.Text = "WyrównajObszarBrutto"
        Me.Centralnie_Item.Name = "Centralnie_Item"
        Me.Centralnie_Item.Text = "Centralnie_Item"
        Me.LewegoGórnego_Item.Name = "LewegoGórnego_Item"
        Me.LewegoGórnego_Item.Text = "LewegoGórnego_Item"
        Me.LewegoDolnego_Item.Name = "LewegoDolnego_Item"
        Me.LewegoDolnego_Item.Text = "LewegoDolnego_Item"
        Me.PrawegoGórnego_Item.Name = "PrawegoGórnego_Item"
        Me.PrawegoGórnego_Item.Text = "PrawegoGórnego_Item"
        Me.PrawegoDolnego_Item.Name = "PrawegoDolnego_Item"
        Me.PrawegoDolnego_Item.Text = "PrawegoDolnego_Item"
        Me.Item_ObliczIloscUzytkow.Name = "Item_ObliczIloscUzytkow"
        Me.Item_ObliczIloscUzytkow.Text = "Item_ObliczIloscUzytkow"
        Me.ImpozycjaCzastkowa0.Name = "ImpozycjaCzastkowa0"
        Me.ImpozycjaCzastkowa0.Text = "ImpozycjaCzastkowa0"
        Me.ImpozycjaCzastkowa1.Name = "ImpozycjaCzastkowa1"
        Me.ImpozycjaCzastkowa1.Text = "ImpozycjaCzastkowa1"
        Me.ImpozycjaCzastkowa2.Name = "ImpozycjaCzastkowa2"
        Me.ImpozycjaCzastkowa2.Text = "ImpozycjaCzastkowa2"
        Me.ItemContainer38.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem17, Me.ControlContainerItem29})
        Me.ItemContainer38.Name = "ItemContainer38"
        Me.ButtonX_RodzajOprawy.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem_KlejonaAOA, Me.ButtonItem_ZeszytowaAWA, Me.ButtonItem_SzytoKlejona, Me.ButtonItem_SzytoKlejonaCyfra, Me.ButtonItem_KlejonaANA, Me.ButtonItem_StronyPowielone, Me.ButtonItem_ZeszytowaANA, Me.ButtonItem_KartyPowielone, Me.ButtonItem_KartyPowieloneK})
        Me.ButtonX_RodzajOprawy.Name = "ButtonX_RodzajOprawy"
        Me.ButtonX_RodzajOprawy.Text = "ButtonX_RodzajOprawy"
        Me.ButtonX_RodzajOprawy.Size = New System.Drawing.Size(110, 26)
        Me.LabelItem17.Name = "LabelItem17"
        Me.LabelItem17.Text = "LabelItem17"
        Me.ButtonItem_KlejonaAOA.Name = "ButtonItem_KlejonaAOA"
        Me.ButtonItem_KlejonaAOA.Text = "ButtonItem_KlejonaAOA"
        Me.ButtonItem_ZeszytowaAWA.Name = "ButtonItem_ZeszytowaAWA"
        Me.ButtonItem_ZeszytowaAWA.Text = "ButtonItem_ZeszytowaAWA"
        Me.ButtonItem_SzytoKlejona.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.AWS1, Me.AWS2, Me.AWS3, Me.AWS4, Me.AWS5, Me.AWS6, Me.AWS7, Me.AWS8, Me.AutoFillMenuItem})
        Me.ButtonItem_SzytoKlejona.Name = "ButtonItem_SzytoKlejona"
        Me.ButtonItem_SzytoKlejona.Text = "ButtonItem_SzytoKlejona"
        Me.LabelItem20.Name = "LabelItem20"
        Me.LabelItem20.Text = "LabelItem20"
        Me.LabelItem18.Name = "LabelItem18"
        Me.LabelItem18.Text = "LabelItem18"
        Me.ButtonItem_KlejonaANA.Name = "ButtonItem_KlejonaANA"
        Me.ButtonItem_KlejonaANA.Text = "ButtonItem_KlejonaANA"
        Me.ButtonItem_StronyPowielone.Name = "ButtonItem_StronyPowielone"
        Me.ButtonItem_StronyPowielone.Text = "ButtonItem_StronyPowielone"
        Me.ControlContainerItem29.Control = Me.ButtonX_RodzajOprawy
        Me.ControlContainerItem29.Name = "ControlContainerItem29"
        Me.AWS1.Name = "AWS1"
        Me.AWS1.Text = "AWS1"
        Me.AWS2.Name = "AWS2"
        Me.AWS2.Text = "AWS2"
        Me.AWS3.Name = "AWS3"
        Me.AWS3.Text = "AWS3"
        Me.AWS4.Name = "AWS4"
        Me.AWS4.Text = "AWS4"
        Me.AWS5.Name = "AWS5"
        Me.AWS5.Text = "AWS5"
        Me.AWS6.Name = "AWS6"
        Me.AWS6.Text = "AWS6"
        Me.AWS7.Name = "AWS7"
        Me.AWS7.Text = "AWS7"
        Me.Crop_Vng_TB_NAZWA_I.Name = "Crop_Vng_TB_NAZWA_I"
        Me.Crop_Vng_TB_NAZWA_I.HeaderText = "Crop_Vng_TB_NAZWA_I"
        Me.Crop_Vnd_TB_NAZWA_I.Name = "Crop_Vnd_TB_NAZWA_I"
        Me.Crop_Vnd_TB_NAZWA_I.HeaderText = "Crop_Vnd_TB_NAZWA_I"
        Me.TB_zmieniony_I.Name = "TB_zmieniony_I"
        Me.TB_zmieniony_I.HeaderText = "TB_zmieniony_I"
        Me.Weryfikacja_I.Name = "Weryfikacja_I"
        Me.Weryfikacja_I.HeaderText = "Weryfikacja_I"
        Me.RotatePage_I.Name = "RotatePage_I"
        Me.RotatePage_I.HeaderText = "RotatePage_I"
        Me.PDFX_I.Name = "PDFX_I"
        Me.PDFX_I.HeaderText = "PDFX_I"
        Me.PDFX_visible_I.Name = "PDFX_visible_I"
        Me.PDFX_visible_I.HeaderText = "PDFX_visible_I"
        Me.Strona_PDF2_M.Name = "Strona_PDF2_M"
        Me.Strona_PDF2_M.HeaderText = "Strona_PDF2_M"
        Me.Nazwa_pliku_Bez_path2_M.Name = "Nazwa_pliku_Bez_path2_M"
        Me.Nazwa_pliku_Bez_path2_M.HeaderText = "Nazwa_pliku_Bez_path2_M"
        Me.Szerokosc_PDF_w_mm2_M.Name = "Szerokosc_PDF_w_mm2_M"
        Me.Szerokosc_PDF_w_mm2_M.HeaderText = "Szerokosc_PDF_w_mm2_M"
        Me.Wysokosc_PDF_w_mm2_M.Name = "Wysokosc_PDF_w_mm2_M"
        Me.Wysokosc_PDF_w_mm2_M.HeaderText = "Wysokosc_PDF_w_mm2_M"
        Me.IloscStron_W_PDF2_M.Name = "IloscStron_W_PDF2_M"
        Me.IloscStron_W_PDF2_M.HeaderText = "IloscStron_W_PDF2_M"
        Me.Nazwa_full2_M.Name = "Nazwa_full2_M"
        Me.Nazwa_full2_M.HeaderText = "Nazwa_full2_M"
        Me.Szer_PDF_w_pt2_M.Name = "Szer_PDF_w_pt2_M"
        Me.Szer_PDF_w_pt2_M.HeaderText = "Szer_PDF_w_pt2_M"
        Me.Wys_PDF_w_pt2_M.Name = "Wys_PDF_w_pt2_M"
        Me.Wys_PDF_w_pt2_M.HeaderText = "Wys_PDF_w_pt2_M"
        Me.Uzyty_M.Name = "Uzyty_M"
        Me.Uzyty_M.HeaderText = "Uzyty_M"
        Me.tempH_TB_pt_NAZWA_M.Name = "tempH_TB_pt_NAZWA_M"
        Me.tempH_TB_pt_NAZWA_M.HeaderText = "tempH_TB_pt_NAZWA_M"
        Me.tempV_TB_pt_NAZWA_M.Name = "tempV_TB_pt_NAZWA_M"
        Me.tempV_TB_pt_NAZWA_M.HeaderText = "tempV_TB_pt_NAZWA_M"
        Me.Crop_Hnl_TB_NAZWA_M.Name = "Crop_Hnl_TB_NAZWA_M"
        Me.Crop_Hnl_TB_NAZWA_M.HeaderText = "Crop_Hnl_TB_NAZWA_M"
        Me.Crop_Hnp_TB_NAZWA_M.Name = "Crop_Hnp_TB_NAZWA_M"
        Me.Crop_Hnp_TB_NAZWA_M.HeaderText = "Crop_Hnp_TB_NAZWA_M"
        Me.Crop_Vng_TB_NAZWA_M.Name = "Crop_Vng_TB_NAZWA_M"
        Me.Crop_Vng_TB_NAZWA_M.HeaderText = "Crop_Vng_TB_NAZWA_M"
        Me.Crop_Vnd_TB_NAZWA_M.Name = "Crop_Vnd_TB_NAZWA_M"
        Me.Crop_Vnd_TB_NAZWA_M.HeaderText = "Crop_Vnd_TB_NAZWA_M"
        Me.TB_zmieniony_M.Name = "TB_zmieniony_M"
        Me.TB_zmieniony_M.HeaderText = "TB_zmieniony_M"
        Me.Weryfikacja_M.Name = "Weryfikacja_M"
        Me.Weryfikacja_M.HeaderText = "Weryfikacja_M"
        Me.RotatePage_M.Name = "RotatePage_M"
        Me.RotatePage_M.HeaderText = "RotatePage_M"
        Me.PDFX_M.Name = "PDFX_M"
        Me.PDFX_M.HeaderText = "PDFX_M"
        Me.PDFX_visible_M.Name = "PDFX_visible_M"
        Me.PDFX_visible_M.HeaderText = "PDFX_visible_M"
        Me.TLP.ColumnCount = 1
        Me.TLP.Controls.Add(Me.CP, 0, 0)
        Me.TLP.Name = "TLP"
        Me.TLP.Size = New System.Drawing.Size(30, 30)
        Me.CP.Name = "CP"
        Me.CP.Size = New System.Drawing.Size(24, 24)
        Me.ButtonX_SpadySymetryczne.Name = "ButtonX_SpadySymetryczne"
        Me.ButtonX_SpadySymetryczne.Text = "ButtonX_SpadySymetryczne"
        Me.ButtonX_SpadySymetryczne.Size = New System.Drawing.Size(110, 26)
        '
        'Form_Glowna
        '
        Me.Controls.Add(Me.Split_MonoMulti)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.Bar2)
        Me.Controls.Add(Me.ContextMenuBar1)
        Me.AllowDrop = True
        Me.KeyPreview = True
        Me.ClientSize = New System.Drawing.Size(1280, 860)
        Me.Name = "Form_Glowna"
        Me.Text = "Form_Glowna"
        Me.ResumeLayout(False)
    End Sub

    'The left bleed, read under this name by the imposition code.
    Friend ReadOnly Property SpacingInput As System.Windows.Forms.NumericUpDown
        Get
            Return Me.NUD_Sl_i
        End Get
    End Property

    Friend Function GetStyleManager() As DevComponents.DotNetBar.StyleManager
        Return Me.StyleManager
    End Function

    'Documents of the IMPOZYCJONER previews.
    Friend Function GetPdfDocumentOne() As O2S.Components.PDFView4NET.PDFDocument
        Return Me.PdfDocument1I
    End Function

    Friend Function GetPdfDocumentTwo() As O2S.Components.PDFView4NET.PDFDocument
        Return Me.PdfDocument2I
    End Function

    'Documents of the MULTI previews.
    Friend Function GetPdfDocument1() As O2S.Components.PDFView4NET.PDFDocument
        Return Me.PdfDocument1M
    End Function

    Friend Function GetPdfDocument2() As O2S.Components.PDFView4NET.PDFDocument
        Return Me.PdfDocument2M
    End Function

End Class
End Namespace
