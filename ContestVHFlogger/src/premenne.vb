''' <summary>
''' Globals shared across forms. Arrays declared here stay Nothing until something fills them, so
''' check them before indexing.
''' </summary>
Module premenne
    ' vseobecne pouzivane premenne v programe
    Public statistika_QSO As Statistika()
    ''' <summary>
    ''' Layout records, one per control, each holding a control's Name with its position and size.
    ''' Column_size is a further array inside each record and can be Nothing on its own.
    ''' </summary>
    Public ctrl_new() As ctrl_default
    ''' <summary>
    ''' KST and KST_list share the KST_default type, so KST_list_callsign_compare can sort either
    ''' one by callsign.
    ''' </summary>
    Public KST() As KST_default
    Public KST_list() As KST_default
    Public zoznam_DXCC As DXCC()
    ''' <summary>
    ''' This is a structure rather than an array, so the variable itself always exists. Its
    ''' list_contest array and the strings in Max_callsign still start as Nothing.
    ''' </summary>
    Public dennik_spojenia As Dennik
    ''' <summary>
    ''' Contact numbering starts at 1, not 0.
    ''' </summary>
    Public cislo_spojenia As Integer = 1
    ''' <summary>
    ''' Holds List_saved_call items. List_saved_locator_compare casts to List_saved_call, so that
    ''' comparer is the one that sorts this array by Callsign.
    ''' </summary>
    Public List_of_locators As List_saved_call()
    Public cas_spustenia As Integer
    ''' <summary>
    ''' Each Tooltipbox keeps a point x, y with a callsign, a locator and a zobrazene flag. Its
    ''' distance is text here, unlike the Integer Distance in List_of_contest.
    ''' </summary>
    Public Tooltipbox_linka() As Tooltipbox
    Public dlzka_zvonenia_save As Integer
    Public default_button As Button
    Public Vybrane_tlacidlo As Button
    Public velky_stvorec() As String = Nothing
    Public DXCC_code() As String = Nothing
    Public number_save As String
    Public lokator_save As String
    Public QTH_save As String
    Public pracovny_adresar As String

    ' Pre Kontestovy mod
    Public spusti_hlas_TX As Boolean
    Public prehravanie_msg As Boolean
    Public start_datum As String
    Public final_datum As String

    Public Timer_cas As Integer
    Public ukazat_grafiku() As Grafika
    Public nazov_kontestu As String
    Public spusti_progresbar As Boolean
    Public dlzka_suboru_prehravanie As Integer
    ''' <summary>
    ''' Declared as a Double, unlike the Integer counters around it, so it can hold fractional
    ''' values.
    ''' </summary>
    Public pocitadlo As Double

    Public nazov_spusteneho_audia As String
    Public vyrazy() As String
    ''' <summary>
    ''' Sort with amater_compare, whose cast to Ham_radio matches this element type.
    ''' </summary>
    Public amater() As Ham_radio
    Public spolu_jazyky() As Jazyky
    Public prepni_frq_mode As Boolean


    ' pre pocet spojeni v grafe
    Public pocet_QSO_CW As Integer = 0
    Public pocet_QSO_SSB As Integer = 0
    Public pocet_QSO_FM As Integer = 0
    Public pocet_QSO_DAT As Integer = 0

    Public spusti_auto_test As Boolean 'automaticky test ci nepretinam 
    Public cas_spustenia_testu As Integer 'automaticky test
    Public start_test As Boolean
    Public cas_testu As Integer
    Public start_relacie As Boolean
    Public auto_pocitadlo As Integer
    Public druha_etapa As String
    Public spusti_automaticke_PTT As Boolean
    Public pocitadlo_PTT As Integer
    Public msg_script() As msg_script_default

    Structure Ham_radio
        Dim callsign As String
        Dim name As String

    End Structure
    ''' <summary>
    ''' Orders Ham_radio items by callsign, ignoring case. Every item must be a Ham_radio or the
    ''' cast throws.
    ''' </summary>
    Class amater_compare
        Implements IComparer
        ''' <summary>
        ''' The parameterless CaseInsensitiveComparer uses the current culture, so the order of
        ''' non-ASCII callsigns can depend on the machine's locale.
        ''' </summary>
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim obj1 As Ham_radio
            obj1 = CType(x, Ham_radio)
            Dim obj2 As Ham_radio
            obj2 = CType(y, Ham_radio)
            Return New CaseInsensitiveComparer().Compare(obj1.callsign, obj2.callsign)
        End Function


    End Class
    Structure KST_default
        Dim callsign_udaj As String
        Dim meno_udaj As String
        Dim locator As String
        Dim distance As String
        Dim azimuth As String
        ''' <summary>
        ''' Messages received from this station. CasPrijSpravyCompare sorts them by casovy_udaj,
        ''' oldest first. The array is Nothing in a new KST_default.
        ''' </summary>
        Dim prijate_spravy() As CasPrijSpravy

    End Structure
    ''' <summary>
    ''' x and y are read the other way round, so a sort puts the latest casovy_udaj first.
    ''' CaseInsensitiveComparer hands DateTime values to the default comparer.
    ''' </summary>
    Class KST_listview_date_compare
        Implements IComparer
        ''' <summary>
        ''' A new comparer is built on every call. Swapping obj1 and obj2 back would give ascending
        ''' order, like CasPrijSpravyCompare.
        ''' </summary>
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim obj1 As KST_listview_default
            obj1 = CType(y, KST_listview_default)
            Dim obj2 As KST_listview_default
            obj2 = CType(x, KST_listview_default)
            Return New CaseInsensitiveComparer().Compare(obj1.casovy_udaj, obj2.casovy_udaj)
        End Function


    End Class
    ''' <summary>
    ''' Ascending by time, so the oldest message comes first. This is the opposite order to
    ''' KST_listview_date_compare.
    ''' </summary>
    Class CasPrijSpravyCompare
        Implements IComparer
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim obj1 As CasPrijSpravy
            obj1 = CType(x, CasPrijSpravy)
            Dim obj2 As CasPrijSpravy
            obj2 = CType(y, CasPrijSpravy)
            Return New CaseInsensitiveComparer().Compare(obj1.casovy_udaj, obj2.casovy_udaj)
        End Function


    End Class
    ''' <summary>
    ''' Orders KST_default by callsign, ignoring case, so "ok1abc" and "OK1ABC" compare equal.
    ''' </summary>
    Class KST_list_callsign_compare
        Implements IComparer
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim obj1 As KST_default
            obj1 = CType(x, KST_default)
            Dim obj2 As KST_default
            obj2 = CType(y, KST_default)
            Return New CaseInsensitiveComparer().Compare(obj1.callsign_udaj, obj2.callsign_udaj)
        End Function


    End Class
    ''' <summary>
    ''' Pairs message text with a Date. Date is the same type as the DateTime in
    ''' KST_listview_default, so both sort the same way.
    ''' </summary>
    Structure CasPrijSpravy
        Dim spravy As String
        Dim casovy_udaj As Date

    End Structure
    ''' <summary>
    ''' prefix is an array, so one entity can be matched by several prefixes. ITU, CQ and code are
    ''' kept as strings.
    ''' </summary>
    Structure DXCC
        Dim prefix() As String
        Dim entity As String
        Dim kontinent As String
        Dim ITU As String
        Dim CQ As String
        Dim code As String
    End Structure
    ''' <summary>
    ''' Distance, Points and Multiply also appear per contact in List_of_contest. Distance and
    ''' Distance_Moon are kept as separate values here too.
    ''' </summary>
    Structure Dennik
        Dim list_contest() As List_of_contest
        Dim distance_Moon As Integer
        Dim distance As Integer
        Dim Points As Integer
        Dim Multiply As Integer
        Dim Max_callsign As List_saved_locator
    End Structure
    Structure Grafika
        Dim myLoc As String
        Dim yourLoc As String
        Dim callsign As String
        Dim zobrazit As Boolean
        Dim zvyraznit As Boolean
    End Structure
    Structure Jazyky
        Dim nazov As String
        Dim subor As String
    End Structure
    Structure KST_listview_default
        Dim callsign_udaj As String
        Dim meno_udaj As String
        Dim locator As String
        Dim distance As String
        Dim azimuth As String
        Dim sprava As String
        Dim casovy_udaj As DateTime
    End Structure
    ''' <summary>
    ''' One logged contact. The RST fields, QSO numbers and locators are text, while Distance,
    ''' Points and Multiply are Integers. Duplicity and Duplicity_Moon are separate flags, so a
    ''' contact can be marked on one without the other.
    ''' </summary>
    Structure List_of_contest
        Dim Actual_Date As String
        Dim Actual_Time As String
        Dim Freq As String
        Dim Callsign As String
        Dim Me_RST As String
        Dim Me_QSO_number As String
        Dim Me_Locator As String
        Dim You_RST As String
        Dim You_QSO_number As String
        Dim You_Locator As String
        Dim Distance As Integer
        Dim Distance_Moon As Integer
        Dim Points As Integer
        Dim Multiply As Integer
        Dim Duplicity As Boolean
        Dim Duplicity_Moon As Boolean
        Dim new_DXCC As Boolean
        Dim mode As String
        Dim spec_mode As String
        Dim Me_QTH As String
        Dim You_QTH As String
    End Structure
    Public Structure List_saved_call
        Public Callsign As String
        Public You_Locator As String
        ''' <summary>
        ''' A Date, so it can be compared directly, unlike the Actual_Date and Actual_Time strings
        ''' in List_of_contest.
        ''' </summary>
        Public cas_prijatia As Date
        Public Freq As String
        ''' <summary>
        ''' Freq is not set here and stays Nothing.
        ''' </summary>
        Public Sub New(ByVal _casovy_udaj As Date, ByVal _You_Locator As String, ByVal _Callsign As String)
            ' The arguments arrive as time, locator, callsign, which is not the order of the
            ' fields. The two String parameters can be swapped by a caller without any compile
            ' error.
            cas_prijatia = _casovy_udaj
            Callsign = _Callsign
            You_Locator = _You_Locator
        End Sub
    End Structure
    Structure List_saved_locator
        Dim Callsign As String
        Dim You_Locator As String
        Dim Distance As Integer
    End Structure
    ''' <summary>
    ''' Both items are cast to List_saved_call and ordered by Callsign, ignoring case. Items of any
    ''' other type, List_saved_locator included, throw InvalidCastException.
    ''' </summary>
    Public Class List_saved_locator_compare
        Implements IComparer
        ''' <summary>
        ''' Builds a new CaseInsensitiveComparer on each call and compares only Callsign. Two items
        ''' with the same callsign compare equal even if their locators differ.
        ''' </summary>
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

            Dim obj1 As List_saved_call
            obj1 = CType(x, List_saved_call)
            Dim obj2 As List_saved_call
            obj2 = CType(y, List_saved_call)
            Return New CaseInsensitiveComparer().Compare(obj1.Callsign, obj2.Callsign)
        End Function
    End Class
    ''' <summary>
    ''' One point in time with its contact count, the element type of statistika_QSO.
    ''' </summary>
    Structure Statistika
        Dim casovy_udaj As Date
        Dim pocet_QSO As Integer
    End Structure
    Structure Tooltipbox
        Dim x As Integer
        Dim y As Integer
        Dim callsign As String
        Dim lokator As String
        Dim zobrazene As Boolean
        Dim vzdialenost As String
    End Structure
    ''' <summary>
    ''' Size is a Single while the position fields are Integers, so a fractional value is kept only
    ''' in Size and Column_size.
    ''' </summary>
    Structure ctrl_default
        Dim Name As String
        Dim Width As Integer
        Dim Left As Integer
        Dim Top As Integer
        Dim Height As Integer
        Dim Size As Single
        Dim Column_size() As Single
    End Structure
    ''' <summary>
    ''' Pairs a script Name with its MSG text. msg_script is the array that holds these.
    ''' </summary>
    Structure msg_script_default
        Dim Name As String
        Dim MSG As String
    End Structure


End Module
