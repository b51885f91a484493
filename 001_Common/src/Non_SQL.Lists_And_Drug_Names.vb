' Collects general helpers of the Non_SQL class that keep no state between calls: text cleanup for
' phone numbers, drug names and manufacturer names (the last one calls the edit-distance function
' defined here), grayscale image conversion, decoding of encrypted server replies into typed
' records, and checks on Windows services, directories and processes. The constructor fills
' Language_List from a sorted pipe-delimited table, so the list is ready as soon as an instance
' exists. The public fields hold lookup tables and settings, among them the paired drug-form
' arrays, date format patterns, field-name lists and server URLs resolved at construction.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.ServiceProcess
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class Non_SQL
    Implements IDisposable

    ''' <summary>
    ''' Strips every character that IsNumeric rejects, then formats by how many digits remain: 10
    ''' give "(514) 555-1234", more than 10 add the rest as an extension, 7 give "555-1234", and any
    ''' other count returns the input unchanged. Example: "5145551234ext12" loses "ext" and becomes
    ''' "(514) 555-1234 Ext:12".
    ''' </summary>
    Public Function Format_Phone(ByVal Phone_No As String) As String
        Dim Orig_value As String = Phone_No
' Each removal shortens the string, so control jumps back here and the For loop restarts at index
' 0 with a freshly computed length, which keeps Temp inside the string; Replace drops every copy
' of the rejected character at once.
NEXT_CHAR:
        For Temp As Integer = 0 To Phone_No.Trim.Length - 1
            If IsNumeric(Phone_No(Temp).ToString) Then
                'nada
            Else
                Phone_No = Phone_No.Replace(Phone_No(Temp).ToString, "")
                GoTo NEXT_CHAR
            End If
        Next

        If Phone_No.Trim.Length > 10 Then
            ' Digits after the tenth become the extension: the 12 digits "514555123412" give
            ' "(514) 555-1234 Ext:12".
            Return "(" & Phone_No.Substring(0, 3) & ") " & Phone_No.Substring(3, 3) & "-" & Phone_No.Substring(6, 4) & " Ext:" & Phone_No.Substring(10, Phone_No.Length - 10)
        ElseIf Phone_No.Trim.Length = 10 Then
            Return "(" & Phone_No.Substring(0, 3) & ") " & Phone_No.Substring(3, 3) & "-" & Phone_No.Substring(6, Phone_No.Length - 6)
        ElseIf Phone_No.Trim.Length = 7 Then
            ' Seven digits are formatted as a number without an area code.
            Return Phone_No.Substring(0, 3) & "-" & Phone_No.Substring(3, 4)
        Else
            ' Returns the raw input, not the stripped digits, for 8, 9 or fewer than 7 digits.
            Return Orig_value
        End If
    End Function

#Region "File Folders"
    ''' <summary>
    ''' The path ends with a backslash so file names can be appended directly.
    ''' </summary>
    Public DebugDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zentaza\"
    Public LocalHost As String = "LOCALHOST"
#End Region

#Region "Improved Read"
    Public Port_eMail As Integer = 587
    Public Port_HTTP As Integer = 80
    Public Port_HTTPS As Integer = 443
    ''' <summary>
    ''' Passing True lets user overrides from the system regional settings apply to these cultures.
    ''' </summary>
    Public culture_US As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("en-US", True)
    Public culture_FR As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("fr-CA", True)
    'https://docs.microsoft.com/en-us/windows/win32/intl/language-identifiers
    'Collecting Language Info can be automated
    '#1:  2-digit Language abbreviation list 
    '#2:  xx-YY list
