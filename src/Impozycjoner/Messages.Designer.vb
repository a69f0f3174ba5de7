Namespace Impozycjoner
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
Public Class Messages

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Impozycjoner.mmsg", GetType(Messages).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    Public Shared ReadOnly Property ResourceStringAN() As String
        Get
            Return ResourceManager.GetString("aN", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringAP() As String
        Get
            Return ResourceManager.GetString("aP", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringC() As String
        Get
            Return ResourceManager.GetString("C", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringCC() As String
        Get
            Return ResourceManager.GetString("CC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringD() As String
        Get
            Return ResourceManager.GetString("D", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringG() As String
        Get
            Return ResourceManager.GetString("G", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringL() As String
        Get
            Return ResourceManager.GetString("L", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringLD() As String
        Get
            Return ResourceManager.GetString("LD", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringLG() As String
        Get
            Return ResourceManager.GetString("LG", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringP() As String
        Get
            Return ResourceManager.GetString("P", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringPD() As String
        Get
            Return ResourceManager.GetString("PD", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringPG() As String
        Get
            Return ResourceManager.GetString("PG", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringSB() As String
        Get
            Return ResourceManager.GetString("sB", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringSC() As String
        Get
            Return ResourceManager.GetString("sC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringSK() As String
        Get
            Return ResourceManager.GetString("sK", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ResourceStringSN() As String
        Get
            Return ResourceManager.GetString("sN", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Kolor_apli() As String
        Get
            Return ResourceManager.GetString("txt_Kolor_apli", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_KomunikatPrzedReset() As String
        Get
            Return ResourceManager.GetString("txt_KomunikatPrzedReset", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Nie_mozna_ustalic_rozmiaru1() As String
        Get
            Return ResourceManager.GetString("txt_Nie_mozna_ustalic_rozmiaru1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Plik_uszkodzony1() As String
        Get
            Return ResourceManager.GetString("txt_Plik_uszkodzony1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Plik_zabezpieczony1() As String
        Get
            Return ResourceManager.GetString("txt_Plik_zabezpieczony1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Podaj_nazwe_plyty() As String
        Get
            Return ResourceManager.GetString("txt_Podaj_nazwe_plyty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Przynajmniej_jeden_rozmiar_rozny() As String
        Get
            Return ResourceManager.GetString("txt_Przynajmniej_jeden_rozmiar_rozny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Sprawdz_kolor_kostek() As String
        Get
            Return ResourceManager.GetString("txt_Sprawdz_kolor_kostek", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Test_zakonczony() As String
        Get
            Return ResourceManager.GetString("txt_Test_zakonczony", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Uzytek_pionowy() As String
        Get
            Return ResourceManager.GetString("txt_Uzytek_pionowy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Uzytek_poziomy() As String
        Get
            Return ResourceManager.GetString("txt_Uzytek_poziomy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Wiersz_jest_bledny() As String
        Get
            Return ResourceManager.GetString("txt_Wiersz_jest_bledny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt_Zaden_zajety() As String
        Get
            Return ResourceManager.GetString("txt_Zaden_zajety", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAkcydensy_rozne_spady1() As String
        Get
            Return ResourceManager.GetString("txtAkcydensy_rozne_spady1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAkcydensySzablon1() As String
        Get
            Return ResourceManager.GetString("txtAkcydensySzablon1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAkcydensySzablon2() As String
        Get
            Return ResourceManager.GetString("txtAkcydensySzablon2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAkcydensySzablon3() As String
        Get
            Return ResourceManager.GetString("txtAkcydensySzablon3", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAkcydensySzablon4() As String
        Get
            Return ResourceManager.GetString("txtAkcydensySzablon4", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAktywnych() As String
        Get
            Return ResourceManager.GetString("txtAktywnych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAlert() As String
        Get
            Return ResourceManager.GetString("txtAlert", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllRightReserved() As String
        Get
            Return ResourceManager.GetString("txtAllRightReserved", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtANA() As String
        Get
            Return ResourceManager.GetString("txtANA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAnuluj() As String
        Get
            Return ResourceManager.GetString("txtAnuluj", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAOA() As String
        Get
            Return ResourceManager.GetString("txtAOA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkusz() As String
        Get
            Return ResourceManager.GetString("txtArkusz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkusz_specjalny() As String
        Get
            Return ResourceManager.GetString("txtArkusz_specjalny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkusze() As String
        Get
            Return ResourceManager.GetString("txtArkusze", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkusze_falcowane() As String
        Get
            Return ResourceManager.GetString("txtArkusze_falcowane", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkusze_niefalcowane() As String
        Get
            Return ResourceManager.GetString("txtArkusze_niefalcowane", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkuszy_w_skladce() As String
        Get
            Return ResourceManager.GetString("txtArkuszy_w_skladce", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAWA() As String
        Get
            Return ResourceManager.GetString("txtAWA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBez_nazwy() As String
        Get
            Return ResourceManager.GetString("txtBez_nazwy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBlad() As String
        Get
            Return ResourceManager.GetString("txtBlad", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBlad_korekty_1() As String
        Get
            Return ResourceManager.GetString("txtBlad_korekty_1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBlad_korekty_2() As String
        Get
            Return ResourceManager.GetString("txtBlad_korekty_2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBlad_wyswietlania1() As String
        Get
            Return ResourceManager.GetString("txtBlad_wyswietlania1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBladWeryfikacji() As String
        Get
            Return ResourceManager.GetString("txtBladWeryfikacji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBledna_nazwa_koloru() As String
        Get
            Return ResourceManager.GetString("txtBledna_nazwa_koloru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBledna_sekwencja() As String
        Get
            Return ResourceManager.GetString("txtBledna_sekwencja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBledna_wartosc_w_definicji_zakresu_stron() As String
        Get
            Return ResourceManager.GetString("txtBledna_wartosc_w_definicji_zakresu_stron", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBrak_opisu() As String
        Get
            Return ResourceManager.GetString("txtBrak_opisu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBrak_temp() As String
        Get
            Return ResourceManager.GetString("txtBrak_temp", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBrak_wyboru() As String
        Get
            Return ResourceManager.GetString("txtBrak_wyboru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtBrutto() As String
        Get
            Return ResourceManager.GetString("txtBrutto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtChwyt_A() As String
        Get
            Return ResourceManager.GetString("txtChwyt_A", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtChwyt_B() As String
        Get
            Return ResourceManager.GetString("txtChwyt_B", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtCzekaj_trwa_laczenie_plikow() As String
        Get
            Return ResourceManager.GetString("txtCzekaj_trwa_laczenie_plikow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtCzekaj_trwa_usuwanie() As String
        Get
            Return ResourceManager.GetString("txtCzekaj_trwa_usuwanie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtCzekaj_zapisywanie_pliku() As String
        Get
            Return ResourceManager.GetString("txtCzekaj_zapisywanie_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtCzy_przywrocic_poinstalacyjne() As String
        Get
            Return ResourceManager.GetString("txtCzy_przywrocic_poinstalacyjne", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtCzy_zamienic_sciezke() As String
        Get
            Return ResourceManager.GetString("txtCzy_zamienic_sciezke", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDane_w_pliku_tekstowym() As String
        Get
            Return ResourceManager.GetString("txtDane_w_pliku_tekstowym", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDefinicja_znacznika() As String
        Get
            Return ResourceManager.GetString("txtDefinicja_znacznika", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDefnicje_papierow_zastapione() As String
        Get
            Return ResourceManager.GetString("txtDefnicje_papierow_zastapione", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDefnicje_plyt_zastapione() As String
        Get
            Return ResourceManager.GetString("txtDefnicje_plyt_zastapione", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDJ() As String
        Get
            Return ResourceManager.GetString("txtDJ", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDlugosc_paska() As String
        Get
            Return ResourceManager.GetString("txtDlugosc_paska", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDNB() As String
        Get
            Return ResourceManager.GetString("txtDNB", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDNC() As String
        Get
            Return ResourceManager.GetString("txtDNC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodaj_nowa_definicje_papieru() As String
        Get
            Return ResourceManager.GetString("txtDodaj_nowa_definicje_papieru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodaj_nowa_definicje_plyty() As String
        Get
            Return ResourceManager.GetString("txtDodaj_nowa_definicje_plyty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodaj_pionowy_pasek_kontrolny() As String
        Get
            Return ResourceManager.GetString("txtDodaj_pionowy_pasek_kontrolny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodaj_pionowy_pasek_kontrolny_brak() As String
        Get
            Return ResourceManager.GetString("txtDodaj_pionowy_pasek_kontrolny_brak", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodaj_poziomy_pasek_kontrolny() As String
        Get
            Return ResourceManager.GetString("txtDodaj_poziomy_pasek_kontrolny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodaj_poziomy_pasek_kontrolny_brak() As String
        Get
            Return ResourceManager.GetString("txtDodaj_poziomy_pasek_kontrolny_brak", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDokument_nie_jest_zgodny() As String
        Get
            Return ResourceManager.GetString("txtDokument_nie_jest_zgodny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDomyslneSchematyFalcowania() As String
        Get
            Return ResourceManager.GetString("txtDomyslneSchematyFalcowania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDPB() As String
        Get
            Return ResourceManager.GetString("txtDPB", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDPC() As String
        Get
            Return ResourceManager.GetString("txtDPC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDruk() As String
        Get
            Return ResourceManager.GetString("txtDruk", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN_Adnotacje() As String
        Get
            Return ResourceManager.GetString("txtEAN_Adnotacje", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN13_1() As String
        Get
            Return ResourceManager.GetString("txtEAN13_1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN13_2() As String
        Get
            Return ResourceManager.GetString("txtEAN13_2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN13_3() As String
        Get
            Return ResourceManager.GetString("txtEAN13_3", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN8_1() As String
        Get
            Return ResourceManager.GetString("txtEAN8_1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN8_2() As String
        Get
            Return ResourceManager.GetString("txtEAN8_2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEAN8_3() As String
        Get
            Return ResourceManager.GetString("txtEAN8_3", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEdycja_definicji_papieru() As String
        Get
            Return ResourceManager.GetString("txtEdycja_definicji_papieru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEdycja_definicji_plyty() As String
        Get
            Return ResourceManager.GetString("txtEdycja_definicji_plyty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtError1FormGlowna_load() As String
        Get
            Return ResourceManager.GetString("txtError1FormGlowna_load", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtError3FormGlowna_load() As String
        Get
            Return ResourceManager.GetString("txtError3FormGlowna_load", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtError5FormGlowna_load() As String
        Get
            Return ResourceManager.GetString("txtError5FormGlowna_load", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtError6FormGlowna_load() As String
        Get
            Return ResourceManager.GetString("txtError6FormGlowna_load", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtESC() As String
        Get
            Return ResourceManager.GetString("txtESC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFalc() As String
        Get
            Return ResourceManager.GetString("txtFalc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFalcownica_pyt1() As String
        Get
            Return ResourceManager.GetString("txtFalcownica_pyt1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFalcownica_pyt2() As String
        Get
            Return ResourceManager.GetString("txtFalcownica_pyt2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFont() As String
        Get
            Return ResourceManager.GetString("txtFont", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFraza_impozycja() As String
        Get
            Return ResourceManager.GetString("txtFraza_impozycja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFraza_podsumowanie() As String
        Get
            Return ResourceManager.GetString("txtFraza_podsumowanie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFrez_wiekszy_od_0a() As String
        Get
            Return ResourceManager.GetString("txtFrez_wiekszy_od_0a", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGeneruje_plik() As String
        Get
            Return ResourceManager.GetString("txtGeneruje_plik", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGrubosc_markera() As String
        Get
            Return ResourceManager.GetString("txtGrubosc_markera", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_arkuszy() As String
        Get
            Return ResourceManager.GetString("txtIlosc_arkuszy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_markerow_w_osi_X() As String
        Get
            Return ResourceManager.GetString("txtIlosc_markerow_w_osi_X", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_skladek() As String
        Get
            Return ResourceManager.GetString("txtIlosc_skladek", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_stref() As String
        Get
            Return ResourceManager.GetString("txtIlosc_stref", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_stron_mniejsza_4() As String
        Get
            Return ResourceManager.GetString("txtIlosc_stron_mniejsza_4", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_stron_nieparzysta() As String
        Get
            Return ResourceManager.GetString("txtIlosc_stron_nieparzysta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_stron_niepodzielna_przez_4() As String
        Get
            Return ResourceManager.GetString("txtIlosc_stron_niepodzielna_przez_4", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_stron_w_dokumencie() As String
        Get
            Return ResourceManager.GetString("txtIlosc_stron_w_dokumencie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInformacja() As String
        Get
            Return ResourceManager.GetString("txtInformacja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInna_wartosc_12_w_C1() As String
        Get
            Return ResourceManager.GetString("txtInna_wartosc_12_w_C1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInna_wartosc_chwytu() As String
        Get
            Return ResourceManager.GetString("txtInna_wartosc_chwytu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInny_stan_przelacznika_Obrot1() As String
        Get
            Return ResourceManager.GetString("txtInny_stan_przelacznika_Obrot1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJ() As String
        Get
            Return ResourceManager.GetString("txtJ", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJest_uszkodzony1() As String
        Get
            Return ResourceManager.GetString("txtJest_uszkodzony1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJest_zabezpieczony_haslem() As String
        Get
            Return ResourceManager.GetString("txtJest_zabezpieczony_haslem", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJezeli_plik_poprawny() As String
        Get
            Return ResourceManager.GetString("txtJezeli_plik_poprawny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtK() As String
        Get
            Return ResourceManager.GetString("txtK", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtK_ANA() As String
        Get
            Return ResourceManager.GetString("txtK_ANA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtK_AOA() As String
        Get
            Return ResourceManager.GetString("txtK_AOA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtK_KP() As String
        Get
            Return ResourceManager.GetString("txtK_KP", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtK_SP() As String
        Get
            Return ResourceManager.GetString("txtK_SP", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKart_w_skladce() As String
        Get
            Return ResourceManager.GetString("txtKart_w_skladce", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKK_blad_fonty() As String
        Get
            Return ResourceManager.GetString("txtKK_blad_fonty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKK_blad_miesiace() As String
        Get
            Return ResourceManager.GetString("txtKK_blad_miesiace", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKK_blad_swieta() As String
        Get
            Return ResourceManager.GetString("txtKK_blad_swieta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKK_blad_tydzien() As String
        Get
            Return ResourceManager.GetString("txtKK_blad_tydzien", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKlejona_ANA() As String
        Get
            Return ResourceManager.GetString("txtKlejona_ANA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKlejona_ANA_kartki_powielone() As String
        Get
            Return ResourceManager.GetString("txtKlejona_ANA_kartki_powielone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKlejona_ANA_strony_powielone() As String
        Get
            Return ResourceManager.GetString("txtKlejona_ANA_strony_powielone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKlejona_AOA() As String
        Get
            Return ResourceManager.GetString("txtKlejona_AOA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolejno_zamiast_Stos() As String
        Get
            Return ResourceManager.GetString("txtKolejno_zamiast_Stos", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolejnosc_arkuszy() As String
        Get
            Return ResourceManager.GetString("txtKolejnosc_arkuszy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolor() As String
        Get
            Return ResourceManager.GetString("txtKolor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolor_kodu() As String
        Get
            Return ResourceManager.GetString("txtKolor_kodu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolor_liter() As String
        Get
            Return ResourceManager.GetString("txtKolor_liter", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolor_tekstu() As String
        Get
            Return ResourceManager.GetString("txtKolor_tekstu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolor_tla() As String
        Get
            Return ResourceManager.GetString("txtKolor_tla", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolumna() As String
        Get
            Return ResourceManager.GetString("txtKolumna", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolumnyWiersze_not_0() As String
        Get
            Return ResourceManager.GetString("txtKolumnyWiersze_not_0", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKomplet_Skrot() As String
        Get
            Return ResourceManager.GetString("txtKomplet_Skrot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKomunikat() As String
        Get
            Return ResourceManager.GetString("txtKomunikat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKomunikatParzysta() As String
        Get
            Return ResourceManager.GetString("txtKomunikatParzysta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKomunikatUchida() As String
        Get
            Return ResourceManager.GetString("txtKomunikatUchida", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKoniec_trial1() As String
        Get
            Return ResourceManager.GetString("txtKoniec_trial1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKoniec_trial2() As String
        Get
            Return ResourceManager.GetString("txtKoniec_trial2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKontrola_licencji() As String
        Get
            Return ResourceManager.GetString("txtKontrola_licencji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKontur() As String
        Get
            Return ResourceManager.GetString("txtKontur", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKontynuowac() As String
        Get
            Return ResourceManager.GetString("txtKontynuowac", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKreator() As String
        Get
            Return ResourceManager.GetString("txtKreator", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKreator_kalendarzy() As String
        Get
            Return ResourceManager.GetString("txtKreator_kalendarzy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKreator_podzialu_arkusza() As String
        Get
            Return ResourceManager.GetString("txtKreator_podzialu_arkusza", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKtora_umiescic() As String
        Get
            Return ResourceManager.GetString("txtKtora_umiescic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLaczenie_stron() As String
        Get
            Return ResourceManager.GetString("txtLaczenie_stron", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLadowanie_modulu_akcydensow() As String
        Get
            Return ResourceManager.GetString("txtLadowanie_modulu_akcydensow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLadowanie_modulu_ksiazek() As String
        Get
            Return ResourceManager.GetString("txtLadowanie_modulu_ksiazek", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicencja() As String
        Get
            Return ResourceManager.GetString("txtLicencja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicencjadla() As String
        Get
            Return ResourceManager.GetString("txtLicencjadla", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicencje_mozna_kupic() As String
        Get
            Return ResourceManager.GetString("txtLicencje_mozna_kupic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicencjobiorca() As String
        Get
            Return ResourceManager.GetString("txtLicencjobiorca", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLiczba_wynikowych_plikow() As String
        Get
            Return ResourceManager.GetString("txtLiczba_wynikowych_plikow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicznik_uruchomien() As String
        Get
            Return ResourceManager.GetString("txtLicznik_uruchomien", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMakieta_przykladowa() As String
        Get
            Return ResourceManager.GetString("txtMakieta_przykladowa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMaksymalna_liczba_arkuszy() As String
        Get
            Return ResourceManager.GetString("txtMaksymalna_liczba_arkuszy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMB() As String
        Get
            Return ResourceManager.GetString("txtMB", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMC() As String
        Get
            Return ResourceManager.GetString("txtMC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMimo_to_umiescic() As String
        Get
            Return ResourceManager.GetString("txtMimo_to_umiescic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMozesz_pominac_strone() As String
        Get
            Return ResourceManager.GetString("txtMozesz_pominac_strone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMozesz_uzyc() As String
        Get
            Return ResourceManager.GetString("txtMozesz_uzyc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNadpisacUzytkiZajete() As String
        Get
            Return ResourceManager.GetString("txtNadpisacUzytkiZajete", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNazwa_zajeta() As String
        Get
            Return ResourceManager.GetString("txtNazwa_zajeta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNetto() As String
        Get
            Return ResourceManager.GetString("txtNetto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie() As String
        Get
            Return ResourceManager.GetString("txtNie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_czysc_arkusza_OFF() As String
        Get
            Return ResourceManager.GetString("txtNie_czysc_arkusza_OFF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_czysc_arkusza_ON() As String
        Get
            Return ResourceManager.GetString("txtNie_czysc_arkusza_ON", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_czysc_arkuszy_OFF() As String
        Get
            Return ResourceManager.GetString("txtNie_czysc_arkuszy_OFF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_czysc_arkuszy_ON() As String
        Get
            Return ResourceManager.GetString("txtNie_czysc_arkuszy_ON", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_dodac_spadow_do_strony1() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_dodac_spadow_do_strony1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_odczytac_paska() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_odczytac_paska", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_poprawnie_zapisac_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_b() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_poprawnie_zapisac_pliku_b", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_c() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_poprawnie_zapisac_pliku_c", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_d() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_poprawnie_zapisac_pliku_d", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_poprawnie_zapisac_pliku_e() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_poprawnie_zapisac_pliku_e", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_usunac_pliku() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_usunac_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_utworzyc_folderu() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_utworzyc_folderu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_utworzyc_pliku() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_utworzyc_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_uzyskac_dostepu() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_uzyskac_dostepu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_zapisac_definicji_kolorow_dodatkowych() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_zapisac_definicji_kolorow_dodatkowych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_zapisac_papierow() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_zapisac_papierow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_zapisac_plyt() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_zapisac_plyt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_zapisac_ustawien() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_zapisac_ustawien", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_mozna_zapisac_ustawien_do_pliku() As String
        Get
            Return ResourceManager.GetString("txtNie_mozna_zapisac_ustawien_do_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNie_wszystkie_ujete() As String
        Get
            Return ResourceManager.GetString("txtNie_wszystkie_ujete", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNiedozwolona_sekwencja_znakow() As String
        Get
            Return ResourceManager.GetString("txtNiedozwolona_sekwencja_znakow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNiedozwolony_znak_w_definicji_zakresu() As String
        Get
            Return ResourceManager.GetString("txtNiedozwolony_znak_w_definicji_zakresu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNieistniejacePliki() As String
        Get
            Return ResourceManager.GetString("txtNieistniejacePliki", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNieparzysta() As String
        Get
            Return ResourceManager.GetString("txtNieparzysta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNieparzyste() As String
        Get
            Return ResourceManager.GetString("txtNieparzyste", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNiezarejestrowana() As String
        Get
            Return ResourceManager.GetString("txtNiezarejestrowana", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNiezgodnosc_wymiarow() As String
        Get
            Return ResourceManager.GetString("txtNiezgodnosc_wymiarow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNnawias() As String
        Get
            Return ResourceManager.GetString("txtNnawias", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNr() As String
        Get
            Return ResourceManager.GetString("txtNr", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNs() As String
        Get
            Return ResourceManager.GetString("txtNs", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNskladka() As String
        Get
            Return ResourceManager.GetString("txtNskladka", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOczko() As String
        Get
            Return ResourceManager.GetString("txtOczko", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOczkowator1() As String
        Get
            Return ResourceManager.GetString("txtOczkowator1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOczkowator2() As String
        Get
            Return ResourceManager.GetString("txtOczkowator2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdcien() As String
        Get
            Return ResourceManager.GetString("txtOdcien", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytany_rozmiar_netto() As String
        Get
            Return ResourceManager.GetString("txtOdczytany_rozmiar_netto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_definicji_kolorow_dodatkowych() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_definicji_kolorow_dodatkowych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_dociecia_TB() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_dociecia_TB", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_innych() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_innych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_marginesow() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_marginesow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_opisu() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_opisu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_paserow() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_paserow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_paskow() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_paskow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_redukcji() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_redukcji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_sygnatury() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_sygnatury", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_wycinki() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_wycinki", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_znacznika_krzyzowego() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_znacznika_krzyzowego", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_znacznikow_brutto() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_znacznikow_brutto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdczytywanie_ustawien_znacznikow_netto() As String
        Get
            Return ResourceManager.GetString("txtOdczytywanie_ustawien_znacznikow_netto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdleglosc_markerow_w_osi_X() As String
        Get
            Return ResourceManager.GetString("txtOdleglosc_markerow_w_osi_X", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdleglosc_markerow_w_osi_Y() As String
        Get
            Return ResourceManager.GetString("txtOdleglosc_markerow_w_osi_Y", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtodstępyGD() As String
        Get
            Return ResourceManager.GetString("txtodstępyGD", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtodstępyLP() As String
        Get
            Return ResourceManager.GetString("txtodstępyLP", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOdtwarzanie_brakujących_plików() As String
        Get
            Return ResourceManager.GetString("txtOdtwarzanie_brakujących_plików", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOpis_makiety() As String
        Get
            Return ResourceManager.GetString("txtOpis_makiety", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOryg() As String
        Get
            Return ResourceManager.GetString("txtOryg", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOstatni_arkusz_pelny() As String
        Get
            Return ResourceManager.GetString("txtOstatni_arkusz_pelny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOstrzezenie() As String
        Get
            Return ResourceManager.GetString("txtOstrzezenie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOstrzezenieWakat() As String
        Get
            Return ResourceManager.GetString("txtOstrzezenieWakat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOtworz() As String
        Get
            Return ResourceManager.GetString("txtOtworz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOtworz_folder() As String
        Get
            Return ResourceManager.GetString("txtOtworz_folder", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOtworz_folder_z_programem() As String
        Get
            Return ResourceManager.GetString("txtOtworz_folder_z_programem", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtP_N() As String
        Get
            Return ResourceManager.GetString("txtP_N", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPapier_C_czy_O() As String
        Get
            Return ResourceManager.GetString("txtPapier_C_czy_O", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPapier_istnieje() As String
        Get
            Return ResourceManager.GetString("txtPapier_istnieje", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtParzysta() As String
        Get
            Return ResourceManager.GetString("txtParzysta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtParzyste() As String
        Get
            Return ResourceManager.GetString("txtParzyste", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPDF_przetwarzany() As String
        Get
            Return ResourceManager.GetString("txtPDF_przetwarzany", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPionowa() As String
        Get
            Return ResourceManager.GetString("txtPionowa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik() As String
        Get
            Return ResourceManager.GetString("txtPlik", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_nie_Impozycjoner_33() As String
        Get
            Return ResourceManager.GetString("txtPlik_nie_Impozycjoner_33", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_txt() As String
        Get
            Return ResourceManager.GetString("txtPlik_txt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_txt_rekordow() As String
        Get
            Return ResourceManager.GetString("txtPlik_txt_rekordow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_z_nowszej_wersji() As String
        Get
            Return ResourceManager.GetString("txtPlik_z_nowszej_wersji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_zajety_inna_aplikacja() As String
        Get
            Return ResourceManager.GetString("txtPlik_zajety_inna_aplikacja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_ze_starszej_wersji1() As String
        Get
            Return ResourceManager.GetString("txtPlik_ze_starszej_wersji1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlik_ze_starszej_wersji2() As String
        Get
            Return ResourceManager.GetString("txtPlik_ze_starszej_wersji2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlikow() As String
        Get
            Return ResourceManager.GetString("txtPlikow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPloterownicaRozmiarPionowy() As String
        Get
            Return ResourceManager.GetString("txtPloterownicaRozmiarPionowy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPloterownicaTytul() As String
        Get
            Return ResourceManager.GetString("txtPloterownicaTytul", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPlyta_istnieje() As String
        Get
            Return ResourceManager.GetString("txtPlyta_istnieje", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPNG_przeplot1() As String
        Get
            Return ResourceManager.GetString("txtPNG_przeplot1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_inna_nazwa_pliku() As String
        Get
            Return ResourceManager.GetString("txtPodaj_inna_nazwa_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_nazwe_papieru() As String
        Get
            Return ResourceManager.GetString("txtPodaj_nazwe_papieru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_obrocenia() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_obrocenia", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_przetworzenia() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_przetworzenia", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_rozcinania() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_rozcinania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_scalenia() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_scalenia", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_skalowania() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_skalowania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_spadododawacz() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_spadododawacz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_numery_stron_do_wydzielenia() As String
        Get
            Return ResourceManager.GetString("txtPodaj_numery_stron_do_wydzielenia", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodaj_plik_do_spadododawacz() As String
        Get
            Return ResourceManager.GetString("txtPodaj_plik_do_spadododawacz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPodglad() As String
        Get
            Return ResourceManager.GetString("txtPodglad", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPokaz() As String
        Get
            Return ResourceManager.GetString("txtPokaz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPomin() As String
        Get
            Return ResourceManager.GetString("txtPomin", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPomin_strone() As String
        Get
            Return ResourceManager.GetString("txtPomin_strone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPomin_wczytywanie() As String
        Get
            Return ResourceManager.GetString("txtPomin_wczytywanie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPonow() As String
        Get
            Return ResourceManager.GetString("txtPonow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPozioma() As String
        Get
            Return ResourceManager.GetString("txtPozioma", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrawdopodobnie_only_read() As String
        Get
            Return ResourceManager.GetString("txtPrawdopodobnie_only_read", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrawdziwy() As String
        Get
            Return ResourceManager.GetString("txtPrawdziwy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProblem_Run1() As String
        Get
            Return ResourceManager.GetString("txtProblem_Run1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProblem_Run2() As String
        Get
            Return ResourceManager.GetString("txtProblem_Run2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProblem_z_wczytaniem1() As String
        Get
            Return ResourceManager.GetString("txtProblem_z_wczytaniem1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_nie_moze_polaczyc1() As String
        Get
            Return ResourceManager.GetString("txtProgram_nie_moze_polaczyc1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_nie_moze_umiescic() As String
        Get
            Return ResourceManager.GetString("txtProgram_nie_moze_umiescic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_nie_moze_umiescic_b() As String
        Get
            Return ResourceManager.GetString("txtProgram_nie_moze_umiescic_b", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_nie_moze_ustalic_rozmiaru() As String
        Get
            Return ResourceManager.GetString("txtProgram_nie_moze_ustalic_rozmiaru", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_nie_moze_wyswietlic_strony() As String
        Get
            Return ResourceManager.GetString("txtProgram_nie_moze_wyswietlic_strony", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_probuje_utworzyc_plik() As String
        Get
            Return ResourceManager.GetString("txtProgram_probuje_utworzyc_plik", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtProgram_probuje_utworzyc_plik_2() As String
        Get
            Return ResourceManager.GetString("txtProgram_probuje_utworzyc_plik_2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzekladka() As String
        Get
            Return ResourceManager.GetString("txtPrzekladka", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzerwac_dzialanie_modulu() As String
        Get
            Return ResourceManager.GetString("txtPrzerwac_dzialanie_modulu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzerwac_wczytywanie() As String
        Get
            Return ResourceManager.GetString("txtPrzerwac_wczytywanie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzerwac_wczytywanie2() As String
        Get
            Return ResourceManager.GetString("txtPrzerwac_wczytywanie2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzerwac_wykonywanie_impozycji() As String
        Get
            Return ResourceManager.GetString("txtPrzerwac_wykonywanie_impozycji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzerwanie_czastkowej() As String
        Get
            Return ResourceManager.GetString("txtPrzerwanie_czastkowej", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzerwij() As String
        Get
            Return ResourceManager.GetString("txtPrzerwij", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzy_ppi_min_10() As String
        Get
            Return ResourceManager.GetString("txtPrzy_ppi_min_10", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzy_ppi_w_pliku() As String
        Get
            Return ResourceManager.GetString("txtPrzy_ppi_w_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPytanie() As String
        Get
            Return ResourceManager.GetString("txtPytanie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPZ() As String
        Get
            Return ResourceManager.GetString("txtPZ", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtQR_1() As String
        Get
            Return ResourceManager.GetString("txtQR_1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtQR_2() As String
        Get
            Return ResourceManager.GetString("txtQR_2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtQR_3() As String
        Get
            Return ResourceManager.GetString("txtQR_3", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtR() As String
        Get
            Return ResourceManager.GetString("txtR", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRedukcja_szerokosci_modulu() As String
        Get
            Return ResourceManager.GetString("txtRedukcja_szerokosci_modulu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRok() As String
        Get
            Return ResourceManager.GetString("txtRok", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozcinacz_ilosc_czesci() As String
        Get
            Return ResourceManager.GetString("txtRozcinacz_ilosc_czesci", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozcinanie_bez_sensu() As String
        Get
            Return ResourceManager.GetString("txtRozcinanie_bez_sensu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozmiar_pierwszej_strony() As String
        Get
            Return ResourceManager.GetString("txtRozmiar_pierwszej_strony", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozmiar_pola_zadruku() As String
        Get
            Return ResourceManager.GetString("txtRozmiar_pola_zadruku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozmiary_strony() As String
        Get
            Return ResourceManager.GetString("txtRozmiary_strony", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozmiary_wynikowego_PDF() As String
        Get
            Return ResourceManager.GetString("txtRozmiary_wynikowego_PDF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtS() As String
        Get
            Return ResourceManager.GetString("txtS", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSchematyczny() As String
        Get
            Return ResourceManager.GetString("txtSchematyczny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSchowek_niedostepny() As String
        Get
            Return ResourceManager.GetString("txtSchowek_niedostepny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSiatka_centymetrowa() As String
        Get
            Return ResourceManager.GetString("txtSiatka_centymetrowa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSiatka_uzytkow() As String
        Get
            Return ResourceManager.GetString("txtSiatka_uzytkow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSkladka() As String
        Get
            Return ResourceManager.GetString("txtSkladka", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSpadDG_rozne_1() As String
        Get
            Return ResourceManager.GetString("txtSpadDG_rozne_1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSpadDG_rozne_2() As String
        Get
            Return ResourceManager.GetString("txtSpadDG_rozne_2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSpady() As String
        Get
            Return ResourceManager.GetString("txtSpady", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSprawdz_plik() As String
        Get
            Return ResourceManager.GetString("txtSprawdz_plik", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSprawdzam_strone() As String
        Get
            Return ResourceManager.GetString("txtSprawdzam_strone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSprawdzanie_licencji() As String
        Get
            Return ResourceManager.GetString("txtSprawdzanie_licencji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSproboj_podzielic_plik() As String
        Get
            Return ResourceManager.GetString("txtSproboj_podzielic_plik", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtStos_blad() As String
        Get
            Return ResourceManager.GetString("txtStos_blad", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtStron() As String
        Get
            Return ResourceManager.GetString("txtStron", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtStron_na_skladkach_niepelnych() As String
        Get
            Return ResourceManager.GetString("txtStron_na_skladkach_niepelnych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtStrona() As String
        Get
            Return ResourceManager.GetString("txtStrona", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtStrony() As String
        Get
            Return ResourceManager.GetString("txtStrony", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtStrony_z_pliku() As String
        Get
            Return ResourceManager.GetString("txtStrony_z_pliku", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSymbol_K() As String
        Get
            Return ResourceManager.GetString("txtSymbol_K", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSymbol_SK() As String
        Get
            Return ResourceManager.GetString("txtSymbol_SK", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSymbol_Z() As String
        Get
            Return ResourceManager.GetString("txtSymbol_Z", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSzerokosc() As String
        Get
            Return ResourceManager.GetString("txtSzerokosc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSzerokosc_strefy() As String
        Get
            Return ResourceManager.GetString("txtSzerokosc_strefy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSzerokosc_znacznika() As String
        Get
            Return ResourceManager.GetString("txtSzerokosc_znacznika", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSzyto_klejona() As String
        Get
            Return ResourceManager.GetString("txtSzyto_klejona", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTabela_stron_pusta() As String
        Get
            Return ResourceManager.GetString("txtTabela_stron_pusta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTak() As String
        Get
            Return ResourceManager.GetString("txtTak", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTasowacz_blad1() As String
        Get
            Return ResourceManager.GetString("txtTasowacz_blad1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTasowacz_blad2() As String
        Get
            Return ResourceManager.GetString("txtTasowacz_blad2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTen_plik_jest_w_wersji() As String
        Get
            Return ResourceManager.GetString("txtTen_plik_jest_w_wersji", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txttest() As String
        Get
            Return ResourceManager.GetString("txttest", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTrwa_konwertowanie_plikow() As String
        Get
            Return ResourceManager.GetString("txtTrwa_konwertowanie_plikow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTrwa_wczytywanie_makiet() As String
        Get
            Return ResourceManager.GetString("txtTrwa_wczytywanie_makiet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTrwa_wczytywanie_paskow() As String
        Get
            Return ResourceManager.GetString("txtTrwa_wczytywanie_paskow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTworzenie_folderu_na_pliki_tymczasowe() As String
        Get
            Return ResourceManager.GetString("txtTworzenie_folderu_na_pliki_tymczasowe", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTworzenie_pionowego_paska_kalibracyjnego() As String
        Get
            Return ResourceManager.GetString("txtTworzenie_pionowego_paska_kalibracyjnego", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTworzenie_poziomego_paska_kalibracyjnego() As String
        Get
            Return ResourceManager.GetString("txtTworzenie_poziomego_paska_kalibracyjnego", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTworzenie_przykladowego_paska_kontrolnego() As String
        Get
            Return ResourceManager.GetString("txtTworzenie_przykladowego_paska_kontrolnego", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTworzenie_przykladowej_makiety() As String
        Get
            Return ResourceManager.GetString("txtTworzenie_przykladowej_makiety", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTworzenie_znacznika_marki_bocznej() As String
        Get
            Return ResourceManager.GetString("txtTworzenie_znacznika_marki_bocznej", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTymczasowy() As String
        Get
            Return ResourceManager.GetString("txtTymczasowy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUaktualnij_program() As String
        Get
            Return ResourceManager.GetString("txtUaktualnij_program", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUkryj() As String
        Get
            Return ResourceManager.GetString("txtUkryj", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUstalanie_warunków_początkowych() As String
        Get
            Return ResourceManager.GetString("txtUstalanie_warunków_początkowych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUstalony_rozmiar_uzytka() As String
        Get
            Return ResourceManager.GetString("txtUstalony_rozmiar_uzytka", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUsun_wszystkie_wiersze_z_plikiem() As String
        Get
            Return ResourceManager.GetString("txtUsun_wszystkie_wiersze_z_plikiem", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUzytek() As String
        Get
            Return ResourceManager.GetString("txtUzytek", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUzytek_Skrot() As String
        Get
            Return ResourceManager.GetString("txtUzytek_Skrot", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUzytekWieloNaZwykly() As String
        Get
            Return ResourceManager.GetString("txtUzytekWieloNaZwykly", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUzytekZwyklyNaWielo() As String
        Get
            Return ResourceManager.GetString("txtUzytekZwyklyNaWielo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtW() As String
        Get
            Return ResourceManager.GetString("txtW", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtW_F() As String
        Get
            Return ResourceManager.GetString("txtW_F", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtwakat() As String
        Get
            Return ResourceManager.GetString("txtwakat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_definicji_papierow() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_definicji_papierow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_definicji_plyt() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_definicji_plyt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_makiet() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_makiet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_papierow() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_papierow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_paskow_kalibracyjnych() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_paskow_kalibracyjnych", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_plyt() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_plyt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWczytywanie_schematow_falcowania() As String
        Get
            Return ResourceManager.GetString("txtWczytywanie_schematow_falcowania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWiersz() As String
        Get
            Return ResourceManager.GetString("txtWiersz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWskaz_folder_z_bitmapami() As String
        Get
            Return ResourceManager.GetString("txtWskaz_folder_z_bitmapami", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWskaz_font() As String
        Get
            Return ResourceManager.GetString("txtWskaz_font", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWskaz_inny_folder() As String
        Get
            Return ResourceManager.GetString("txtWskaz_inny_folder", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWskaz_zmienne_tekstowe() As String
        Get
            Return ResourceManager.GetString("txtWskaz_zmienne_tekstowe", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWszystkich() As String
        Get
            Return ResourceManager.GetString("txtWszystkich", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_2_pliki() As String
        Get
            Return ResourceManager.GetString("txtWybierz_2_pliki", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_inny_plik() As String
        Get
            Return ResourceManager.GetString("txtWybierz_inny_plik", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_jeden_format() As String
        Get
            Return ResourceManager.GetString("txtWybierz_jeden_format", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_obracania() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_obracania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_przekladania() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_przekladania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_przetworzenia() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_przetworzenia", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_rozcinania() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_rozcinania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_skalowania() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_skalowania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_tasowania() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_tasowania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_do_wydzielania() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_do_wydzielania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_plik_przekladki() As String
        Get
            Return ResourceManager.GetString("txtWybierz_plik_przekladki", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWybierz_tylko_jeden_wiersz() As String
        Get
            Return ResourceManager.GetString("txtWybierz_tylko_jeden_wiersz", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWycinka_LK() As String
        Get
            Return ResourceManager.GetString("txtWycinka_LK", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWycinka_NW() As String
        Get
            Return ResourceManager.GetString("txtWycinka_NW", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWycinka_PK() As String
        Get
            Return ResourceManager.GetString("txtWycinka_PK", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWycinka_PW() As String
        Get
            Return ResourceManager.GetString("txtWycinka_PW", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWyczerpanie_zasobow() As String
        Get
            Return ResourceManager.GetString("txtWyczerpanie_zasobow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWydzielacz_blad1() As String
        Get
            Return ResourceManager.GetString("txtWydzielacz_blad1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWydzielacz_blad2() As String
        Get
            Return ResourceManager.GetString("txtWydzielacz_blad2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWykonaj_impozycje() As String
        Get
            Return ResourceManager.GetString("txtWykonaj_impozycje", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWykonajMontazNaArkuszu() As String
        Get
            Return ResourceManager.GetString("txtWykonajMontazNaArkuszu", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWykonanie_niemozliwe() As String
        Get
            Return ResourceManager.GetString("txtWykonanie_niemozliwe", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWymiary_markera() As String
        Get
            Return ResourceManager.GetString("txtWymiary_markera", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWymiary_poziome() As String
        Get
            Return ResourceManager.GetString("txtWymiary_poziome", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWyslijAnonimowo() As String
        Get
            Return ResourceManager.GetString("txtWyslijAnonimowo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWysokosc() As String
        Get
            Return ResourceManager.GetString("txtWysokosc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWysrodkuj_os_pozioma() As String
        Get
            Return ResourceManager.GetString("txtWysrodkuj_os_pozioma", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWystapil_blad1() As String
        Get
            Return ResourceManager.GetString("txtWystapil_blad1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWyzerowac_przesuniecia() As String
        Get
            Return ResourceManager.GetString("txtWyzerowac_przesuniecia", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZ() As String
        Get
            Return ResourceManager.GetString("txtZ", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZ_ANA() As String
        Get
            Return ResourceManager.GetString("txtZ_ANA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZ_AWA() As String
        Get
            Return ResourceManager.GetString("txtZ_AWA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZ_KP() As String
        Get
            Return ResourceManager.GetString("txtZ_KP", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZakoncz_kreator() As String
        Get
            Return ResourceManager.GetString("txtZakoncz_kreator", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZamiana_plikow() As String
        Get
            Return ResourceManager.GetString("txtZamiana_plikow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZamiana_plikow1() As String
        Get
            Return ResourceManager.GetString("txtZamiana_plikow1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZamien_na() As String
        Get
            Return ResourceManager.GetString("txtZamien_na", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZamien_wszystkie_wiersze_z_plikiem() As String
        Get
            Return ResourceManager.GetString("txtZamien_wszystkie_wiersze_z_plikiem", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZamknij() As String
        Get
            Return ResourceManager.GetString("txtZamknij", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZapisuje_strone() As String
        Get
            Return ResourceManager.GetString("txtZapisuje_strone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZeszytowa_ANA() As String
        Get
            Return ResourceManager.GetString("txtZeszytowa_ANA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZeszytowa_ANA_karty_powielone() As String
        Get
            Return ResourceManager.GetString("txtZeszytowa_ANA_karty_powielone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZeszytowa_AWA() As String
        Get
            Return ResourceManager.GetString("txtZeszytowa_AWA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZeszytowa_niemozliwa() As String
        Get
            Return ResourceManager.GetString("txtZeszytowa_niemozliwa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZly_rozmiar_makiety1() As String
        Get
            Return ResourceManager.GetString("txtZly_rozmiar_makiety1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZly_rozmiar_makiety2() As String
        Get
            Return ResourceManager.GetString("txtZly_rozmiar_makiety2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZly_rozmiar_makiety3() As String
        Get
            Return ResourceManager.GetString("txtZly_rozmiar_makiety3", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZly_rozmiar_strony_nr() As String
        Get
            Return ResourceManager.GetString("txtZly_rozmiar_strony_nr", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZmien_rdzen() As String
        Get
            Return ResourceManager.GetString("txtZmien_rdzen", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZostal_utworzony() As String
        Get
            Return ResourceManager.GetString("txtZostal_utworzony", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZwolnij_plik_iponow() As String
        Get
            Return ResourceManager.GetString("txtZwolnij_plik_iponow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtOK() As String
        Get
            Return ResourceManager.GetString("txtOK", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzycisk_OK_() As String
        Get
            Return ResourceManager.GetString("txtPrzycisk_OK_", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNacisnij_ESC() As String
        Get
            Return ResourceManager.GetString("txtNacisnij_ESC", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDodany() As String
        Get
            Return ResourceManager.GetString("txtDodany", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtZarejestrowany() As String
        Get
            Return ResourceManager.GetString("txtZarejestrowany", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSpacja() As String
        Get
            Return ResourceManager.GetString("txtSpacja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSpace() As String
        Get
            Return ResourceManager.GetString("txtSpace", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKoniecZdania() As String
        Get
            Return ResourceManager.GetString("txtKoniecZdania", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkuszy() As String
        Get
            Return ResourceManager.GetString("txtArkuszy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTytul() As String
        Get
            Return ResourceManager.GetString("txtTytul", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSkladka_M_Lewa_Lewa_Prawa() As String
        Get
            Return ResourceManager.GetString("txtSkladka_M_Lewa_Lewa_Prawa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSkladka_M_Lewa_Prawa_Prawa() As String
        Get
            Return ResourceManager.GetString("txtSkladka_M_Lewa_Prawa_Prawa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSkladka_M_Prawa_Prawa_Lewa() As String
        Get
            Return ResourceManager.GetString("txtSkladka_M_Prawa_Prawa_Lewa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzez_pionowy() As String
        Get
            Return ResourceManager.GetString("txtPrzez_pionowy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtPrzez_pionowy_w_mm() As String
        Get
            Return ResourceManager.GetString("txtPrzez_pionowy_w_mm", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAktualnyRozmiar() As String
        Get
            Return ResourceManager.GetString("txtAktualnyRozmiar", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUzytkiem_netto() As String
        Get
            Return ResourceManager.GetString("txtUzytkiem_netto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtUzytkiem_brutto() As String
        Get
            Return ResourceManager.GetString("txtUzytkiem_brutto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTintaCyan() As String
        Get
            Return ResourceManager.GetString("txtTintaCyan", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTintaMagenta() As String
        Get
            Return ResourceManager.GetString("txtTintaMagenta", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtTintaZolty() As String
        Get
            Return ResourceManager.GetString("txtTintaZolty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSkoroszyt() As String
        Get
            Return ResourceManager.GetString("txtSkoroszyt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNieGetUntouch() As String
        Get
            Return ResourceManager.GetString("txtNieGetUntouch", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNieDoTable() As String
        Get
            Return ResourceManager.GetString("txtNieDoTable", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFormatPDMZeszywanyPoZmianie() As String
        Get
            Return ResourceManager.GetString("txtFormatPDMZeszywanyPoZmianie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFormatPDMGrzebietowyPoZmianie() As String
        Get
            Return ResourceManager.GetString("txtFormatPDMGrzebietowyPoZmianie", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrugi_Nacisnij() As String
        Get
            Return ResourceManager.GetString("txtDrugi_Nacisnij", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtx() As String
        Get
            Return ResourceManager.GetString("txtx", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtmm() As String
        Get
            Return ResourceManager.GetString("txtmm", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtWiersz_() As String
        Get
            Return ResourceManager.GetString("txtWiersz_", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtSkladanka() As String
        Get
            Return ResourceManager.GetString("txtSkladanka", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkuszowa() As String
        Get
            Return ResourceManager.GetString("txtArkuszowa", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozszerzeniePDF() As String
        Get
            Return ResourceManager.GetString("txtRozszerzeniePDF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtRozmiar_TrimBoks() As String
        Get
            Return ResourceManager.GetString("txtRozmiar_TrimBoks", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKolory_suw001() As String
        Get
            Return ResourceManager.GetString("txtKolory_suw001", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIlosc_wierszy() As String
        Get
            Return ResourceManager.GetString("txtIlosc_wierszy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtELEMENT() As String
        Get
            Return ResourceManager.GetString("txtELEMENT", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArkusz_brutto() As String
        Get
            Return ResourceManager.GetString("txtArkusz_brutto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property send_to_jobMenager_Prinergy_auto() As String
        Get
            Return ResourceManager.GetString("send_to_jobMenager_Prinergy_auto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property send_to_jobMenager_Herkules3_auto() As String
        Get
            Return ResourceManager.GetString("send_to_jobMenager_Herkules3_auto", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property Error_() As String
        Get
            Return ResourceManager.GetString("Error_", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property Caption_okno() As String
        Get
            Return ResourceManager.GetString("Caption_okno", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImpozycja() As String
        Get
            Return ResourceManager.GetString("txtImpozycja", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModularny() As String
        Get
            Return ResourceManager.GetString("txtModularny", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNadruk() As String
        Get
            Return ResourceManager.GetString("txtNadruk", resourceCulture)
        End Get
    End Property
End Class
End Namespace
