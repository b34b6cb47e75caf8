Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="GarlaTo_WS_OptimaSoap", [Namespace]:="http://garlato.pl/wsdl/")>  _
Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each field here is a Private, per-instance System.Threading.SendOrPostCallback, a delegate
    ''' that takes one Object argument and returns nothing. None has an initializer, so each holds
    ''' Nothing until code inside the class stores a delegate in it. Because the fields are Private,
    ''' a derived class can neither read nor replace them. Any other Partial declaration of this
    ''' same class can, because all Partial parts compile into one type. The class derives from
    ''' SoapHttpClientProtocol, and its DebuggerStepThrough attribute makes the debugger step over
    ''' these members rather than into them.
    ''' </summary>
    Private JK_zepnij_dokumentyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Renaming one of these private fields is invisible outside the class, since nothing else can
    ''' name it. Other code binds to the Public events further down with AddHandler or Handles, so
    ''' renaming an event breaks callers. Renaming a field only has to stay consistent inside the
    ''' class.
    ''' </summary>
    Private JK_operator_dodajOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Option Strict is Off for the file. So when a method is assigned to one of these fields with
    ''' AddressOf, relaxed delegate conversion accepts a method whose single parameter is narrower
    ''' than Object. Such a mismatch shows up only at run time, as a cast failure when the delegate
    ''' is invoked with an argument of another type. A method with no parameters at all is also
    ''' accepted for this delegate type.
    ''' </summary>
    Private JK_operator_zablokujOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_operator_odblokujOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The fields are instance members and not Shared, so two clients created side by side each
    ''' hold their own callbacks. Shared code cannot reach any of them without going through a
    ''' particular client object.
    ''' </summary>
    Private JK_dodaj_firmeOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' An unassigned field costs one reference slot per client, and no delegate object exists for
    ''' an operation until something is stored in its field. Declaring a field for every operation
    ''' therefore allocates no delegates when the client is constructed.
    ''' </summary>
    Private JK_wykonaj_kopie_firmyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_przywroc_kopie_firmyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_pieczatke_firmyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The dodaj, edytuj and usun stems for kategorie are three independent fields. Nothing in
    ''' these declarations links them or fixes an order among them. Any sequence a caller needs,
    ''' such as one operation finishing before the next starts, must be arranged by that caller.
    ''' </summary>
    Private JK_dodaj_kategorieOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_kategorieOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_kategorieOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_kontrahentaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The JSON variant of an operation has its own callback field and its own Completed event.
    ''' A handler attached to the plain operation's event is not told when the JSON variant
    ''' finishes, and the reverse holds too. The same applies to every JSON_ pair in this class.
    ''' </summary>
    Private JK_JSON_dodaj_kontrahentaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' For the kontrahenta stems, only dodaj has a JSON_ counterpart among these fields; usun and
    ''' edytuj have one field each. Code written around the JSON add cannot assume a JSON form of
    ''' the delete or edit exists here.
    ''' </summary>
    Private JK_usun_kontrahentaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_kontrahentaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' For liste_plac, usun is declared before dodaj, as for pracownika just above. Field
    ''' declaration order carries no meaning in Visual Basic, so a new field can go anywhere in the
    ''' class body without changing behaviour.
    ''' </summary>
    Private JK_usun_liste_placOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_liste_placOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_liste_placOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_kwote_deklaracji_PIT36OperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_kwote_deklaracji_PIT36OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Searching by stem, for example JK_dodaj_umowe_C_P, finds the field, the event, the handler
    ''' type and anything else built from it in one pass. Searching by the full field name finds the
    ''' field alone. The underscores between C and P are part of the stem.
    ''' </summary>
    Private JK_dodaj_umowe_C_POperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_umowe_C_POperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_umowe_C_POperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_nieobecnoscOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_nieobecnoscOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_nieobecnoscOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_ksieguj_liste_plac_do_KPiROperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The stem dodaj_dodatki_per_pracownik uses a different word form from
    ''' edytuj_dodatek_per_pracownik and usun_dodatek_per_pracownik. Code that builds member names
    ''' from a shared stem cannot derive one of these from another by swapping the verb prefix.
    ''' Late-bound calls by name, which Option Strict Off allows, are one such case.
    ''' </summary>
    Private JK_dodaj_dodatki_per_pracownikOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_dodatek_per_pracownikOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_dodatek_per_pracownikOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_przelicz_limity_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_limit_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_limit_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_limit_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The srodek_trwaly stems have dodaj, edytuj and usun fields plus the generuj_AM field below,
    ''' each separate. One operation's callback can therefore be set or replaced without touching
    ''' the others.
    ''' </summary>
    Private JK_dodaj_srodek_trwalyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_srodek_trwalyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_srodek_trwalyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_generuj_AM_srodek_trwalyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Visual Basic names are case-insensitive. The capital K here and the lower-case k on
    ''' other ksieguj members does not tell members apart in this language. A new member whose
    ''' name differs from an existing one only by case would clash with it. XML element names in
    ''' the SOAP messages are case-sensitive, so the capitalization the service expects must be
    ''' kept as it stands.
    ''' </summary>
    Private JK_Ksieguj_AM_srodek_trwaly_do_KPiROperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' srodek_transportu has the same dodaj, edytuj and usun triple, and forme_platnosci, raport_KB
    ''' and rejestr_KB follow with the same triple. Each triple is three fields, never one shared
    ''' field keyed by the verb.
    ''' </summary>
    Private JK_dodaj_srodek_transportuOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_srodek_transportuOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_srodek_transportuOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_forme_platnosciOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_forme_platnosciOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_forme_platnosciOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_raport_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_raport_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_raport_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_rejestr_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_rejestr_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_rejestr_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' rachunek_KNT has a dodaj field and a JSON_dodaj field, and no edytuj or usun field among
    ''' these declarations.
    ''' </summary>
    Private JK_dodaj_rachunek_KNTOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_dodaj_rachunek_KNTOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_zapis_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_edytuj_zapis_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_zapis_KBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_Ksieguj_dokument_do_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The dokumentHA stems have no underscore between dokument and HA, while ksieguj_HA_do_KH
    ''' below does separate HA. A text search for dokument_HA therefore misses these two fields and
    ''' their events.
    ''' </summary>
    Private JK_dodaj_dokumentHAOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_dokumentHAOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_ksieguj_HA_do_KHOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Wydruk_Generuj and Wydruk_Spis start with capitals after JK_, as do Sprawdz_Cron and
    ''' Deklaracja_Zablokuj further on. The compiler ignores case when resolving names, but a
    ''' case-sensitive text search must match these spellings.
    ''' </summary>
    Private JK_Wydruk_GenerujOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_Wydruk_SpisOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_Sprawdz_CronOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' zapis_VAT has dodaj, JSON_dodaj and usun fields and no edytuj field. zapis_ED, zapis_KPiR
    ''' and dekret_KH below each have only dodaj and usun.
    ''' </summary>
    Private JK_dodaj_zapis_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_dodaj_zapis_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_zapis_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_ksieguj_VAT_do_KHOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_ksieguj_VAT_do_KPiROperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_zapis_EDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_zapis_EDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_zapis_KPiROperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_zapis_KPiROperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_dodaj_dekret_KHOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_dekret_KHOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_przelicz_Zestawienie_KHOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_Deklaracja_ZablokujOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_generuj_deklaracjeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_generuj_deklaracje_per_pracownikOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' usun_deklaracje and usun_deklaracje_rokmiesiac are two unrelated members as far as the
    ''' language is concerned. Sharing leading text gives them no link, so a value stored in one
    ''' field leaves the other untouched.
    ''' </summary>
    Private JK_usun_deklaracjeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_usun_deklaracje_rokmiesiacOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_bazOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' JK_Login, JK_JSON_Login and JK_Logout each have their own field. Storing or replacing the
    ''' callback of one leaves the other two unchanged.
    ''' </summary>
    Private JK_LoginOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This field and the plain login field are separate, so an asynchronous JSON login and an
    ''' asynchronous plain login complete through different callbacks.
    ''' </summary>
    Private JK_JSON_LoginOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_LogoutOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' czas_serwera and Licencja follow the same one-field-per-stem pattern, with no pagination or
    ''' JSON_ forms among these fields.
    ''' </summary>
    Private JK_czas_serweraOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_LicencjaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Pagination and non-pagination forms of the same list are distinct operations, each with
    ''' its own field and event. For example, the contractor list has both forms, and the
    ''' category list also has a JSON pagination form. Subscribing to one form never reports the
    ''' others.
    ''' </summary>
    Private JK_pobierz_liste_kategorii_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_stawek_VAT_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_urzedow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_form_platnosci_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_pieczatke_firmyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_rejestrow_KB_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_raportow_KB_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_zapisow_KB_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_bankow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_kontrahentow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_pobierz_liste_kategorii_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_kontrahentowOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_pobierz_liste_kontrahentowOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' dokumentow has a pagination field and a plain field, and zapisy_KPiR right after has the
    ''' same pair. Each form of a list has its own callback, never one field with a flag that
    ''' chooses the form.
    ''' </summary>
    Private JK_pobierz_liste_dokumentow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_dokumentowOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_elementy_dokumentuOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_zapisy_KPiR_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_zapisy_KPiROperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' rejestr_VAT is the list with four fields: pagination, JSON_ pagination, plain and JSON_
    ''' plain. All of them share one delegate type, SendOrPostCallback. Storing a callback in the
    ''' wrong one of the four therefore gives no compile error.
    ''' </summary>
    Private JK_pobierz_liste_rejestr_VAT_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_pobierz_liste_rejestr_VAT_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_rejestr_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_pobierz_liste_rejestr_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' elementy_dokumentu_rejestr_VAT has a plain field, a JSON_ field and a metoda_kasowa field.
    ''' The metoda_kasowa stem is a separate member with its own callback, not a form that shares
    ''' the other two.
    ''' </summary>
    Private JK_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_JSON_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' VAT7 and VAT_7_UE differ by an underscore between VAT and 7, and VAT_UE has no 7 at all.
    ''' Each is its own stem, so a name typed with or without that underscore refers to a different
    ''' member or to none.
    ''' </summary>
    Private JK_pobierz_liste_deklaracji_VAT7_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_deklaracji_VAT_UE_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_deklaracji_VAT_7_UE_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_pracownikow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_pracownikowOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_etaty_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_etaty_pracownika_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_list_plac_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_list_placOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_wyplat_pracownikowOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_elementy_wyplaty_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_nieobecnosci_pracownikow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_umow_pracownikow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_umow_pracownikowOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_typow_wyplatOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_typow_wyplat_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_typow_nieobecnosci_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_tytulow_ubezpieczenia_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_tytulow_wyrejestrowania_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_tytulow_umow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_symboli_list_plac_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The deklaracji list stems form their own group: liste, elementy, JOIN_elementy and
    ''' elementy_wydruku. All four are pagination forms, each a separate field.
    ''' </summary>
    Private JK_pobierz_liste_deklaracji_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_elementy_deklaracji_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_deklaracji_JOIN_elementy_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_elementy_wydruku_deklaracji_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_limitow_nieobecnosci_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_limitow_pracownika_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' pobierz_daty_limitow_pracownika is the only limitow stem here without a pagination suffix.
    ''' The two liste_limitow stems around it are pagination forms.
    ''' </summary>
    Private JK_pobierz_daty_limitow_pracownikaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_przyczyn_zwolnienia_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_skladki_firma_ZUSOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_deklaracji_PIT4_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_deklaracji_PIT8_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_dodatkow_per_pracownik_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' JK_pobierz_Last_DkN_DkNID has no pagination or JSON_ form among these fields.
    ''' </summary>
    Private JK_pobierz_Last_DkN_DkNIDOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' srodkow_trwalych, dokumentow_srodka_trwalego and wyposazenia each have a pagination field
    ''' and a plain field, declared one after the other.
    ''' </summary>
    Private JK_pobierz_liste_srodkow_trwalych_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_srodkow_trwalychOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_dokumentow_srodka_trwalego_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_dokumentow_srodka_trwalegoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_wyposazenia_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_wyposazeniaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The kst, miejsc_uzytkowania_ST, grup_ST and srodkow_transportu list stems have pagination
    ''' fields only.
    ''' </summary>
    Private JK_pobierz_liste_kst_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_miejsc_uzytkowania_ST_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_grup_ST_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_srodkow_transportu_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_shematow_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The four kh list stems, kont, okresow_obrachunkowych, obrotow and zapisow, have pagination
    ''' fields only. Their lower-case kh differs from the upper-case KH in stems such as dekret_KH,
    ''' so a case-sensitive text search for KH skips these four.
    ''' </summary>
    Private JK_pobierz_liste_kont_kh_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_okresow_obrachunkowych_kh_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    Private JK_pobierz_liste_obrotow_kh_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the last of the callback fields. The compiler checks no link between a field and its
    ''' event, so a field whose event is absent, or an event whose field is absent, still compiles.
    ''' </summary>
    Private JK_pobierz_liste_zapisow_kh_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' A per-instance Boolean that starts False for every new client. Two client objects never
    ''' share its value.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Every event, its field above and its handler type share one name stem, with
    ''' OperationCompleted, Completed and CompletedEventHandler appended. Keep all three in step
    ''' when adding or renaming an operation. The events are Public, so a form can attach
    ''' handlers with AddHandler, or declare the client WithEvents and use Handles clauses. Only
    ''' code inside this class can raise these events; a derived class cannot. Raising an event
    ''' with no handlers attached does nothing, so an asynchronous call whose event nobody
    ''' handles ends without the caller seeing its result. Handlers run in the order they were
    ''' attached. If one throws, the handlers after it do not run. Attaching the same handler
    ''' twice makes it run twice, and one RemoveHandler removes only one of the two. An event
    ''' keeps a strong reference to each handler's target. A form subscribed to a client that
    ''' outlives it stays in memory until its handlers are removed.
    ''' </summary>
    Public Event JK_zepnij_dokumentyCompleted As JK_zepnij_dokumentyCompletedEventHandler
    
    ''' <summary>
    ''' For every event, Visual Basic declares a hidden private field named after the event with
    ''' Event appended, here JK_operator_dodajCompletedEvent, which holds the attached handlers. A
    ''' new member with that exact name would clash with the hidden field and fail to compile.
    ''' </summary>
    Public Event JK_operator_dodajCompleted As JK_operator_dodajCompletedEventHandler
    
    ''' <summary>
    ''' Declaring an event with As and a delegate type makes Visual Basic use that type instead of
    ''' generating a delegate for the event. Every handler attached to it must be compatible with
    ''' that type. Changing the type's parameters changes what every subscriber of the event must
    ''' accept.
    ''' </summary>
    Public Event JK_operator_zablokujCompleted As JK_operator_zablokujCompletedEventHandler
    
    Public Event JK_operator_odblokujCompleted As JK_operator_odblokujCompletedEventHandler
    
    Public Event JK_dodaj_firmeCompleted As JK_dodaj_firmeCompletedEventHandler
    
    Public Event JK_wykonaj_kopie_firmyCompleted As JK_wykonaj_kopie_firmyCompletedEventHandler
    
    Public Event JK_przywroc_kopie_firmyCompleted As JK_przywroc_kopie_firmyCompletedEventHandler
    
    Public Event JK_edytuj_pieczatke_firmyCompleted As JK_edytuj_pieczatke_firmyCompletedEventHandler
    
    Public Event JK_dodaj_kategorieCompleted As JK_dodaj_kategorieCompletedEventHandler
    
    Public Event JK_edytuj_kategorieCompleted As JK_edytuj_kategorieCompletedEventHandler
    
    Public Event JK_usun_kategorieCompleted As JK_usun_kategorieCompletedEventHandler
    
    Public Event JK_dodaj_kontrahentaCompleted As JK_dodaj_kontrahentaCompletedEventHandler
    
    Public Event JK_JSON_dodaj_kontrahentaCompleted As JK_JSON_dodaj_kontrahentaCompletedEventHandler
    
    Public Event JK_usun_kontrahentaCompleted As JK_usun_kontrahentaCompletedEventHandler
    
    Public Event JK_edytuj_kontrahentaCompleted As JK_edytuj_kontrahentaCompletedEventHandler
    
    Public Event JK_usun_pracownikaCompleted As JK_usun_pracownikaCompletedEventHandler
    
    Public Event JK_dodaj_pracownikaCompleted As JK_dodaj_pracownikaCompletedEventHandler
    
    Public Event JK_edytuj_pracownikaCompleted As JK_edytuj_pracownikaCompletedEventHandler
    
    Public Event JK_usun_liste_placCompleted As JK_usun_liste_placCompletedEventHandler
    
    Public Event JK_dodaj_liste_placCompleted As JK_dodaj_liste_placCompletedEventHandler
    
    Public Event JK_edytuj_liste_placCompleted As JK_edytuj_liste_placCompletedEventHandler
    
    Public Event JK_dodaj_kwote_deklaracji_PIT36Completed As JK_dodaj_kwote_deklaracji_PIT36CompletedEventHandler
    
    Public Event JK_usun_kwote_deklaracji_PIT36Completed As JK_usun_kwote_deklaracji_PIT36CompletedEventHandler
    
    Public Event JK_dodaj_umowe_C_PCompleted As JK_dodaj_umowe_C_PCompletedEventHandler
    
    Public Event JK_edytuj_umowe_C_PCompleted As JK_edytuj_umowe_C_PCompletedEventHandler
    
    Public Event JK_usun_umowe_C_PCompleted As JK_usun_umowe_C_PCompletedEventHandler
    
    Public Event JK_dodaj_nieobecnoscCompleted As JK_dodaj_nieobecnoscCompletedEventHandler
    
    Public Event JK_usun_nieobecnoscCompleted As JK_usun_nieobecnoscCompletedEventHandler
    
    Public Event JK_edytuj_nieobecnoscCompleted As JK_edytuj_nieobecnoscCompletedEventHandler
    
    ''' <summary>
    ''' For a client declared WithEvents and handled with Handles clauses, the subscription goes
    ''' through the variable. Assigning a new client to that variable detaches the Handles methods
    ''' from the old client and attaches them to the new one. Assigning Nothing detaches them.
    ''' </summary>
    Public Event JK_ksieguj_liste_plac_do_KPiRCompleted As JK_ksieguj_liste_plac_do_KPiRCompletedEventHandler
    
    Public Event JK_dodaj_dodatki_per_pracownikCompleted As JK_dodaj_dodatki_per_pracownikCompletedEventHandler
    
    Public Event JK_edytuj_dodatek_per_pracownikCompleted As JK_edytuj_dodatek_per_pracownikCompletedEventHandler
    
    Public Event JK_usun_dodatek_per_pracownikCompleted As JK_usun_dodatek_per_pracownikCompletedEventHandler
    
    Public Event JK_przelicz_limity_pracownikaCompleted As JK_przelicz_limity_pracownikaCompletedEventHandler
    
    Public Event JK_dodaj_limit_pracownikaCompleted As JK_dodaj_limit_pracownikaCompletedEventHandler
    
    Public Event JK_usun_limit_pracownikaCompleted As JK_usun_limit_pracownikaCompletedEventHandler
    
    Public Event JK_edytuj_limit_pracownikaCompleted As JK_edytuj_limit_pracownikaCompletedEventHandler
    
    ''' <summary>
    ''' One method can handle several of these events through a single Handles clause that lists
    ''' them separated by commas, for example the dodaj, edytuj and usun events of srodek_trwaly.
    ''' Its parameters must be compatible with each of their handler types.
    ''' </summary>
    Public Event JK_dodaj_srodek_trwalyCompleted As JK_dodaj_srodek_trwalyCompletedEventHandler
    
    Public Event JK_edytuj_srodek_trwalyCompleted As JK_edytuj_srodek_trwalyCompletedEventHandler
    
    Public Event JK_usun_srodek_trwalyCompleted As JK_usun_srodek_trwalyCompletedEventHandler
    
    Public Event JK_generuj_AM_srodek_trwalyCompleted As JK_generuj_AM_srodek_trwalyCompletedEventHandler
    
    Public Event JK_Ksieguj_AM_srodek_trwaly_do_KPiRCompleted As JK_Ksieguj_AM_srodek_trwaly_do_KPiRCompletedEventHandler
    
    Public Event JK_dodaj_srodek_transportuCompleted As JK_dodaj_srodek_transportuCompletedEventHandler
    
    Public Event JK_edytuj_srodek_transportuCompleted As JK_edytuj_srodek_transportuCompletedEventHandler
    
    Public Event JK_usun_srodek_transportuCompleted As JK_usun_srodek_transportuCompletedEventHandler
    
    Public Event JK_dodaj_forme_platnosciCompleted As JK_dodaj_forme_platnosciCompletedEventHandler
    
    Public Event JK_edytuj_forme_platnosciCompleted As JK_edytuj_forme_platnosciCompletedEventHandler
    
    Public Event JK_usun_forme_platnosciCompleted As JK_usun_forme_platnosciCompletedEventHandler
    
    Public Event JK_dodaj_raport_KBCompleted As JK_dodaj_raport_KBCompletedEventHandler
    
    Public Event JK_edytuj_raport_KBCompleted As JK_edytuj_raport_KBCompletedEventHandler
    
    Public Event JK_usun_raport_KBCompleted As JK_usun_raport_KBCompletedEventHandler
    
    Public Event JK_dodaj_rejestr_KBCompleted As JK_dodaj_rejestr_KBCompletedEventHandler
    
    Public Event JK_edytuj_rejestr_KBCompleted As JK_edytuj_rejestr_KBCompletedEventHandler
    
    Public Event JK_usun_rejestr_KBCompleted As JK_usun_rejestr_KBCompletedEventHandler
    
    Public Event JK_dodaj_rachunek_KNTCompleted As JK_dodaj_rachunek_KNTCompletedEventHandler
    
    ''' <summary>
    ''' RemoveHandler removes a handler only if it matches one already attached. Writing the same
    ''' lambda again in RemoveHandler builds a new delegate that matches nothing, so the original
    ''' stays attached. Store the delegate in a variable and pass that variable to both AddHandler
    ''' and RemoveHandler.
    ''' </summary>
    Public Event JK_JSON_dodaj_rachunek_KNTCompleted As JK_JSON_dodaj_rachunek_KNTCompletedEventHandler
    
    Public Event JK_dodaj_zapis_KBCompleted As JK_dodaj_zapis_KBCompletedEventHandler
    
    Public Event JK_edytuj_zapis_KBCompleted As JK_edytuj_zapis_KBCompletedEventHandler
    
    Public Event JK_usun_zapis_KBCompleted As JK_usun_zapis_KBCompletedEventHandler
    
    Public Event JK_Ksieguj_dokument_do_VATCompleted As JK_Ksieguj_dokument_do_VATCompletedEventHandler
    
    Public Event JK_dodaj_dokumentHACompleted As JK_dodaj_dokumentHACompletedEventHandler
    
    Public Event JK_usun_dokumentHACompleted As JK_usun_dokumentHACompletedEventHandler
    
    Public Event JK_ksieguj_HA_do_KHCompleted As JK_ksieguj_HA_do_KHCompletedEventHandler
    
    Public Event JK_Wydruk_GenerujCompleted As JK_Wydruk_GenerujCompletedEventHandler
    
    Public Event JK_Wydruk_SpisCompleted As JK_Wydruk_SpisCompletedEventHandler
    
    ''' <summary>
    ''' RemoveHandler for a handler that was never attached leaves the handler list as it was and
    ''' raises no error. AddHandler with a delegate that is Nothing does the same.
    ''' </summary>
    Public Event JK_Sprawdz_CronCompleted As JK_Sprawdz_CronCompletedEventHandler
    
    Public Event JK_dodaj_zapis_VATCompleted As JK_dodaj_zapis_VATCompletedEventHandler
    
    Public Event JK_JSON_dodaj_zapis_VATCompleted As JK_JSON_dodaj_zapis_VATCompletedEventHandler
    
    Public Event JK_usun_zapis_VATCompleted As JK_usun_zapis_VATCompletedEventHandler
    
    Public Event JK_ksieguj_VAT_do_KHCompleted As JK_ksieguj_VAT_do_KHCompletedEventHandler
    
    Public Event JK_ksieguj_VAT_do_KPiRCompleted As JK_ksieguj_VAT_do_KPiRCompletedEventHandler
    
    Public Event JK_dodaj_zapis_EDCompleted As JK_dodaj_zapis_EDCompletedEventHandler
    
    Public Event JK_usun_zapis_EDCompleted As JK_usun_zapis_EDCompletedEventHandler
    
    Public Event JK_dodaj_zapis_KPiRCompleted As JK_dodaj_zapis_KPiRCompletedEventHandler
    
    Public Event JK_usun_zapis_KPiRCompleted As JK_usun_zapis_KPiRCompletedEventHandler
    
    Public Event JK_dodaj_dekret_KHCompleted As JK_dodaj_dekret_KHCompletedEventHandler
    
    Public Event JK_usun_dekret_KHCompleted As JK_usun_dekret_KHCompletedEventHandler
    
    Public Event JK_przelicz_Zestawienie_KHCompleted As JK_przelicz_Zestawienie_KHCompletedEventHandler
    
    Public Event JK_Deklaracja_ZablokujCompleted As JK_Deklaracja_ZablokujCompletedEventHandler
    
    Public Event JK_generuj_deklaracjeCompleted As JK_generuj_deklaracjeCompletedEventHandler
    
    Public Event JK_generuj_deklaracje_per_pracownikCompleted As JK_generuj_deklaracje_per_pracownikCompletedEventHandler
    
    Public Event JK_usun_deklaracjeCompleted As JK_usun_deklaracjeCompletedEventHandler
    
    Public Event JK_usun_deklaracje_rokmiesiacCompleted As JK_usun_deklaracje_rokmiesiacCompletedEventHandler
    
    ''' <summary>
    ''' RaiseEvent is allowed anywhere inside the declaring type, so code in any Partial part of
    ''' this class can raise these events.
    ''' </summary>
    Public Event JK_pobierz_liste_bazCompleted As JK_pobierz_liste_bazCompletedEventHandler
    
    ''' <summary>
    ''' A Handles clause names both the variable and the event, such as client.JK_LoginCompleted.
    ''' The event name in it is matched without regard to case, like all Visual Basic names.
    ''' </summary>
    Public Event JK_LoginCompleted As JK_LoginCompletedEventHandler
    
    ''' <summary>
    ''' This event is separate from LoginCompleted. Code that starts the JSON login
    ''' asynchronously must handle this event; a handler on LoginCompleted will not hear about
    ''' it.
    ''' </summary>
    Public Event JK_JSON_LoginCompleted As JK_JSON_LoginCompletedEventHandler
    
    Public Event JK_LogoutCompleted As JK_LogoutCompletedEventHandler
    
    Public Event JK_czas_serweraCompleted As JK_czas_serweraCompletedEventHandler
    
    Public Event JK_LicencjaCompleted As JK_LicencjaCompletedEventHandler
    
    ''' <summary>
    ''' Events are instance members, so a handler attached to one client hears only that client's
    ''' raises. A second client object, even one of the same class in the same form, needs handlers
    ''' of its own.
    ''' </summary>
    Public Event JK_pobierz_liste_kategorii_paginationCompleted As JK_pobierz_liste_kategorii_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_stawek_VAT_paginationCompleted As JK_pobierz_liste_stawek_VAT_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_urzedow_paginationCompleted As JK_pobierz_liste_urzedow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_form_platnosci_paginationCompleted As JK_pobierz_liste_form_platnosci_paginationCompletedEventHandler
    
    Public Event JK_pobierz_pieczatke_firmyCompleted As JK_pobierz_pieczatke_firmyCompletedEventHandler
    
    Public Event JK_pobierz_liste_rejestrow_KB_paginationCompleted As JK_pobierz_liste_rejestrow_KB_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_raportow_KB_paginationCompleted As JK_pobierz_liste_raportow_KB_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_zapisow_KB_paginationCompleted As JK_pobierz_liste_zapisow_KB_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_bankow_paginationCompleted As JK_pobierz_liste_bankow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_kontrahentow_paginationCompleted As JK_pobierz_liste_kontrahentow_paginationCompletedEventHandler
    
    Public Event JK_JSON_pobierz_liste_kategorii_paginationCompleted As JK_JSON_pobierz_liste_kategorii_paginationCompletedEventHandler
    
    ''' <summary>
    ''' The plain kontrahentow event is a different member from the JSON_ event just after it, and
    ''' both are distinct from the pagination event above. A form that shows results from several of
    ''' them needs a handler on each form of the list it uses.
    ''' </summary>
    Public Event JK_pobierz_liste_kontrahentowCompleted As JK_pobierz_liste_kontrahentowCompletedEventHandler
    
    Public Event JK_JSON_pobierz_liste_kontrahentowCompleted As JK_JSON_pobierz_liste_kontrahentowCompletedEventHandler
    
    Public Event JK_pobierz_liste_dokumentow_paginationCompleted As JK_pobierz_liste_dokumentow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_dokumentowCompleted As JK_pobierz_liste_dokumentowCompletedEventHandler
    
    Public Event JK_pobierz_elementy_dokumentuCompleted As JK_pobierz_elementy_dokumentuCompletedEventHandler
    
    Public Event JK_pobierz_zapisy_KPiR_paginationCompleted As JK_pobierz_zapisy_KPiR_paginationCompletedEventHandler
    
    Public Event JK_pobierz_zapisy_KPiRCompleted As JK_pobierz_zapisy_KPiRCompletedEventHandler
    
    Public Event JK_pobierz_liste_rejestr_VAT_paginationCompleted As JK_pobierz_liste_rejestr_VAT_paginationCompletedEventHandler
    
    Public Event JK_JSON_pobierz_liste_rejestr_VAT_paginationCompleted As JK_JSON_pobierz_liste_rejestr_VAT_paginationCompletedEventHandler
    
    ''' <summary>
    ''' The four rejestr_VAT events mirror the four rejestr_VAT fields. Unlike the fields, each
    ''' event has its own named delegate type. Attaching a handler to the wrong one of the four is
    ''' caught by the compiler only when the handler's parameters do not fit that event's type.
    ''' </summary>
    Public Event JK_pobierz_liste_rejestr_VATCompleted As JK_pobierz_liste_rejestr_VATCompletedEventHandler
    
    Public Event JK_JSON_pobierz_liste_rejestr_VATCompleted As JK_JSON_pobierz_liste_rejestr_VATCompletedEventHandler
    
    Public Event JK_pobierz_elementy_dokumentu_rejestr_VATCompleted As JK_pobierz_elementy_dokumentu_rejestr_VATCompletedEventHandler
    
    Public Event JK_JSON_pobierz_elementy_dokumentu_rejestr_VATCompleted As JK_JSON_pobierz_elementy_dokumentu_rejestr_VATCompletedEventHandler
    
    Public Event JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaCompleted As JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaCompletedEventHandler
    
    ''' <summary>
    ''' The VAT7, VAT_UE and VAT_7_UE events differ in name by the same underscores and digits as
    ''' their fields. A Handles clause or AddHandler that misspells one of them fails to compile,
    ''' because the event must exist under that exact stem.
    ''' </summary>
    Public Event JK_pobierz_liste_deklaracji_VAT7_paginationCompleted As JK_pobierz_liste_deklaracji_VAT7_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_deklaracji_VAT_UE_paginationCompleted As JK_pobierz_liste_deklaracji_VAT_UE_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_deklaracji_VAT_7_UE_paginationCompleted As JK_pobierz_liste_deklaracji_VAT_7_UE_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_pracownikow_paginationCompleted As JK_pobierz_liste_pracownikow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_pracownikowCompleted As JK_pobierz_liste_pracownikowCompletedEventHandler
    
    Public Event JK_pobierz_etaty_pracownikaCompleted As JK_pobierz_etaty_pracownikaCompletedEventHandler
    
    Public Event JK_pobierz_etaty_pracownika_paginationCompleted As JK_pobierz_etaty_pracownika_paginationCompletedEventHandler
    
    ''' <summary>
    ''' The payroll list again has pagination and non-pagination events. Hook the one matching
    ''' the operation actually started.
    ''' </summary>
    Public Event JK_pobierz_liste_list_plac_paginationCompleted As JK_pobierz_liste_list_plac_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_list_placCompleted As JK_pobierz_liste_list_placCompletedEventHandler
    
    Public Event JK_pobierz_liste_wyplat_pracownikowCompleted As JK_pobierz_liste_wyplat_pracownikowCompletedEventHandler
    
    Public Event JK_pobierz_elementy_wyplaty_pracownikaCompleted As JK_pobierz_elementy_wyplaty_pracownikaCompletedEventHandler
    
    Public Event JK_pobierz_liste_nieobecnosci_pracownikow_paginationCompleted As JK_pobierz_liste_nieobecnosci_pracownikow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_umow_pracownikow_paginationCompleted As JK_pobierz_liste_umow_pracownikow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_umow_pracownikowCompleted As JK_pobierz_liste_umow_pracownikowCompletedEventHandler
    
    Public Event JK_pobierz_liste_typow_wyplatCompleted As JK_pobierz_liste_typow_wyplatCompletedEventHandler
    
    Public Event JK_pobierz_liste_typow_wyplat_paginationCompleted As JK_pobierz_liste_typow_wyplat_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_typow_nieobecnosci_paginationCompleted As JK_pobierz_liste_typow_nieobecnosci_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_tytulow_ubezpieczenia_paginationCompleted As JK_pobierz_liste_tytulow_ubezpieczenia_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_tytulow_wyrejestrowania_paginationCompleted As JK_pobierz_liste_tytulow_wyrejestrowania_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_tytulow_umow_paginationCompleted As JK_pobierz_liste_tytulow_umow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_symboli_list_plac_paginationCompleted As JK_pobierz_liste_symboli_list_plac_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_deklaracji_paginationCompleted As JK_pobierz_liste_deklaracji_paginationCompletedEventHandler
    
    Public Event JK_pobierz_elementy_deklaracji_paginationCompleted As JK_pobierz_elementy_deklaracji_paginationCompletedEventHandler
    
    ''' <summary>
    ''' The JOIN_elementy event is separate from both the liste_deklaracji event and the
    ''' elementy_deklaracji event above it. Subscribing to those two does not include it.
    ''' </summary>
    Public Event JK_pobierz_liste_deklaracji_JOIN_elementy_paginationCompleted As JK_pobierz_liste_deklaracji_JOIN_elementy_paginationCompletedEventHandler
    
    Public Event JK_pobierz_elementy_wydruku_deklaracji_paginationCompleted As JK_pobierz_elementy_wydruku_deklaracji_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_limitow_nieobecnosci_paginationCompleted As JK_pobierz_liste_limitow_nieobecnosci_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_limitow_pracownika_paginationCompleted As JK_pobierz_liste_limitow_pracownika_paginationCompletedEventHandler
    
    Public Event JK_pobierz_daty_limitow_pracownikaCompleted As JK_pobierz_daty_limitow_pracownikaCompletedEventHandler
    
    Public Event JK_pobierz_liste_przyczyn_zwolnienia_paginationCompleted As JK_pobierz_liste_przyczyn_zwolnienia_paginationCompletedEventHandler
    
    Public Event JK_pobierz_skladki_firma_ZUSCompleted As JK_pobierz_skladki_firma_ZUSCompletedEventHandler
    
    Public Event JK_pobierz_liste_deklaracji_PIT4_paginationCompleted As JK_pobierz_liste_deklaracji_PIT4_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_deklaracji_PIT8_paginationCompleted As JK_pobierz_liste_deklaracji_PIT8_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationCompleted As JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_dodatkow_per_pracownik_paginationCompleted As JK_pobierz_liste_dodatkow_per_pracownik_paginationCompletedEventHandler
    
    Public Event JK_pobierz_Last_DkN_DkNIDCompleted As JK_pobierz_Last_DkN_DkNIDCompletedEventHandler
    
    Public Event JK_pobierz_liste_srodkow_trwalych_paginationCompleted As JK_pobierz_liste_srodkow_trwalych_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_srodkow_trwalychCompleted As JK_pobierz_liste_srodkow_trwalychCompletedEventHandler
    
    Public Event JK_pobierz_liste_dokumentow_srodka_trwalego_paginationCompleted As JK_pobierz_liste_dokumentow_srodka_trwalego_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_dokumentow_srodka_trwalegoCompleted As JK_pobierz_liste_dokumentow_srodka_trwalegoCompletedEventHandler
    
    Public Event JK_pobierz_liste_wyposazenia_paginationCompleted As JK_pobierz_liste_wyposazenia_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_wyposazeniaCompleted As JK_pobierz_liste_wyposazeniaCompletedEventHandler
    
    Public Event JK_pobierz_liste_kst_paginationCompleted As JK_pobierz_liste_kst_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_miejsc_uzytkowania_ST_paginationCompleted As JK_pobierz_liste_miejsc_uzytkowania_ST_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_grup_ST_paginationCompleted As JK_pobierz_liste_grup_ST_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_srodkow_transportu_paginationCompleted As JK_pobierz_liste_srodkow_transportu_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_shematow_paginationCompleted As JK_pobierz_liste_shematow_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_kont_kh_paginationCompleted As JK_pobierz_liste_kont_kh_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_okresow_obrachunkowych_kh_paginationCompleted As JK_pobierz_liste_okresow_obrachunkowych_kh_paginationCompletedEventHandler
    
    Public Event JK_pobierz_liste_obrotow_kh_paginationCompleted As JK_pobierz_liste_obrotow_kh_paginationCompletedEventHandler
    
    ''' <summary>
    ''' The kh list events end the declarations. Each is a pagination form only, matching the
    ''' pagination-only kh fields, and no plain or JSON_ event exists for these lists among them.
    ''' </summary>
    Public Event JK_pobierz_liste_zapisow_kh_paginationCompleted As JK_pobierz_liste_zapisow_kh_paginationCompletedEventHandler
    
End Class