#End Region
    ''' <summary>
    ''' Starts as fr-CA like culture_FR but is a separate instance, so it can be reassigned without
    ''' touching culture_FR.
    ''' </summary>
    Public culture As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("fr-CA", True)
    ''' <summary>
    ''' Pairs with Std_Drug_Forms_Desc by index: the description of Std_Drug_Forms(i) is
    ''' Std_Drug_Forms_Desc(i), so an entry added or removed here must be mirrored there at the same
    ''' position; the last pair maps "???" to "Unknown".
    ''' </summary>
    Public Std_Drug_Forms() As String = {"CAP", "CAPS", "TAB", "TABS", "CER", "TER", "LOZ", "CHW", "C12", "C24", "SGL", "CTB", "SUS", "SER", "TSN", "TBS", "ECC", "TCP", "ODT", "TDR", "TEF", "ECT", "T12", "T24", "SUBL", "TBSO", "TB24", "TB12", "TBCR", "TBEF", "TBDP", "TBEC", "LOZG", "CP24", "CP12", "CPCR", "CPEP", "CPDR", "C12A", "C24A", "CAPA", "CHER", "CHEW", "CPCW", "CPEA", "CPSP", "CS12", "CS24", "CSDR", "CSER", "SRER", "SUER", "SUSP", "SUSR", "T12A", "T24A", "TABA", "TB3D", "TB3E", "TBCR", "TBDD", "TBEA", "TBED", "???"}
    Public Std_Drug_Forms_Desc() As String = {"Capsule", "Capsules", "Tablet", "Tablets", "Capsule Extended Release", "Tablet Extended Release", "Lozenge", "Chewable", "Capsule Extended Release 12 Hours", "Capsule Extended Release 24 Hours", "Capsule Liquid Filled", "Chewable Tablet", "Suspension", "Suspension Extended Release", "Tablet for Solution", "Tablet For suspension", "Capsule, delayed release", "Tablet, delayed release", "Tablet, disintegrating", "Tablet, disintegrating, delayed release", "Tablet, effervescent", "Tablet, enteric coated", "Tablet, extended release, 12 hour", "Tablet, extended release, 24 hour", "Tablet Sublingual", "Tablet Soluble", "Tablet Extended Release 24 Hour", "Tablet Extended Release 12 Hour", "Tablet Extended Release", "Tablet Effervescent", "Tablet Dispersible", "Tablet Delayed Release", "Lozenge", "Capsule Extended Release 24 Hour", "Capsule Extended Release 12 Hour", "Capsule Extended Release", "Capsule Delayed Release Particles", "Capsule Delayed Release", "Capsule ER 12 Hour Abuse-Deterrent", "Capsule ER 24 Hour Abuse-Deterrent", "Capsule Abuse-Deterrent", "Tablet Chewable Extended Release", "Tablet Chewable", "Capsule Chewable", "Capsule Extended Release Abuse-Deterrent", "Capsule Sprinkle", "Capsule ER 12 Hour Sprinkle", "Capsule ER 24 Hour Sprinkle", "Capsule Delayed Release Sprinkle", "Capsule Extended Release Sprinkle", "Suspension Reconstituted ER", "Suspension Extended Release", "Suspension", "Suspension Reconstituted", "Tablet ER 12 Hour Abuse-Deterrent", "Tablet ER 24 Hour Abuse-Deterrent", "Tablet Abuse-Deterrent", "Tablet Disintegrating Soluble", "Tablet Disintegrating Soluble ER", "Tablet Extended Release", "Tablet Delayed Release Disintegrating", "Tablet Extended Release Abuse-Deterrent", "Tablet Extended Release Disintegrating", "Unknown"}
    ''' <summary>
    ''' VB array bounds are inclusive, so New Byte(23) holds 24 elements, New Byte(7) holds 8 and
    ''' New Char(60) holds 61.
    ''' </summary>
    Public key() As Byte = New Byte(23) {} ' placeholder: supply the 24-byte key
    Public iv() As Byte = New Byte(7) {} ' placeholder: supply the 8-byte IV
    Public CodeKeyArray() As Char = New Char(60) {} ' placeholder: supply the 61-character code key
    ''' <summary>
    ''' Entries are looked up by position; entry 0 is the text "Nothing" rather than a pattern, the
    ''' others are custom DateTime format strings, two of them taken from Save_Date_Format and
    ''' Print_Date_Format.
    ''' </summary>
    Public Date_Format_Code() As String = {"Nothing", "MMM dd", "MMM-dd, yyyy", "MMMM dd", "MMMM dd, yyyy", "ddd MMM-dd", "ddd MMM-dd, yyyy", "ddd MMMM dd", "ddd MMMM dd, yyyy", "dddd MMM-dd", "dddd MMM-dd, yyyy", "dddd MMMM dd", "dddd MMMM dd, yyyy", Save_Date_Format, Print_Date_Format, "dd/MM/yyyy", "ddd yyyy/MM/dd", "dddd yyyy/MM/dd", "ddd MM/dd/yyyy", "dddd MM/dd/yyyy", "ddd dd/MM/yyyy", "dddd dd/MM/yyyy", "ddd", "dddd", "ddd dd", "dddd dd", "ddd dd/MM", "dddd dd/MM", "ddd MM/dd", "dddd MM/dd", "MMM-dd ddd", "MMM-dd, yyyy ddd", "MMMM-dd ddd", "MMMM dd, yyyy ddd", "MMM-dd dddd", "MMM-dd, yyyy dddd", "MMMM dd dddd", "MMMM dd, yyyy dddd", "yyyy/MM/dd ddd", "yyyy/MM/dd dddd", "MM/dd/yyyy ddd", "MM/dd/yyyy dddd", "dd/MM/yyyy ddd", "dd/MM/yyyy dddd", "dd ddd", "dd dddd", "dd/MM ddd", "dd/MM dddd", "MM/dd ddd", "MM/dd dddd"}
    ''' <summary>
    ''' The two field lists overlap but differ: only this one has "Rx Batch", "Rx Expiry", "Intake
    ''' Times", "First Dispense Date" and the NDC custom fields, while only MDC_Avail_Fields has
    ''' "Side Effects", "Imprint", "Generic Name" and "Brand Name".
    ''' </summary>
    Public Rx_List_Avail_Fields() As String = {"Manufacturer", "Original Rx Date", "Rx No", "Main Indications", "NDC No", "Rx Start Date", "Rx End Date", "Rx Batch", "Rx Expiry", "Drug Name", "Drug Description", "Qty", "Rx Form", "Instructions", "Prescriber", "Intake Times", "First Dispense Date", "Med Photo", "Custom1", "Custom2", "Custom3", "NDC_Custom1", "NDC_Custom2", "NDC_Custom3"}
    Public MDC_Avail_Fields() As String = {"Manufacturer", "Side Effects", "Rx No", "Main Indications", "NDC No", "Rx Start Date", "Rx End Date", "Drug Name", "Drug Description", "Qty", "Rx Form", "Instructions", "Prescriber", "Imprint", "Generic Name", "Brand Name", "Med Photo", "Custom1", "Custom2", "Custom3"}
    ''' <summary>
    ''' Each URL goes through Server_URL once, when the field initializers run at construction, and
    ''' the result is stored; later calls do not re-evaluate it.
    ''' </summary>
    Public URL_Ngrok As String = Server_URL("https://ws-tunnel.example/Zentaza_WS452/Service1.asmx") 'this is just an alias to PageKite
    Public URL_Ngrok2 As String = Server_URL("https://ws-tunnel2.example/Zentaza_WS452/Service1.asmx")  'this is just an alias to PageKite
    Public URL_PageKite As String = Server_URL("https://ws-kite.example/Zentaza_WS452/Service1.asmx") 'magic link does not change, works always
    ''' <summary>
    ''' One builder shared by every caller of this instance; its contents persist between uses
    ''' unless a caller clears it.
    ''' </summary>
    Public StrBuild As New System.Text.StringBuilder

#Region "LangUAGES"  ' For Google translate App

    ''' <summary>
    ''' Builds Language_List from "Display name|abbreviation|culture" lines. Lang_Lines.Sort orders
    ''' whole lines, so the list comes out alphabetical by display name; for example
    ''' "Basque|--1|eu", added near the end, lands between "Azerbaijani" and "Belarusian".
    ''' </summary>
    Public Sub New()
        Dim Lang_Lines As New List(Of String)
        Language_List = New List(Of Language_Info_Struc)
        Language_List.Clear()
        Lang_Lines.Add("Afrikaans|af|af-ZA")
        Lang_Lines.Add("Albanian|sq|sq-AL")
        Lang_Lines.Add("Amharic|am|am")
        Lang_Lines.Add("Arabic|ar|ar-EG")
        Lang_Lines.Add("Armenian|hy|hy-AM")
        Lang_Lines.Add("Azerbaijani|az|az-Latn-AZ")
        Lang_Lines.Add("Bengali|bn|bn")
        Lang_Lines.Add("Bosnian|bs|bs-Cyrl-BA")
        Lang_Lines.Add("Bulgarian|bg|bg-BG")
        Lang_Lines.Add("Catalan|ca|ca-ES")
        Lang_Lines.Add("Chinese Simplified|zh|zh-CN")
        Lang_Lines.Add("Chinese Traditional|zh-TW|zh-hanT")
        Lang_Lines.Add("Croatian|hr|hr-HR")
        Lang_Lines.Add("Czech|cs|cs-CZ")
        Lang_Lines.Add("Danish|da|da-DK")
        Lang_Lines.Add("Dari|fa-AF|prs-Arab")
        Lang_Lines.Add("Dutch|nl|nl-NL")
        Lang_Lines.Add("English|en|en-US")
        Lang_Lines.Add("Estonian|et|et-EE")
        Lang_Lines.Add("Persian|fa|fa-IR")
        Lang_Lines.Add("Filipino|tl|fil-PH")
        Lang_Lines.Add("Finnish|fi|fi-FI")
        Lang_Lines.Add("French|fr|fr-FR")
        Lang_Lines.Add("French (Canada)|fr-CA|fr")
        Lang_Lines.Add("Georgian|ka|ka-GE")
        Lang_Lines.Add("German|de|de-DE")
        Lang_Lines.Add("Greek|el|el-GR")
        Lang_Lines.Add("Gujarati|gu|gu-IN")
        Lang_Lines.Add("Haitian (Creole)|ht")
        Lang_Lines.Add("Hausa|ha|ha-Latn")
        Lang_Lines.Add("Hebrew|he|he-IL")
        Lang_Lines.Add("Hindi|hi|hi-IN")
        Lang_Lines.Add("Hungarian|hu|hu-HU")
        Lang_Lines.Add("Icelandic|is|is-IS")
        Lang_Lines.Add("Indonesian|id|id-ID")
        Lang_Lines.Add("Irish|ga|ga-IE")
        Lang_Lines.Add("Italian|it|it-IT")
        Lang_Lines.Add("Japanese|ja|ja-JP")
        Lang_Lines.Add("Kannada|kn|kn-IN")
        Lang_Lines.Add("Kazakh|kk|kk-KZ")
        Lang_Lines.Add("Korean|ko|ko-KR")
        Lang_Lines.Add("Latvian|lv|lv-LV")
        Lang_Lines.Add("Lithuanian|lt|lt-LT")
        Lang_Lines.Add("Macedonian|mk|mk-MK")
        Lang_Lines.Add("Malay|ms|ms-MY")
        Lang_Lines.Add("Malayalam|ml")
        Lang_Lines.Add("Maltese|mt|mt-MT")
        Lang_Lines.Add("Marathi|mr|mr-IN")
        Lang_Lines.Add("Mongolian|mn|mn-MN")
        Lang_Lines.Add("Norwegian|no|nn-NO")
        Lang_Lines.Add("Polish|pl|pl-PL")
        Lang_Lines.Add("Portuguese (Brazil)|pt|pt-BR")
        Lang_Lines.Add("Portuguese (Portugal)|pt-PT|pt-PT")
        Lang_Lines.Add("Punjabi|pa|pa-IN")
        Lang_Lines.Add("Romanian|ro|ro-RO")
        Lang_Lines.Add("Russian|ru|ru-RU")
        Lang_Lines.Add("Serbian|sr|Lt-sr-SP")
        Lang_Lines.Add("Sinhala|si|si")
        Lang_Lines.Add("Slovak|sk|sk-SK")
        Lang_Lines.Add("Slovenian|sl|sl-SI")
        Lang_Lines.Add("Spanish|es|es-ES")
        Lang_Lines.Add("Spanish (Mexico)|es-MX|es-MX")
        Lang_Lines.Add("Swahili|sw|sw-KE")
        Lang_Lines.Add("Swedish|sv|sv-SE")
        Lang_Lines.Add("Tamil|ta|ta-IN")
        Lang_Lines.Add("Telugu|te|te-IN")
        Lang_Lines.Add("Thai|th|th-TH")
        Lang_Lines.Add("Turkish|tr|tr-TR")
        Lang_Lines.Add("Ukrainian|uk|uk-UA")
        Lang_Lines.Add("Urdu|ur|ur-PK")
        Lang_Lines.Add("Uzbek|uz|Cy-uz-UZ")
        Lang_Lines.Add("Vietnamese|vi|vi-VN")
        Lang_Lines.Add("Welsh|cy|cy")
        Lang_Lines.Add("Pashto|ps|")
        Lang_Lines.Add("Somali|so|")
        Lang_Lines.Add("Basque|--1|eu")
        Lang_Lines.Add("Belarusian|--2|be")
        Lang_Lines.Add("Galician|--3|gl")
        Lang_Lines.Add("Kyrgyz|--4|ky-KZ")
        Lang_Lines.Add("Luxembourgish|--5|lb-LU")
        Lang_Lines.Add("Maori|--6|mi-NZ")
        Lang_Lines.Add("Tatar|--7|tt-RU")
        Lang_Lines.Add("Scottish|--8|gd-Latn")
        Lang_Lines.Add("Nepali|--9|ne")
        Lang_Lines.Add("Khmer|--A|km")
        Lang_Lines.Add("Tajik|--B|tg-Cyrl")
        Lang_Lines.Add("Xhosa|--C|xh")
        Lang_Lines.Sort()

        Dim Lang_Info As Language_Info_Struc
        Dim Lang_Fields() As String
        For Line_No As Integer = 0 To Lang_Lines.Count - 1
            ' A trailing "|" yields an empty last field, so "Pashto|ps|" gets Culture "" just like
            ' the two-field "Malayalam|ml", which takes the Else branch below.
            Lang_Fields = Split(Lang_Lines(Line_No), "|")
            Lang_Info.Full = Lang_Fields(0)
            Lang_Info.Abbrev = Lang_Fields(1)
            If Lang_Fields.Length >= 3 Then
                Lang_Info.Culture = Lang_Fields(2)
            Else
                Lang_Info.Culture = ""
            End If
            Language_List.Add(Lang_Info)
        Next
        Lang_Lines.Clear()
    End Sub
