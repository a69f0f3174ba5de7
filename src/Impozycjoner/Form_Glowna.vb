Option Explicit On
Option Strict On

Imports DevComponents.DotNetBar
Imports System.Management
Imports System.ComponentModel
Imports System.IO
Imports System.Timers
Imports System.Data.OleDb
Imports System.Drawing.Printing

Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Operations
Imports O2S.Components.PDFView4NET.Interactions
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET.Graphics.Fonts
Imports O2S.Components.PDFView4NET.Graphics.Text
Imports O2S.Components.PDFView4NET.Printing
Imports O2S.Components.PDFRender4NET

Imports System.Xml.Serialization
Imports ceTe.DynamicPDF


Namespace Impozycjoner
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        'Required by the Windows Form Designer

        Friend WithEvents narzedziaDodatkoweToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        ''' <summary>
        ''' Each Friend WithEvents field is wrapped in a property. Assigning a new object to it
        ''' detaches every Handles-clause handler from the old object and attaches them to the new
        ''' one. Assigning Nothing detaches them. Each field is Nothing until it is assigned, so
        ''' touching a control before the form creates it throws NullReferenceException. Disabling a
        ''' GroupBox such as this one also blocks input to every control inside it.
        ''' </summary>
        Friend WithEvents groupBoxParametryWycinki As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' Value is Decimal and must lie between Minimum and Maximum. Assigning anything outside
        ''' that range throws ArgumentOutOfRangeException, for example 12 when Maximum is 10. A
        ''' number loaded from saved settings therefore has to be clamped into the range before it
        ''' is assigned.
        ''' </summary>
        Friend WithEvents nudOdsuniecieZnacznikaWycinki As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' A GroupBox is a container. Any RadioButtons placed directly in it form one exclusive
        ''' group, separate from radio buttons in other containers on the form.
        ''' </summary>
        Friend WithEvents groupBoxWycinkaSzerokosc As System.Windows.Forms.GroupBox
        Friend WithEvents label92 As System.Windows.Forms.Label
        ''' <summary>
        ''' ValueChanged fires only when the assigned number differs from the current Value. Setting
        ''' the same Value again raises no event, so a handler that should rerun is not reached that
        ''' way.
        ''' </summary>
        Friend WithEvents nudSzerokoscWycinka As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' Text typed into the spinner becomes Value only when it is validated, on Enter or on
        ''' leaving the control. Reading Value while the user is still typing returns the previous
        ''' number.
        ''' </summary>
        Friend WithEvents nudOdlegloscWycinka As System.Windows.Forms.NumericUpDown
        Friend WithEvents groupBox162 As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' When AutoCheck is on and both buttons share a parent, checking this button clears
        ''' rbStronaPodSpadZami. CheckedChanged then fires on both buttons: once for the one cleared
        ''' and once for the one checked. A single handler attached to both runs twice per switch,
        ''' so it should act only when sender is the checked button.
        ''' </summary>
        Friend WithEvents rbStronaNadSpadZami As System.Windows.Forms.RadioButton
        ''' <summary>
        ''' If neither this button nor rbStronaNadSpadZami has ever been checked, both read False.
        ''' Code that tests only this button then treats that unset state as the other option.
        ''' </summary>
        Friend WithEvents rbStronaPodSpadZami As System.Windows.Forms.RadioButton
        Friend WithEvents label52 As System.Windows.Forms.Label
        Friend WithEvents groupBox182 As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' This button excludes rbWycinkiPodNaroznikami only through a shared parent. If the two
        ''' are placed in different containers, both can be checked at the same time.
        ''' </summary>
        Friend WithEvents rbWycinkiNadNaroznikami As System.Windows.Forms.RadioButton
        Friend WithEvents rbWycinkiPodNaroznikami As System.Windows.Forms.RadioButton
        Friend WithEvents label172 As System.Windows.Forms.Label
        Friend WithEvents buttonWczytajPdf2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXDwustronnyNiepelnyC2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXDwustronnyNiepelnyB2 As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' A GroupPanel lays out its child controls inside its own client area like any container.
        ''' Hiding it hides all of them, but their values stay readable.
        ''' </summary>
        Friend WithEvents gpListaStronMono As DevComponents.DotNetBar.Controls.GroupPanel
        ''' <summary>
        ''' Being a DataGridViewX, this grid can be assigned to tabela. When AllowUserToAddRows is
        ''' True, Rows.Count includes the empty new row at the end, whose cell values are Nothing. A
        ''' loop running to Rows.Count - 1 visits that row too, so such loops stop one earlier or
        ''' skip rows whose IsNewRow is True.
        ''' </summary>
        Friend WithEvents dgwListaPlikow As DevComponents.DotNetBar.Controls.DataGridViewX
        Friend WithEvents buttonX3WykonajImpozycje2 As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' TableLayoutPanel places each child in a cell given by its row and column. A child with
        ''' no cell set goes into the next free cell, in the order the children were added.
        ''' </summary>
        Friend WithEvents tableLayoutPanel92 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents groupPanelImpozycjoner2 As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents toolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents toolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents buttonXZnacznikiNetto2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZnacznikiWycinka2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZnacznikiMarginesy2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents labelItem13 As DevComponents.DotNetBar.LabelItem
        Friend WithEvents toolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents buttonXZnacznikiOpis2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZnacznikiPaski2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZnacznikiOpcje2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents tableLayoutPanel32 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents superTooltip12 As DevComponents.DotNetBar.SuperTooltip
        Friend WithEvents toolStripSeparator72 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents toolStripSeparator92 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents toolStripSeparator102 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents toolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents buttonXDwustronnyPelnyB As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' This status text is part of the form's UI, so it is set on the UI thread. From a worker
        ''' thread, the update is marshalled through the form's Invoke.
        ''' </summary>
        Friend WithEvents labelItemStatus As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' styleManager1 and ribbonStyleManager are two separate StyleManager objects. A setting
        ''' made on one is not read back from the other.
        ''' </summary>
        Friend WithEvents styleManager1 As DevComponents.DotNetBar.StyleManager
        Friend WithEvents ribbonPanelImpozycjoner As DevComponents.DotNetBar.RibbonPanel
        Friend WithEvents ribbonBarUzytekI As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents ribbonTabItemImpozycjoner As DevComponents.DotNetBar.RibbonTabItem
        Friend WithEvents buttonItemNowaImpozycja As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWczytajUstawienia As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWczytajPdf As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' SelectedIndex is -1 whenever nothing is selected, including right after Items.Clear.
        ''' Indexing Items with -1 throws ArgumentOutOfRangeException, so the index is checked
        ''' before use.
        ''' </summary>
        Friend WithEvents listBoxPlikow As System.Windows.Forms.ListBox
        Friend WithEvents progressBarItem As DevComponents.DotNetBar.ProgressBarItem
        Friend WithEvents labelItemNazwa As DevComponents.DotNetBar.LabelItem
        Friend WithEvents groupPanelArkuszeImpozycjoner As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents ribbonPanelMultiImpozycjoner As DevComponents.DotNetBar.RibbonPanel
        Friend WithEvents ribbonTabItemMulti As DevComponents.DotNetBar.RibbonTabItem
        Friend WithEvents buttonX2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonX4 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonX8 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonX12 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZapiszDomyslnySchematFalcowania As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' This is a plain DataGridView, so, as with DGW_Arkusze, it cannot be held in tabela. Code
        ''' that works through tabela never reaches this grid.
        ''' </summary>
        Friend WithEvents dataGridViewObrotyM As System.Windows.Forms.DataGridView
        Friend WithEvents ribbonBarUzytekM As DevComponents.DotNetBar.RibbonBar
        ''' <summary>
        ''' Cell values come back as Object, so under Option Strict each read needs an explicit
        ''' conversion. A cell never filled holds Nothing, and CInt turns Nothing into 0 rather than
        ''' failing. An empty cell and a real 0 therefore look alike after conversion.
        ''' </summary>
        Friend WithEvents dataGridViewSkladkaM As System.Windows.Forms.DataGridView
        Friend WithEvents buttonItemTabelaStron As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemEdytujWiersz As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZamienPlik As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUstawParametryUzytka As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWstaw As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZaznacz As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOdwrocZaznaczenie As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZaznaczNieujete As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZaznaczUjete As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZaznaczNieparzyste As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZaznaczWszystko As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWierszPrzed As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscWiersz As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWierszPo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWstawPlikPrzed As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWstawPlikPo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZapiszZaznaczone As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUsun As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemSzerokoscWysokosc As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemKopiuj As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWytnij As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWklej As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUsunWiersz As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUsunStronyZPlikiem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUsunWakaty As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemMenuImpozycjoner As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscUzytek As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscWszystkieUzytki As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscWiersz2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyrownajObszarBrutto As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemCentralnie As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemLewegoGornego As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemLewegoDolnego As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrawegoGornego As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrawegoDolnego As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemObliczIloscUzytkow As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemImpozycjaCzastkowa0 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemImpozycjaCzastkowa1 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemImpozycjaCzastkowa2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents itemContainer35 As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents bindingOptionsContainer As DevComponents.DotNetBar.ItemContainer
        ''' <summary>
        ''' Checked is Boolean, so it copies into a Boolean field without conversion. A handler that
        ''' reacts to a change of Checked can also run when code assigns Checked while loading
        ''' settings, not only on a click.
        ''' </summary>
        Friend WithEvents ChB_SpadyRowne_m As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents bindingTypeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents bindingTypeLabel As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' ButtonItems that share an OptionGroup name behave like radio buttons: checking one
        ''' clears the others in that group. Items with no common group name stay independent, so
        ''' more than one of them can be checked.
        ''' </summary>
        Friend WithEvents buttonItemKlejonaAoa As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZeszytowaAwa As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemSzytoKlejona As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents label20 As DevComponents.DotNetBar.LabelItem
        Friend WithEvents label18 As DevComponents.DotNetBar.LabelItem
        Friend WithEvents buttonItemKlejonaAna As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonItem_ZeszytowaANA As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemStronyPowielone As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents controlContainer29 As DevComponents.DotNetBar.ControlContainerItem
        ''' <summary>
        ''' SelectedItem on the ComboBoxEx returns the ComboItem object itself, not its text. Under
        ''' Option Strict it needs DirectCast to ComboItem, and its Text, not the item, is what
        ''' compares with a String.
        ''' </summary>
        Friend WithEvents comboItem1 As DevComponents.Editors.ComboItem
        Friend WithEvents comboItem2 As DevComponents.Editors.ComboItem
        Friend WithEvents comboItem3 As DevComponents.Editors.ComboItem
        Friend WithEvents awsButton2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents awsButton3 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents awsButton4 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents awsButton5 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents awsButton6 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents awsButton7 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents aws8Item As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ribbonStyleManager As DevComponents.DotNetBar.StyleManager
        Friend WithEvents buttonItemWykonajImpozycjeTrybTabelaKolejno As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemChangeStyle As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemBialy2014 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemSzary2014 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemKartyPowielone As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents mainRibbonBar As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents containerSixteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents containerThirtyNine As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents containerFortyOne As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents containerFortyTwo As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents buttonItemOtworzAcrobat As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' checkBoxItemSpadyRowneI and ChB_SpadyRowne_m are separate items. Checking one leaves the
        ''' other as it was unless code copies the state across.
        ''' </summary>
        Friend WithEvents checkBoxItemSpadyRowneI As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents blackStyleButton2012 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemKartyPowieloneK As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents actionButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonItemKreatorStart As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents containerEleven As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents buttonSixteen As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXObrot90 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXObrot0 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents containerFiftyOne As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents controlContainerFour As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents buttonItemWyczyscWszystkieUzytkiAll As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPlus180Kolumna As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonXZnacznikiFalcowanie As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZnacznikiBrutto As DevComponents.DotNetBar.ButtonX
        Friend WithEvents labelItemDolnyM As DevComponents.DotNetBar.LabelItem
        Friend WithEvents labelItemGornyI As DevComponents.DotNetBar.LabelItem
        Friend WithEvents labelItemDolnyI As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' ComboBoxEx inherits ComboBox, so with no selection SelectedIndex is -1 and SelectedItem
        ''' is Nothing. With DropDown style the user can type text that matches no item, so Text can
        ''' hold a value while SelectedIndex is still -1. With DropDownList style, Text always
        ''' equals the text of an item.
        ''' </summary>
        Friend WithEvents comboBoxExCSchematFalcowania As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents buttonItemWykonajImpozycjeTrybTabelaStos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOznaczenieRodzajuPracy As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemMulti As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemNp16Default As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemNp16BezKrzyzowego As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOpcjeIUstawienia As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUstawienia As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOProgramie As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOtworzMyImpozycjoner As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOznaczenieRodzajuZestawu As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemTrimOryginal As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemTrimOryginal0Spad As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemTrimOryginal3Spad As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemTrimKorekta0Spad As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemTrimKorekta3Spad As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Setting Minimum above the current Value raises Value to the new Minimum, and setting
        ''' Maximum below it lowers Value. For example, Value 5 becomes 10 when Minimum is set to
        ''' 10, and ValueChanged fires. Loading settings therefore sets the range before the Value.
        ''' </summary>
        Friend WithEvents numericUpDownVNettoI As System.Windows.Forms.NumericUpDown
        Friend WithEvents hNettoInputUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents hNettoMeasureUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents container5Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container8Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents buttonItemZapiszUstawienia As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents button5Item As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' ValueChanged fires after the new Value is already in place, and its event arguments
        ''' carry no previous value. Any logic that needs the number from before the change must
        ''' keep it in a field of its own.
        ''' </summary>
        Friend WithEvents numericUpDownUzytkiWiersze As System.Windows.Forms.NumericUpDown
        Friend WithEvents buttonXDwustronnyPelnyC As DevComponents.DotNetBar.ButtonX
        Friend WithEvents container33Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents buttonXZnacznikiCrop As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' numericUpDownSgM and numericUpDownSgI are distinct controls, and each keeps its own
        ''' Value, Minimum and Maximum. Changing one leaves the other untouched unless a handler
        ''' copies the number across.
        ''' </summary>
        Friend WithEvents numericUpDownSgM As System.Windows.Forms.NumericUpDown
        Friend WithEvents numericUpDownSwM As System.Windows.Forms.NumericUpDown
        Friend WithEvents numericUpDownSzM As System.Windows.Forms.NumericUpDown
        Friend WithEvents container31Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container32Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container34Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container35Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents numericUpDownSlI As System.Windows.Forms.NumericUpDown
        Friend WithEvents numericUpDownSpI As System.Windows.Forms.NumericUpDown
        Friend WithEvents numericUpDownSgI As System.Windows.Forms.NumericUpDown
        Friend WithEvents container17Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container30Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container36Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents container37Item As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents buttonItemPolski As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemEnglish As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemSzytoKlejonaCyfra As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemAwsc1 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemAwsc2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemAwsc3 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemAwsc4 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPolozenieSkladkiNiepelnej As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczysc As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUmiesc As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUmiescNaUzytkachWiersz As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemUmiescNaUzytkachKolumna As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscKolumne As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPolozenieArkuszyNiepelnych As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemKolejnoscDomyslna As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrzerzucDoNastepnej As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrzerzucDoPoprzedniej As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrzerzucDoPoprzedniejZew As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrzerzucDoNastepnejWew As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPrzerzucDoNastepnejZew As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonXUsunArkusz As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXDodajArkusz As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonItemAutoWypelnianiePelne As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' The field refers to the column object. Columns("...") looks a column up by its Name
        ''' property, which can differ from this field's name. Index follows the column's position
        ''' in the Columns collection, while DisplayIndex is where it appears on screen. Once
        ''' columns are reordered the two differ, and e.ColumnIndex in cell events matches Index.
        ''' </summary>
        Friend WithEvents dataGridViewColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents buttonItemMenuArkusze As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Button_UsunNieaktywne As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btn_WlasnyRozmiarUzytka As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Declared as a plain DataGridView, not a DataGridViewX. It therefore cannot be held in
        ''' tabela, whose type is DataGridViewX. DataGridViewX derives from DataGridView, so only
        ''' the opposite assignment is a widening one.
        ''' </summary>
        Friend WithEvents DGW_Arkusze As System.Windows.Forms.DataGridView
        ''' <summary>
        ''' Multiplying this Value by another Decimal gives a Decimal; for example, 3 columns times
        ''' 2 rows gives 6D. Storing the product in an Integer needs CInt under Option Strict.
        ''' </summary>
        Friend WithEvents NUD_UzytkiKolumny As System.Windows.Forms.NumericUpDown
        Friend WithEvents ButtonItem_ZapiszUstawieniaJako As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btn_Dodatkowe As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem7 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem8 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem16 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem17 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem18 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem19 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem20 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem21 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btn_StartNakladacz As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem25 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem26 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem27 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem12 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem14 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem15 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem23 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem28 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItem22 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonXKompletLeft As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXKompletRight As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZnacznikiWycinarek As DevComponents.DotNetBar.ButtonX
        Friend WithEvents tableLayoutPanelZoomViewerI As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents buttonXPreviewTrueI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXViewerWysokoscI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXViewerSzerokoscI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXViewerFitI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXOznaczeniaArkuszyI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZoom100I As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZoomPlus30I As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZoomMinus30I As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Collapsing the ExpandablePanel only hides its child controls. They keep their values,
        ''' which can still be read and written while the panel is closed.
        ''' </summary>
        Friend WithEvents expandablePanelOpcjeWykonczeniowe As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents sharedTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents additionalOptionsPanel As DevComponents.DotNetBar.ExpandablePanel
        ''' <summary>
        ''' A SwitchButton's Value is Boolean, so it needs no conversion under Option Strict. Each
        ''' switch here is a separate control, so flipping one changes no other switch unless a
        ''' handler does so.
        ''' </summary>
        Friend WithEvents addTrimBoxSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents generatePreviewJpgSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents openLastSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents perfectorSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents removeAllSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents joinAllSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents expandablePanelPlytyPapieryOffsetI As DevComponents.DotNetBar.ExpandablePanel
        ''' <summary>
        ''' Items.Add accepts a duplicate text, so two entries can show the same string.
        ''' FindStringExact then returns the index of the first match only.
        ''' </summary>
        Friend WithEvents comboBoxExPlytyI As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents PlateHeightUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PlateWidthUpDown As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' Typing into the edit part of a combo raises TextChanged but not SelectedIndexChanged. A
        ''' typed paper name is therefore seen only through Text.
        ''' </summary>
        Friend WithEvents PaperComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents LabelTwo As DevComponents.DotNetBar.LabelX
        Friend WithEvents LabelFive As DevComponents.DotNetBar.LabelX
        Friend WithEvents LabelFour As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Swapping the values of PaperWidthUpDown and PaperHeightUpDown needs both values read
        ''' first. If the two controls have different Maximum values, assigning the larger number to
        ''' the narrower range throws ArgumentOutOfRangeException.
        ''' </summary>
        Friend WithEvents PaperWidthUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PaperHeightUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PlateStripeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelThirteen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents LabelSeven As DevComponents.DotNetBar.LabelX
        Friend WithEvents LabelSix As DevComponents.DotNetBar.LabelX
        Friend WithEvents PawsUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents BottomMarginUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents ControlStripeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents CenterHorizontalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelSixteen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PaperLabel As DevComponents.DotNetBar.LabelX
        Friend WithEvents MakeupSizeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents PaperSizeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents PrintAreaButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents PlateSizeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents DigitGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents PrintOffsetExpandablePanel As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents OffsetTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents LastCutTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents CenterButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents LastCutSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        ''' <summary>
        ''' A disabled NumericUpDown still returns its Value. Whether LastCutSwitch is on has no
        ''' effect on this spinner unless a handler links the two.
        ''' </summary>
        Friend WithEvents LastCutUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PaperAxisSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents LabelEighteen As DevComponents.DotNetBar.LabelX
        Friend WithEvents PaperNpTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents gpOddOffset As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents tableLayoutPanelPrzesuniecieNieparzystejI As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents labelL15Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents labelL20Field As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' A negative offset fits only when Minimum is below zero. Assigning -2 while Minimum is 0
        ''' throws ArgumentOutOfRangeException, and the arrows stop at 0.
        ''' </summary>
        Friend WithEvents numOddX As System.Windows.Forms.NumericUpDown
        Friend WithEvents numOddY As System.Windows.Forms.NumericUpDown
        Friend WithEvents radialMenuKp As DevComponents.DotNetBar.RadialMenu
        Friend WithEvents gpEvenOffset As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents tableLayoutPanelPrzesuniecieParzystejI As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents labelL17Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents labelL16Field As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' numEvenX and numEvenY are separate from numOddX and numOddY. Each pair keeps its own
        ''' range and values, and changing one pair does not move the other.
        ''' </summary>
        Friend WithEvents numEvenX As System.Windows.Forms.NumericUpDown
        Friend WithEvents numEvenY As System.Windows.Forms.NumericUpDown
        Friend WithEvents switchAddSummary As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents tableLayoutPanelPZPapierI As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents tableLayoutPanelPapierCyfraI As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents numPaperHeightDigit As System.Windows.Forms.NumericUpDown
        Friend WithEvents comboBoxExPapierCyfra As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents numPaperWidthDigit As System.Windows.Forms.NumericUpDown
        Friend WithEvents labelL9Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents buttonSwap As DevComponents.DotNetBar.ButtonX
        Friend WithEvents labelL10Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents labelL11Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents switchAddTemplateDigit As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents tableLayoutPanelMakieta As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents comboBoxExTemplateCyfra As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents switchButtonRbMakietaCyfraNajwyzej As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents tableLayoutPanelKorektaI As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents labelL13Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents labelL19Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents labelL12Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents labelL14Field As DevComponents.DotNetBar.LabelX
        Friend WithEvents checkA4Correction As DevComponents.DotNetBar.Controls.CheckBoxX
        Friend WithEvents checkBoxXKorektaA3 As DevComponents.DotNetBar.Controls.CheckBoxX
        Friend WithEvents plateSizeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents evenDigitSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents paperDigitSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents offsetModeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents itemContainerRp As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents comboBoxItemKorektaRozmiaruPlyty As DevComponents.DotNetBar.ComboBoxItem
        Friend WithEvents comboBoxItemTemplateI As DevComponents.DotNetBar.ComboBoxItem
        ''' <summary>
        ''' A SwitchButtonItem is a bar item, not a Control. It is placed and shown by its container
        ''' bar rather than by a Controls collection.
        ''' </summary>
        Friend WithEvents maxLayoutSwitchItem As DevComponents.DotNetBar.SwitchButtonItem
        Friend WithEvents expandablePanelKorektaPapieruI As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents layoutTablePanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents parityIndependentSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents showSheetSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        ''' <summary>
        ''' SplitterDistance must lie between Panel1MinSize and the container's width minus
        ''' Panel2MinSize and the splitter width; for a horizontal split, height is used instead of
        ''' width. A value outside that range throws ArgumentOutOfRangeException, which happens
        ''' easily while the form is still small during loading.
        ''' </summary>
        Friend WithEvents splitContainerViewerI As System.Windows.Forms.SplitContainer
        Friend WithEvents buttonXPaneleRowneI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonItemZablokujUzytek As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZablokujWszystkieUzytki As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemOdblokujWszystkieUzytki As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemMenuKreator As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPlus180Kreator As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscUzytekKreator As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemWyczyscWszystkieUzytkiKreator As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemKreatorEnd As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemPowiel As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonXZapisz As DevComponents.DotNetBar.ButtonX
        Friend WithEvents groupPanelPodsumowanieImpozycji As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents tableLayoutPanelPodsumowanieImpozycji As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents labelI6 As System.Windows.Forms.Label
        Friend WithEvents labelI4 As System.Windows.Forms.Label
        ''' <summary>
        ''' Label Text is a String. A count written here with ToString can be read back only by
        ''' parsing it, and CInt on text that is not a number throws InvalidCastException.
        ''' </summary>
        Friend WithEvents labelIloscPelnychArkuszyI As System.Windows.Forms.Label
        Friend WithEvents labelI8 As System.Windows.Forms.Label
        Friend WithEvents labelIloscStronNieujetychI As System.Windows.Forms.Label
        Friend WithEvents tableLayoutPanelTabelaMono As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents buttonItemWykonajSzablon As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZapiszDomyslneImpo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZapiszWstegaImpo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZapiszDomyslneMulti As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonItemZapiszWstegaMulti As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonXWorkModeI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXLupkaI As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Setting Panel1Collapsed or Panel2Collapsed hides one panel and gives the whole area to
        ''' the other. Controls in the hidden panel keep their state.
        ''' </summary>
        Friend WithEvents splitContainerMonoMulti As System.Windows.Forms.SplitContainer
        Friend WithEvents layoutPanelTop18 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents groupPanelMulti As DevComponents.DotNetBar.Controls.GroupPanel
        ''' <summary>
        ''' When FixedPanel names one panel, resizing the form changes only the size of the other
        ''' panel. The fixed panel keeps its pixel size.
        ''' </summary>
        Friend WithEvents splitContainerArkuszeM As System.Windows.Forms.SplitContainer
        Friend WithEvents layoutPanelWorksheets49 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents tableLayoutPanelZoomViewerM As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents buttonXLupkaM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXWorkModeM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXPaneleRowneM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXPreviewTrueM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXOznaczeniaArkuszyM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXSiatkaM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZoom100M As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZoomPlus30M As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZoomMinus30M As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXViewerFitM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXViewerWysokoscM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXViewerSzerokoscM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents splitContainerViewerM As System.Windows.Forms.SplitContainer
        Friend WithEvents layoutPanel51 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents pdfPageViewer1M As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents layoutPanel52 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents pdfPageViewer2M As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents multiTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents groupPanelListaStronMulti As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents layoutPanel46 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents labelOstrzezenieM As System.Windows.Forms.Label
        Friend WithEvents layoutPanel47 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents infoLabel6 As System.Windows.Forms.Label
        Friend WithEvents labelStronDoImpozycjiM As System.Windows.Forms.Label
        Friend WithEvents infoLabel4 As System.Windows.Forms.Label
        Friend WithEvents fullSheetCountLabel As System.Windows.Forms.Label
        Friend WithEvents infoLabel8 As System.Windows.Forms.Label
        Friend WithEvents labelIloscStronNieujetychM As System.Windows.Forms.Label
        ''' <summary>
        ''' Clicking a sortable column header reorders Rows. After sorting, a row index stored
        ''' earlier points at a different row, so stored indexes are only valid until the next sort.
        ''' </summary>
        Friend WithEvents dataGridViewXListaPlikowM As DevComponents.DotNetBar.Controls.DataGridViewX
        Friend WithEvents buttonX3WykonajImpozycjeM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents radialMenuItemTop As DevComponents.DotNetBar.RadialMenuItem
        Friend WithEvents radialMenuItemRight As DevComponents.DotNetBar.RadialMenuItem
        Friend WithEvents bottomRadialItem As DevComponents.DotNetBar.RadialMenuItem
        Friend WithEvents leftRadialItem As DevComponents.DotNetBar.RadialMenuItem
        ''' <summary>
        ''' pdfDocument1 and pdfDocument2 are separate objects. Whatever is loaded into one leaves
        ''' the other unchanged.
        ''' </summary>
        Friend WithEvents pdfDocument1 As O2S.Components.PDFView4NET.PDFDocument
        Friend WithEvents pdfDocument2 As O2S.Components.PDFView4NET.PDFDocument
        Friend WithEvents numericUpDownKorektaV As System.Windows.Forms.NumericUpDown
        Friend WithEvents horizontalCorrectionBox As System.Windows.Forms.NumericUpDown
        Friend WithEvents layoutPanel14 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents pageViewer As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents pdfPageViewer2I As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents buttonXSkopiujDoKsiazek As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXSkopiujDoAkcydensow As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonX3WykonajImpozycje As DevComponents.DotNetBar.ButtonX
        Friend WithEvents switchButtonPoleZadrukuZmb As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents switchButtonRozmiarPlytyZmb As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents switchButtonRozmiarPapieruZmb As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents switchButtonPoleZadrukuChwytZmb As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents buttonXPoleZadrukuChwyt As DevComponents.DotNetBar.ButtonX
        Friend WithEvents switchButtonRozmiarMakietyZmb As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents switchButtonRozmiarPapieruChwytZmb As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents buttonXRozmiarPapieruChwyt As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonXZapiszI As DevComponents.DotNetBar.ButtonX
        Friend WithEvents buttonItemStartNakladacz2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents buttonXZapiszM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents dataGridViewColumnStronaPdf2I As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnNazwaPlikuBezPath2I As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' When a user edits a text cell, it can hold a String. CDbl parses that String with the
        ''' current culture: "210,5" gives 210.5 where the comma is the decimal separator, but 2105
        ''' under en-US, where the comma separates thousands.
        ''' </summary>
        Friend WithEvents dataGridViewColumnSzerokoscPdfWMm2I As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnWysokoscPdfWMm2I As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnIloscStronWPdf2I As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' A column whose Visible is False still stores and returns its cell values. Hidden columns
        ''' can therefore carry data that rows need but the user does not see.
        ''' </summary>
        Friend WithEvents dataGridViewColumnNazwaFull2I As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' PDF sizes are measured in points of 1/72 inch. Converting to millimetres multiplies by
        ''' 25.4 and divides by 72, so 595.28 pt gives 210 mm.
        ''' </summary>
        Friend WithEvents dataGridViewColumnSzerPdfWPt2I As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnWysPdfWPt2I As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnTempHTbPtNazwaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnTempVTbPtNazwaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropHnlTbNazwaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropHnpTbNazwaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropVngTbNazwaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropVndTbNazwaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnTbZmienionyI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnWeryfikacjaI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnRotatePageI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnPdfxI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnPdfxVisibleI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents lp2_M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnStronaPdf2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnNazwaPlikuBezPath2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnSzerokoscPdfWMm2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnWysokoscPdfWMm2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnIloscStronWPdf2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnNazwaFull2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnSzerPdfWPt2M As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnWysPdfWPt2M As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' A cell Value is an Object of whatever type was stored. A cell holding the String "1"
        ''' does not equal the Integer 1 when compared as objects, so both sides are converted to
        ''' one type first.
        ''' </summary>
        Friend WithEvents dataGridViewColumnUzytyM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnTempHTbPtNazwaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnTempVTbPtNazwaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropHnlTbNazwaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropHnpTbNazwaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropVngTbNazwaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnCropVndTbNazwaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnTbZmienionyM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnWeryfikacjaM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnRotatePageM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnPdfxM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents dataGridViewColumnPdfxVisibleM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents tableLayoutPanelTlp As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' The progress animation repaints on the UI thread. A long task running on that thread
        ''' stops the animation until the task returns.
        ''' </summary>
        Friend WithEvents circularProgressCp As DevComponents.DotNetBar.Controls.CircularProgress
        Friend WithEvents buttonXSpadySymetryczne As DevComponents.DotNetBar.ButtonX
        Friend WithEvents itemContainer4 As DevComponents.DotNetBar.ItemContainer
        ''' <summary>
        ''' A ControlContainerItem hosts a Windows Forms control inside a bar through its Control
        ''' property. The bar then places that control, so the control's own Location is managed by
        ''' the item's layout.
        ''' </summary>
        Friend WithEvents controlContainerItem9 As DevComponents.DotNetBar.ControlContainerItem

#Region "Zmienne globalne"
        ''' <summary>
        ''' Only DataGridViewX instances fit this type, such as dgwListaPlikow and
        ''' dataGridViewXListaPlikowM. It is Nothing until one of them is assigned, so reading Rows
        ''' or Columns before that throws NullReferenceException.
        ''' </summary>
        Public tabela As DevComponents.DotNetBar.Controls.DataGridViewX     'zmienna aktulnej tabeli datagridview (moze to byc tabela arkuszy albo tabela plików)