#End Region
    ''' <summary>
    ''' Shortens a drug name for display in stages: drop parenthesized and bracketed text, strip
    ''' characters other than letters, digits, whitespace and / &amp; + . -, collapse spaces, then,
    ''' when useAbbreviations is True, shorten release types and salts and remove dosage-form words.
    ''' Example: "Metformin Hydrochloride Extended Release Tablets (Generic)" becomes "Metformin HCl
    ''' XR". Blank or Nothing input returns "".
    ''' </summary>
    Public Function SimplifyDrugName(drugName As String, Optional useAbbreviations As Boolean = True) As String
        If String.IsNullOrWhiteSpace(drugName) Then Return ""

        Dim simplified As String = drugName

        ' Remove content inside parentheses or brackets
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\(.*?\)", "").Trim()
        ' The parenthesis pattern above is non-greedy, so for nested groups such as "(a (b) c)" it
        ' removes "(a (b)" and leaves " c)"; the character filter below then drops the stray ")".
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\[[^\]]*\]", "").Trim()

        ' Remove unwanted characters
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "[^a-zA-Z0-9\s/&+\.-]", "")

        ' Collapse multiple spaces into one
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\s{2,}", " ").Trim()

        ' Keys match case-insensitively as whole words and an empty value deletes the phrase.
        ' "oral solution" and "oral suspension" sit ahead of "oral", and the loop relies on
        ' enumeration following the listed order; otherwise "oral" would go first and leave
        ' "solution" behind.
        Dim abbreviations As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
                    {"extended release", "XR"},
                    {"delayed release", "DR"},
                    {"controlled release", "CR"},
                    {"sustained release", "SR"},
                    {"immediate release", "IR"},
                    {"prolonged release", "PR"},
                    {"modified release", "MR"},
                    {"hydrochloride", "HCl"},
                    {"hydrochlorothiazide", "HCTZ"},
                    {"hydrocortisone", "HC"},
                    {"acetaminophen", "APAP"},
                    {"oral solution", ""},
                    {"oral suspension", ""},
                    {"chewable tablets", ""},
                    {"tablets", ""},
                    {"capsules", ""},
                    {"caplets", ""},
                    {"tablet", ""},
                    {"capsule", ""},
                    {"oral", ""}
                }

        ' Apply abbreviations with word-boundary safety
        If useAbbreviations Then
            For Each abbr In abbreviations
                ' The \b on both sides stops "tablet" from matching inside "tablets" and stops
                ' keys from matching inside longer words; Regex.Escape guards any metacharacters
                ' in the key.
                Dim pattern As String = "\b" & System.Text.RegularExpressions.Regex.Escape(abbr.Key) & "\b"
                simplified = System.Text.RegularExpressions.Regex.Replace(simplified, pattern, abbr.Value, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Next
        End If

        ' Define short abbreviations for compound names (for alternate match attempt)
        Dim shortAbbreviations As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
                    {"hydrochloride", "HCl"},
                    {"hydrochlorothiazide", "HCTZ"},
                    {"hydrocortisone", "HC"},
                    {"acetaminophen", "APAP"},
                    {"paracetamol", "APAP"},
                    {"acetylsalicylic acid", "ASA"},
                    {"dextroamphetamine", "Dextroamp"},
                    {"methylphenidate", "MPH"},
                    {"diphenhydramine", "DPH"},
                    {"chlorpheniramine", "CPM"},
                    {"furosemide", "Lasix"},
                    {"levothyroxine", "T4"},
                    {"methotrexate", "MTX"},
                    {"triamcinolone", "TMC"},
                    {"prednisone", "Pred"},
                    {"prednisolone", "Predl"},
                    {"amoxicillin", "Amox"},
                    {"clavulanate", "Clav"},
                    {"potassium", "K+"},
                    {"sodium", "Na+"},
                    {"calcium carbonate", "CaCO3"},
                    {"magnesium hydroxide", "MgOH"},
                    {"ferrous sulfate", "FeSO4"},
                    {"dextromethorphan hydrobromide", "DM HBr"},
                    {"dextromethorphan", "DM"},
                    {"hydrobromide", "HBr"},
                    {"phenylephrine", "PE"} ' Add more as needed
                }

        ' Simplified name version: replace compound terms with short forms
        If useAbbreviations Then
            ' The second pass runs only for combination names containing "/", which counts as a
            ' word boundary, so "Amoxicillin/Clavulanate Potassium" becomes "Amox/Clav K+".
            If simplified.Contains("/") Then
                For Each kvp In shortAbbreviations
                    Dim pattern As String = "\b" & System.Text.RegularExpressions.Regex.Escape(kvp.Key) & "\b"
                    simplified = System.Text.RegularExpressions.Regex.Replace(simplified, pattern, kvp.Value, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                Next
            End If
        End If

        ' Final cleanup
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\s{2,}", " ").Trim()

        Return simplified
    End Function

    ''' <summary>
    ''' Reduces a manufacturer name to a short label either by a known-name lookup that returns at
    ''' once, or by a cleanup that strips trailing clauses, legal suffixes, punctuation and industry
    ''' words. Example: "BLUE RIVER PHARMACEUTICALS, INC." is title-cased to "Blue River
    ''' Pharmaceuticals, Inc.", loses "Inc." and then the trailing comma, and "Pharmaceuticals"
    ''' matches a generic word exactly and is blanked, giving "Blue River".
    ''' </summary>
    Public Function Simplify_Manufacturer_Name(manufacturer As String) As String
        If String.IsNullOrWhiteSpace(manufacturer) Then Return ""

        ' Sets the "Title Case". eg.  "soRen" gets changed to "Soren"   from "SoRen"
        Dim simplified As String = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(manufacturer.ToLower()).Trim()

        ' Sets the extremely popular names
        Dim shortNames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
                    {"Johnson & Johnson", "J&J"},
                    {"Glaxo", "GSK"},
                    {"Cardinal", "Cardinal"},
                    {"Merck & Co", "Merck"},
                    {"Merck Sharp & Dohme", "MSD"},
                    {"Pfizer", "Pfizer"},
                    {"Novartis", "Novartis"},
                    {"AstraZeneca", "AZ"},
                    {"Reddy", "Dr.Reddy"},
                    {"Sanofi", "Sanofi"},
                    {"Eli Lilly", "Lilly"},
                    {"Bristol-Myers Squibb", "BMS"},
                    {"Bayer", "Bayer"},
                    {"AbbVie", "AbbVie"},
                    {"Amgen", "Amgen"},
                    {"Teva", "Teva"},
                    {"Roche", "Roche"},
                    {"La Roche", "Roche"},
                    {"Takeda", "Takeda"},   '<== Dangerous; "Akorda   Therapeutics LLC"  will stay
                    {"Biogen", "Biogen"},
                    {"Gilead Science", "Gilead"},      '<== Dangerous; "MUNDIPHARMA RESEARCH LLC"  will stay
                    {"Sandoz", "Sandoz"},
                    {"Procter", "P&G"},
                    {"Sun Pharma", "Sun"},
                    {"Medicine Shoppe", "Medicine Shoppe"},
                    {"Medical Purchas", "Medical Purch"},
                    {"Fresenius", "Fresenius"},
                    {"Mylan", "Mylan"},
                    {"Apotex", "Apotex"},
                    {"Lil' Drug", "Lil' Drug"},
                    {"McKesson", "McKesson"},
                    {"HTTPS://", "??"}
                }

        ' Find first match in the Short Names list 
        For Each abbr In shortNames
            'shortNames::: Need to be normalized to original English. Custom Code prevents spurious matches
            ' Eg. <confusion with "La Roche" and "[plane] flies Roche...Lazy 'O' " at the end of the drawing
            If simplified.ToLower().Contains(abbr.Key.ToLower()) Then
                Return abbr.Value
            End If
        Next

        ' Remove content inside parentheses ( ) 
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\(.*?\)", "").Trim()
        ' Remove GenericPharma's'  
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "'s\b", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' Handle "doing business as", "division of", etc.
        Dim secondaryClauses As String() = {
            "doing business as", "d/b/a", "dba", "a division of", "division of", "subsidiary of",
            "trading as", "operating as", "affiliate of"
        }

        For Each clause In secondaryClauses
            ' Everything from the clause to the end is dropped: "Blue River Labs doing business as
            ' Main St Drugs" keeps "Blue River Labs".
            Dim pattern As String = "(?i)\b" & System.Text.RegularExpressions.Regex.Escape(clause) & "\b.*" ' removes anything after the clause
            simplified = System.Text.RegularExpressions.Regex.Replace(simplified, pattern, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Trim()
        Next

        ' Words to strip (common suffixes and indicators)
        Dim stripWords As String() = {
                                        "Inc", "Incorporated", "LLC", "L.L.C", "LLP", "L.L.P", "Ltd", "Co", "Company", "Companies", "Corp", "Corporation",
                                        "USA", "U.S.A", "S.A", "S.A.S", "SAS", "SNC", "S.p.A", "Pty", "Pty Ltd", "AG", "BV", "B.V", "SRL", "GmbH",
                                        "Group", "Enterprises", "Limited", "Trading", "Holdings", "Industries", "International",
                                        "SA De CV", "Sp Z O.O.", "Https://Dailymed.Nlm.Nih.Gov/Dailymed/Druginfo.Cfm",
                                        "Associates", "Stores", "Store", "Brands", "Management", "Supply", "Packaging", "Pharmacy", "Private", "Association",
                                        "Specialty", "Products", "Markets", "Distributors", "Consumer", "America", "The"
                                    }
        ' Each word goes only as a whole word, together with one following period or comma, so
        ' "Blue Co." becomes "Blue" while "Cobalt" is untouched; words such as "The" and "America"
        ' are removed wherever they appear.
        For Each word In stripWords
            Dim pattern As String = "\b" & System.Text.RegularExpressions.Regex.Escape(word) & "\b[.,]?"
            simplified = System.Text.RegularExpressions.Regex.Replace(simplified, pattern, "", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Trim()
        Next

        ' Remove stray periods after single capital letters (initials)
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "(?<=[A-Z])\.(?=\s|$)", "")

        ' Remove stray periods or commas that might remain at the end of words
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "(?<=\w)[.,](?=\s|$)", "")

        ' Remove unwanted characters
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "[^a-zA-Z0-9\s&.\-]", "")

        ' Collapse multiple spaces into one
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\s{2,}", " ").Trim()

        Dim genericWords As String() = {
                    "Pharmaceutics", "Pharmaceuticals", "Pharma", "Therapeutic", "Biologic", "Labs", "Laboratories",
                    "Laboratory", "Lab", "Labs", "International", "Industries", "Biosciences", "Biotech", "Biotechnology",
                    "Bio", "Biopharma", "Medical", "Healthcare", "Diagnostics", "Formulations", "Technologies", "Medicine",
                    "Medication", "Health", "Technology", "Solutions", "Systems", "Sciences", "LifeSciences", "Research", "Medica",
                    "Productions", "Manufacturing", "Bioengineering", "Governmental", "Distributing", "Product", "Holdings",
                    "Group", "Wholesale", "Service", "Marketing", "Consortium", "Division"
                }

        ' Major manufacturers or recognizable brands name should not be erased.
        Dim splitWords As String() = simplified.Split(" "c)
        ' Blanks each word fuzzily close to a generic industry term: terms of six or more letters
        ' tolerate two edits, shorter ones one edit. Names of a single word are skipped, so they
        ' are never emptied here. Example: "Labz" is one edit from "Labs" and is blanked, while a
        ' name made only of generic words, such as "Medical Research", ends up "".
        For i = 0 To splitWords.Length - 1
            Dim word As String = splitWords(i)
            If splitWords.Length > 1 Then
                For Each pharmaTerm In genericWords
                    Dim distance As Integer = LevenshteinDistance(word.ToLower(), pharmaTerm.ToLower())

                    If distance <= 2 And pharmaTerm.Length >= 6 Then
                        ' word looks like  pharmaTerm, truncate after the fuzzy match
                        splitWords(i) = ""
                        Exit For
                    ElseIf distance <= 1 Then
                        ' word looks like  pharmaTerm, truncate after the fuzzy match
                        splitWords(i) = ""
                        Exit For
                    End If
                Next
            End If
        Next

        simplified = String.Join(" ", splitWords).Trim

        ' Collapse multiple spaces into one
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\s{2,}", " ")

        ' Collapse multiple spaces into one
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "\s{2,}", " ")
        ' Strips any run of spaces, commas, periods or hyphens left at the end, so "Blue River -"
        ' becomes "Blue River".
        simplified = System.Text.RegularExpressions.Regex.Replace(simplified, "[\s,.-]+$", "").Trim()

        Return simplified
    End Function

    ''' <summary>
    ''' Edit distance by dynamic programming: d(i, j) is the fewest single-character insertions,
    ''' deletions or substitutions turning the first i characters of s into the first j of t, so
    ''' d(n, m) is the answer. Comparison is case-sensitive, which is why Simplify_Manufacturer_Name
    ''' lowercases both sides. Example: "labz" to "labs" is 1, "bio" to "blue" is 3.
    ''' </summary>
    Public Function LevenshteinDistance(s As String, t As String) As Integer
        Dim n = s.Length
        Dim m = t.Length
        ' Bounds are inclusive, so this allocates (n + 2) by (m + 2) cells; only rows 0 to n and
        ' columns 0 to m are used.
        Dim d(n + 1, m + 1) As Integer

        ' An empty string costs one edit per character of the other, so the table is not needed.
        If n = 0 Then Return m
        If m = 0 Then Return n

        ' Turning a prefix into the empty string, or the empty string into a prefix, costs the
        ' prefix length.
        For i = 0 To n
            d(i, 0) = i
        Next

        For j = 0 To m
            d(0, j) = j
        Next

        For i = 1 To n
            For j = 1 To m
                Dim cost = If(s(i - 1) = t(j - 1), 0, 1)
                ' Takes the cheapest of deleting from s, inserting into s, or substituting, which
                ' is free when the two characters are equal.
                d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + cost)
            Next
        Next

        Return d(n, m)
    End Function

    ''' <summary>
    ''' Draws the original into a new bitmap of the same size through a color matrix: each output
    ''' red, green and blue becomes 0.3R + 0.59G + 0.11B of the source and alpha passes through. The
    ''' weights sum to 1, so white stays white, and pure red (255, 0, 0) becomes a gray of roughly
    ''' 76. The original image is not modified; the returned Bitmap is a new object the caller is
    ''' responsible for disposing.
    ''' </summary>
    Public Function Convert_To_Grayscale(original As System.Drawing.Image) As System.Drawing.Image
        Dim grayscale As System.Drawing.Image = New Bitmap(original.Width, original.Height)
        Dim g As Graphics = Graphics.FromImage(grayscale)
        Dim colorMatrix As New ColorMatrix(New Single()() _
                           {New Single() {0.3, 0.3, 0.3, 0, 0},
                           New Single() {0.59, 0.59, 0.59, 0, 0},
                           New Single() {0.11, 0.11, 0.11, 0, 0},
                           New Single() {0, 0, 0, 1, 0},
                           New Single() {0, 0, 0, 0, 1}})
        Dim ia As New ImageAttributes()

        ia.SetColorMatrix(colorMatrix)
        g.DrawImage(original, New Rectangle(0, 0, original.Width, original.Height), 0, 0, original.Width, original.Height, GraphicsUnit.Pixel, ia)
        ' Only the Graphics and ImageAttributes are disposed here; the new bitmap is returned
        ' undisposed.
        g.Dispose()
        ia.Dispose()
        ' Tag is copied so any data the caller attached to the source image travels with the gray
        ' copy.
        grayscale.Tag = original.Tag
        Return grayscale
    End Function

    ''' <summary>
    ''' Decrypts a reply with AES_Decrypt, splits it on the literal three-character separator "{|}",
    ''' and picks the result by field count: 10 fields give an Xmit_Stats_Data_Struc, 13 give an
    ''' Xmit_Key_Data_Struc, any other count gives the string "Invalid Reply", so callers must test
    ''' the returned object's type before using it.
    ''' </summary>
    Public Function Return_Socket_Response(ByVal return_msg As String) As Object
        Dim separators As String = "{|}"
        Dim Stat_Data As Xmit_Stats_Data_Struc = Reset_Xmit_Stats()
        Dim Key_data As Xmit_Key_Data_Struc
        Dim Response_Fields() As String

        return_msg = AES_Decrypt(return_msg)
        Response_Fields = Split(return_msg, separators)     ' Separate response
        ' Every flag below is True only when its field reads "TRUE" in any letter case.
        Stat_Data.Processed_Ok = False
        ' Fields 0 to 8 map in order to task, parameters, processed flag, active flag, version,
        ' message, pharmacy name, phone and DEA; field 9 is not read, and members not assigned
        ' keep the values from Reset_Xmit_Stats.
        If Response_Fields.Length = 10 Then ' Msg starts with Pharm_Name and no 4th parameter
            '"OK|Validate_GUID_Key|{|}|True|Active|4.5| Pharm Name     |{|} Pharm Phone number|{|}DEA"   ===> 10 Parameters
            Stat_Data.Task = Response_Fields(0)
            Stat_Data.Parameters = Response_Fields(1)
            Stat_Data.Processed_Ok = (Response_Fields(2).ToUpper = "TRUE")
            Stat_Data.Status_Active = (Response_Fields(3).ToUpper = "TRUE")
            Stat_Data.Version = Response_Fields(4)
            Stat_Data.Return_Msg = Response_Fields(5)
            Stat_Data.Pharm_Name = Response_Fields(6)
            Stat_Data.Pharm_Phone = Response_Fields(7)
            Stat_Data.DEA = Response_Fields(8)
            Return Stat_Data

        ElseIf Response_Fields.Length = 13 Then
            Key_data.Task = Response_Fields(0)
            Key_data.In_Key = Response_Fields(4)
            Key_data.Parameters = Response_Fields(5)
            Key_data.Valid_Call = (Response_Fields(6).ToUpper = "TRUE")
            Key_data.Key_Status = Response_Fields(7)
            Key_data.Pharm_Phone = ""
            Key_data.Pharm_Name = Response_Fields(1)
            Key_data.CPU_Id = Response_Fields(2)
            Key_data.Pharm_ID = Response_Fields(3)
            Key_data.Return_Key = Response_Fields(8)
            Key_data.Return_Msg = Response_Fields(9)
            Key_data.Version = Response_Fields(10)
            Key_data.Pharm_Phone = Response_Fields(11)
            Return Key_data
        Else
            Return "Invalid Reply"
        End If
    End Function

    ''' <summary>
    ''' Starts the service whenever its status is anything but Running, including start-pending or
    ''' stop-pending states, and returns without waiting for it to come up. Any exception, such as
    ''' the service not being installed or no right to start it, is caught and ignored, so the
    ''' caller gets no signal either way.
    ''' </summary>
    Public Sub Check_My_Socket_Reader()
        Dim sc As ServiceController = Nothing
        Try
            sc = New ServiceController("Zentaza_HL7_Socket_Listener")
            If sc.Status.Equals(ServiceControllerStatus.Running) Then
            Else
                sc.Start()
            End If
        Catch ex As Exception

        Finally
            ' Disposing in Finally releases the controller whether or not Start threw; sc is
            ' Nothing only if construction itself failed.
            If sc IsNot Nothing Then sc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as Check_My_Socket_Reader for a second service: start it if not Running, ignore
    ''' all errors, dispose the controller in Finally.
    ''' </summary>
    Public Sub Check_HL7_Service()
        Dim sc As ServiceController = Nothing
        Try
            sc = New ServiceController("Zentaza_HL7_Service")
            If sc.Status.Equals(ServiceControllerStatus.Running) Then
            Else
                sc.Start()
            End If
        Catch ex As Exception

        Finally
            If sc IsNot Nothing Then sc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' For UNC paths, unless No_Ping is True, pings the host first: "\\server\share\dir" has its
    ''' leading backslashes trimmed and splits into "server", "share", "dir", and "server" is
    ''' pinged. An unanswered ping or any exception from the ping returns False; otherwise, and for
    ''' local paths, the directory check decides. A Nothing path returns True.
    ''' </summary>
    Public Function Directory_Exists(ByVal Dir_Path As String, ByVal No_Ping As Boolean) As Boolean
        If Dir_Path Is Nothing Then Return True
        If Dir_Path.StartsWith("\\") And Not No_Ping Then
            Dim Components() As String = Split(Dir_Path.TrimStart(CType("\", Char)), CType("\", String))
            Try
                If My.Computer.Network.Ping(Components(0)) = True Then Return My.Computer.FileSystem.DirectoryExists(Dir_Path)
                Return False
            Catch ex As Exception
                Return False
            End Try
        Else
            Return My.Computer.FileSystem.DirectoryExists(Dir_Path)
        End If
    End Function

    Private disposedValue As Boolean = False        ' To detect redundant calls
    Private ReadOnly WTS_CURRENT_SERVER_HANDLE As IntPtr = IntPtr.Zero

    ' A running program's own name: under Mono every managed program runs as the runtime ("mono-sgen"), so off
    ' Windows it is the name of the first .exe on the process's command line. Mono reads the name live, so a
    ' process that ended after the list was taken gives "" (Windows keeps the name from the list).
    Public Shared Function Program_Name(P As Process) As String
        Try
            If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
                ' /proc/<pid>/cmdline holds the arguments separated by NUL characters; the first
                ' one ending in .exe in any letter case wins, so "/usr/bin/runtime
                ' /opt/app/Tool.exe" gives "Tool".
                For Each Arg As String In IO.File.ReadAllText("/proc/" & P.Id & "/cmdline").Split(ChrW(0))
                    If Arg.ToUpper.EndsWith(".EXE") Then Return IO.Path.GetFileNameWithoutExtension(Arg)
                Next
            End If
            ' Reached on Windows, and off Windows when no argument ends in .exe.
            Return P.ProcessName
        Catch ex As Exception
            ' Any failure, such as an unreadable /proc entry, yields an empty name rather than an
            ' exception.
            Return ""
        End Try
    End Function
End Class