#End Region

#Region "Zmienne lokalne"
        ''' <summary>
        ''' Declared without bounds, so each array is Nothing until it is created with ReDim or
        ''' assigned. Reading Length or an element before that throws NullReferenceException. ReDim
        ''' without Preserve discards any buttons already stored.
        ''' </summary>
        Public itemi() As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' ReDim itemm(4) creates five slots, indexes 0 to 4, because the bound is the last index
        ''' and not the count. Every slot is Nothing until a ButtonItem is stored in it.
        ''' </summary>
        Public itemm() As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Arrays are reference types, so itemy = itemi makes both names refer to one array. A
        ''' button stored through either name is then visible through both.
        ''' </summary>
        Public itemy() As DevComponents.DotNetBar.ButtonItem

        ''' <summary>
        ''' All three are Nothing until stored. VB's = and Len treat Nothing as an empty string, but
        ''' calling an instance method such as Trim on one of them throws NullReferenceException.
        ''' </summary>
        Public CB_papier_cyfra_text, CB_papier_offset_text, CB_plates_text As String                   'zapamietane teksty comboboxów - do zapisu ustawien

        '**********  definicjie wstepne         *****************************************   


        ''' <summary>
        ''' Both start at 0 and hold a value only after code assigns one.
        ''' </summary>
        Public Final_HPZ, Final_VPZ As Single
        ''' <summary>
        ''' NumericUpDown.Value is Decimal and these fields are Single, so each copy needs CSng
        ''' under Option Strict. A Single keeps about 7 significant digits, which covers a bleed
        ''' such as 3.125 without loss.
        ''' </summary>
        Public NUD_Sg_i_temp, NUD_Sd_i_temp, NUD_Sl_i_temp, NUD_Sp_i_temp As Single
        ''' <summary>
        ''' Starts False until a value is copied in.
        ''' </summary>
        Public ChB_SpadyRowne_i_temp As Boolean

        ''' <summary>
        ''' NumericUpDown.Value is Decimal, so under Option Strict storing it here needs CInt. CInt
        ''' rounds halves to the even integer: 2.5 gives 2, 3.5 gives 4.
        ''' </summary>
        Public old_NUD_UzytkiKolumny_Value, old_NUD_UzytkiWiersze_Value As Integer          'zmienne pomocnicze

        ''' <summary>
        ''' All four selection indexes start at 0, which is also the index of the first DataGridView
        ''' row and column. A value of 0 alone cannot tell an unset index from the first cell.
        ''' </summary>
        Public wybrany_wiersz As Integer        'zmienne  - numer wybranego wiersza (zmiana wyboru wiersza)
        ''' <summary>
        ''' In DataGridView cell events, a ColumnIndex of -1 means the row header and a RowIndex of
        ''' -1 means the column header. Copying an event index straight into these fields can
        ''' therefore store -1.
        ''' </summary>
        Public wybrana_kolumna As Integer       'zmienne  - numer wybranej kolumny (zmiana wyboru kolumny)
        ''' <summary>
        ''' These are separate fields from wybrany_wiersz and wybrana_kolumna. Writing one pair
        ''' leaves the other pair as it was.
        ''' </summary>
        Public wybrany_wiersz_DOWN As Integer     'zmienne  - numer wybranego wiersza (w nawigacji po strzałkach w dół)
        Public wybrana_kolumna_DOWN As Integer    'zmienne  - numer wybranej kolumny (w nawigacji po strzałkach w dół)
        ''' <summary>
        ''' Like the four indexes above, this starts at 0 and holds a page only after code assigns
        ''' one. Until then, 0 does not show whether a page was ever chosen.
        ''' </summary>
        Public wybrana_strona As Integer        'zmienne  - numer wybranej strony (zmiana wyboru strony)



        'deklaracje zmiennych pomocniczych przy zamianie zmiennej i na n zmienną
        Public oldNUD_Sl_i As Single        'zapamietana wartość spadu
        ''' <summary>
        ''' These fields start at 0. Compared against a current bleed before anything is stored, any
        ''' nonzero bleed therefore shows up as a change.
        ''' </summary>
        Public oldNUD_Sp_i As Single        'zapamietana wartość spadu
        Public oldNUD_Sg_i As Single        'zapamietana wartość spadu
        Public oldNUD_Sd_i As Single        'zapamietana wartość spadu
        ''' <summary>
        ''' It starts False and takes a Boolean Checked state directly, with no conversion.
        ''' </summary>
        Public oldChB_SpadyRowne_i As Boolean 'zapamietany stan zaznaczenia rownych spadów
#End Region


    End Class
End Namespace
