Imports Common
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq
Imports Zentaza.Medinfo_Module


Module RxNav_Module
    Private Common As New SQL_Cls(Nothing)
    Private Cmn_NonSQL As New Common.Non_SQL()
    'http://rxnav.nlm.nih.gov/REST/rxcui/20623/related.json?tty=SCD'''
    '''<summary>
    '''1. Get the Related NDC data for the Master NDC code
    '''2. Pass each for processing to the Do_NDC
    '''</summary>
    Private RxCUI_url_1 As String = "https://rxnav.nlm.nih.gov/REST/rxcui/"
    Private NDC_Properties As String = "https://rxnav.nlm.nih.gov/REST/ndcproperties?id="   '00002014101
    Public RXCUI_Drug_Forms As String = "https://rxnav.nlm.nih.gov/REST/rxcui/%%/related?tty=DF"
    Public FindRxCui As String = "https://rxnav.nlm.nih.gov/REST/rxcui?idtype=NDC&id="
    'also genericcode"""
    Dim Shape_lst As New List(Of FormColorItem)
    Dim Color_lst As New List(Of FormColorItem)
    '''<summary>
    ''' Windows physical form doesn't yield any Drug Form data. Using this RxCUI, I can query Dailymed website maintained by the FDA 
    ''' which has a field Dosage Form: HARD GELATIN CAPSULE. I wonder if it is available via a REST call. It should be...
    ''' https://www.drugs.com/imprints/tylenol-327-1305.html
    '''<Property_Concept>
    '''<Property_Name>PHARM_CLASSES</Property_Name>
    '''<Property_Value>N0000011340#Analgesic [EPC],N0000009398#Antipyretic [EPC],N0000011333#Cyclooxygenase Inhibitor [EPC] </Property_Value>
    '''<Property_Concept>
    '''<Property_Concept>
    '''<Property_Name>DEA_SCHEDULE</Property_Name>
    '''<Property_Value>C48675<Property_Value>
    '''<Property_Concept>
    ''' </summary>
    Sub Load_Form_List()


        ' The Count = 0 guards fill each list once per process, so repeated calls from Load_NDC11
        ' and Find_Single_NDC11 do nothing.
        If Color_lst.Count = 0 Then
            Color_lst.Add(New FormColorItem With {.Code = "C48325", .Item_Value = "WHITE"})
            Color_lst.Add(New FormColorItem With {.Code = "C48330", .Item_Value = "YELLOW"})
            Color_lst.Add(New FormColorItem With {.Code = "C48333", .Item_Value = "BLUE"})
            Color_lst.Add(New FormColorItem With {.Code = "C48332", .Item_Value = "BROWN"})
            Color_lst.Add(New FormColorItem With {.Code = "C48324", .Item_Value = "GRAY"})
            Color_lst.Add(New FormColorItem With {.Code = "C48329", .Item_Value = "GREEN"})
            Color_lst.Add(New FormColorItem With {.Code = "C48331", .Item_Value = "ORANGE"})
            Color_lst.Add(New FormColorItem With {.Code = "C48328", .Item_Value = "PINK"})
            Color_lst.Add(New FormColorItem With {.Code = "C48327", .Item_Value = "PURPLE"})
            Color_lst.Add(New FormColorItem With {.Code = "C48326", .Item_Value = "RED"})
            Color_lst.Add(New FormColorItem With {.Code = "C48334", .Item_Value = "TURQUOISE"})
            Color_lst.Add(New FormColorItem With {.Code = "C48323", .Item_Value = "BLACK"})
        End If
        If Shape_lst.Count = 0 Then
            Shape_lst.Add(New FormColorItem With {.Code = "C48335", .Item_Value = "BULLET"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48336", .Item_Value = "CAPSULE"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48337", .Item_Value = "CLOVER"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48338", .Item_Value = "DIAMOND"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48339", .Item_Value = "DOUBLE CIRCLE"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48340", .Item_Value = "FREEFORM"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48341", .Item_Value = "GEAR"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48342", .Item_Value = "HEPTAGON (7 sided)"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48343", .Item_Value = "HEXAGON (6 sided)"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48344", .Item_Value = "OCTAGON (8 sided)"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48345", .Item_Value = "OVAL"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48346", .Item_Value = "PENTAGON (5 sided)"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48347", .Item_Value = "RECTANGLE"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48348", .Item_Value = "ROUND"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48349", .Item_Value = "SEMI-CIRCLE"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48350", .Item_Value = "SQUARE"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48351", .Item_Value = "TEAR"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48352", .Item_Value = "TRAPEZOID"})
            Shape_lst.Add(New FormColorItem With {.Code = "C48353", .Item_Value = "TRIANGLE"})
        End If
    End Sub


    '''<summary>
    ''' Inserts The NDC data Based on status
    ''' If a bad code is passed in, updt will remain false
    '''</summary>
    Public Function Insert_NDC(ByVal row As Common.Non_SQL.RxNav_NDCData_Struc, ByVal Verified_Status As String) As Boolean
        Dim Updt As Boolean = False
        ' Every row gets the same fixed LAST_UPDT of 2000-01-01 00:00:00, not the time of the
        ' lookup.
        Dim Dte As String = Format(New Date(2000, 1, 1), "yyyy-MM-dd HH:mm:ss")
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        If Common.OpenConnection2(SQL.Conn, Common.Drug_DataBase, True, True) = True Then
            ' This delete runs outside the Try, so a failure here reaches the caller instead of
            ' returning False. Deleting before inserting keeps one row per NDC_NO.
            SQL.Cmd.CommandText = "DELETE FROM NDC WHERE NDC_NO = @NDC_NO"
            SQL.Cmd.Parameters.Clear()
            SQL.Cmd.Parameters.AddWithValue("@NDC_NO", row.NDC_No)
            Try
                SQL.Cmd.ExecuteNonQuery()
            Catch
                SQL.Dispose()
                Throw
            End Try

            Try
                SQL.Cmd.CommandText = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, LAST_UPDT, " &
                    "BRAND_NAME, GENERIC_NAME, DRUG_MFG, CSA_SCHEDULE, IMPRINT, VERIFIED_STATUS, PHOTO_ID, SOURCE, DRUG_BATCH,DRUG_EXPIRY) VALUES(" &
                    "@NDC_NO, @DRUG_NAME, @DRUG_FORM, @DRUG_DESC, @LAST_UPDT, @BRAND_NAME, @GENERIC_NAME, @DRUG_MFG, @CSA_SCHEDULE, @IMPRINT, @VERIFIED_STATUS, @PHOTO_ID,'F','','' )"
                SQL.Cmd.Parameters.Clear()
                SQL.Cmd.Parameters.AddWithValue("@NDC_NO", row.NDC_No)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_NAME", row.Name.Trim)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_FORM", row.Form.Trim)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_DESC", row.Desc.Trim)
                SQL.Cmd.Parameters.AddWithValue("@LAST_UPDT", Dte)
                SQL.Cmd.Parameters.AddWithValue("@BRAND_NAME", row.Brand.Trim)
                SQL.Cmd.Parameters.AddWithValue("@GENERIC_NAME", row.Generic.Trim)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_MFG", row.Mfg.Trim)
                SQL.Cmd.Parameters.AddWithValue("@CSA_SCHEDULE", row.CSA_Schedule)
                SQL.Cmd.Parameters.AddWithValue("@IMPRINT", row.Imprint.Trim)
                SQL.Cmd.Parameters.AddWithValue("@VERIFIED_STATUS", Verified_Status)
                SQL.Cmd.Parameters.AddWithValue("@PHOTO_ID", row.photo_id)
                Call SQL.Cmd.ExecuteNonQuery()

                SQL.Cmd.CommandText = "DELETE FROM NDC WHERE NDC_NO = @NDC_NO"
                SQL.Cmd.Parameters.Clear()
                ' This writes a second copy keyed by the first 9 characters of the NDC, e.g.
                ' 00002014101 is also stored as 000020141. An NDC_No shorter than 9 characters
                ' throws here, and the catch then returns False even though the full-length row is
                ' already written.
                SQL.Cmd.Parameters.AddWithValue("@NDC_NO", row.NDC_No.Substring(0, 9))
                SQL.Cmd.ExecuteNonQuery()

                SQL.Cmd.CommandText = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, LAST_UPDT, " &
                    "BRAND_NAME, GENERIC_NAME, DRUG_MFG, CSA_SCHEDULE, IMPRINT, VERIFIED_STATUS, PHOTO_ID, SOURCE,DRUG_BATCH,DRUG_EXPIRY) VALUES(" &
                    "@NDC_NO, @DRUG_NAME, @DRUG_FORM, @DRUG_DESC, @LAST_UPDT, @BRAND_NAME, @GENERIC_NAME, @DRUG_MFG, @CSA_SCHEDULE, @IMPRINT, @VERIFIED_STATUS, @PHOTO_ID,'F','','')"
                SQL.Cmd.Parameters.Clear()
                SQL.Cmd.Parameters.AddWithValue("@NDC_NO", row.NDC_No.Substring(0, 9))
                SQL.Cmd.Parameters.AddWithValue("@DRUG_NAME", row.Name.Trim)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_FORM", row.Form.Trim)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_DESC", row.Desc.Trim)
                SQL.Cmd.Parameters.AddWithValue("@LAST_UPDT", Dte)
                SQL.Cmd.Parameters.AddWithValue("@BRAND_NAME", row.Brand.Trim)
                SQL.Cmd.Parameters.AddWithValue("@GENERIC_NAME", row.Generic.Trim)
                SQL.Cmd.Parameters.AddWithValue("@DRUG_MFG", row.Mfg.Trim)
                SQL.Cmd.Parameters.AddWithValue("@CSA_SCHEDULE", row.CSA_Schedule)
                SQL.Cmd.Parameters.AddWithValue("@IMPRINT", row.Imprint.Trim)
                SQL.Cmd.Parameters.AddWithValue("@VERIFIED_STATUS", Verified_Status)
                SQL.Cmd.Parameters.AddWithValue("@PHOTO_ID", row.photo_id)
                Call SQL.Cmd.ExecuteNonQuery()

                Updt = True
            Catch ex As Exception

            End Try
        End If
        ' Close runs even when OpenConnection2 returned False.
        SQL.Conn.Close()
        SQL.Dispose()
        Return Updt
    End Function

    ''' <summary>
    ''' Every string field starts as "" so later Trim and &lt;&gt; "" checks do not meet Nothing.
    ''' ByRef is needed because a structure passed ByVal would be copied and the reset lost.
    ''' </summary>
    Public Sub Init_NDC_Struc(ByRef row As Common.Non_SQL.RxNav_NDCData_Struc)

        row.NDC_No = ""
        row.Name = ""
        row.Form = ""
        row.Shape = ""
        row.Color = ""
        row.Desc = ""
        row.Mfg = ""
        row.Brand = ""
        row.Generic = ""
        row.Imprint = ""
        row.CSA_Schedule = ""
        row.photo_id = 0
    End Sub
    ''' <param name="ndc11">
    '''If status is "N" then the information is not available from RxNav
    '''The Ingredient list is intentionally not filled since I don't see the value in that and Windows Physician
    '''program also doesn't provide that.
    ''' </param>
    Public Function Load_NDC11(ndc11 As String) As String
        ' This defaults to "N" so any exception during the lookup reports the NDC as unavailable.
        Dim status As String = "N"
        Try
            Load_Form_List()
            status = Do_Related_NDC(ndc11)
        Catch ex As Exception
        End Try

        Return status

    End Function
    '''<summary>
    ''' Does the Exact NDC instead of Related because we know which one we are searching for.
    '''</summary> 
    Public Function Find_Single_NDC11(ndc11 As String) As Common.Non_SQL.RxNav_NDCData_Struc
        Dim row As Common.Non_SQL.RxNav_NDCData_Struc = Nothing
        ' The row is initialised first so an exception still returns a row of empty strings.
        Init_NDC_Struc(row)
        Try
            Load_Form_List()
            row = Do_Exact_NDC(ndc11)
        Catch ex As Exception
        End Try

        Return row
    End Function
    ''' <summary>
    '''Does the actual NDC retrieve for Relation "Product" = 4
    ''' </summary>
    ''' <param name="url">https://rxnav.nlm.nih.gov/REST/relatedndc.xml?ndc=0006-3026-00&relation=product&ndcstatus=active</param>
    ''' <param name="Master_NDc">The NDC that all the related NDC will associate with</param>
    '''******************************************************************************************************************************
    ''' 'TTY(Master)= "Concept Unique Identifier (CUI)":Concept Unique Identifier (CUI)::= Concept Term Type Source (TTY)
    ''' The TTY used in this URL is the same one reported in RxNorm version 2010AC.Abbreviation: Term Type Source
    '''"BPCK":Brand Name Pack::= Branded Drug Form (BDF) + Count of RxNorm Branded Drug Component (BDC)
    '''"BN":Brand Name
    '''"PSN":Prescribable Name
    '''"SBD":Semantic Branded Drug
    '''"SCD":Semantic Clinical Drug
    '''"SBDC":Semantic Branded Drug Component
    '''"SCDC":Semantic Clinical Drug Component
    ''' This is as much information as I could find on the exact meaning of these tty types and where they come from.
    ''' My actual interest lies in how these are to be used for indexing.
    '''EXAMPLES:‘PSN’ e.g., Crestor::= ‘SCD’ e.g., Rosuvastatin Calcium 40 MG Oral Tablet::= ‘SCDC’ e.g., Rosuvastatin Calcium; Oral Tablet
    '''*******************************************************************************************************************************
    '''All other related elements should be "SCD" with a "BN" for any repackages.
    '''Sample Related chart Partial data for a Tablet paracetamik 0067-6316 SCD-BN
    '''<conceptGroup>
    '''<tty>BPCK</tty>    <rxcui>405546</rxcui>
    '''<name>Paracetamol 300 MG / Phenyltoloxamine Citrate 30 MG / Phenylephrine Hydrochloride 5 MG [Conacetol]</name>
    '''<synonym/>
    '''</conceptGroup>
    '''<conceptGroup>
    '''<conceptProperties>
    '''<rxcui>1232818</rxcui>
    '''<name>Conacetol Extra Strength Tablet</name>
    '''<synonym>Ilico</synonym>
    '''<tty>BN</tty>
    '''<language>ENG</language>
    '''<suppress>N</suppress>
    '''<umlscui/>
    '''</conceptProperties>
    ''' Get this info to associate the brand name value to the NDC as a source. we are going to select the master code from the
    ''' drug table if we have it and if not, check the one(BN) from above. <tty>BPCK</tty> - A collection of these. They all have the same root
    ''' name, which becomes the drug names part. They all have the same Drug_Form, Description, Imprint, and other properties.
    ''' An Aspirin tablet from dep is in two_conceptGroups so those two are concatenated for an indexed definition which is the
    ''' usual way this database is searched for an item. E.g. <name>Cisplatin 100 MG in 100 ML Injection</name> and <synonym>Platinex</synonym>
    ''' The other
    ''' The "SBD' is a label (Name and form) that is to be used for prescription by the prescribing physician, pharmacetists and nurses/lay people
    ''' when any changes are made by them because of a perceived problem. It is considered to be a changed product.
    ''' It is the "name" value that is put into RXCUI_Drug, Drug_Name,Brand_name and Generic name.Any "synonyms" which are the Brand names
    ''' get put into the RXCUI_Drug table where they will later be related via the "related" RxCUI codes to get the brand drug name and
    ''' related Generic code that the FDA as-labeled drug table provides [GnrcName] tag.
    ''' The "SBDC" is type 2 of that where the Drug Form is used just as ingredients list in place of any description.
    ''' The "SBDC" is Name:Oran_ Ingredients: Ibuprofen; Oral Tablet
    ''' If I read this right The Monograph code is associated with (points to) the "BDC" code.
    ''' so if we put in ther "BDC" part of this code pak 0067-6316-48       remove(0067) and then a digit (6316)
    ''' "BDC" this is the basic composite drug which has no real code in RxNav. E.G. for Cisplatin 50 MG 6079
    ''' populates all of the labelers own packages of Cisplatin 50 MG / 50 ML in 100 ML Injection. A summary of all of them in other words.
    ''' and such via the rxcui_drug_product table. It is the "Drug_Name in the Drug table
    ''' 'TTY(Master)= "Concept Unique Identifier (CUI)":Concept Unique Identifier (CUI)::= Concept Term Type Source (TTY)
    ''' 'TTY=SCD(Master)=Semantic Clinical Drug  = Non-Branded Product with the same characteristics
    ''' tty=SCD has name= "Aspirin, 81 MG Enteric Coated Tablet Oral" while
    ''' tty=SBD relationship has name= "Aspirin 81 MG Enteric Coated Tablet"
    ''' Always "related" behind these codes is the RxCUI code for a "Related Forms" that
    ''' reference a Monograph code via a "Related Forms" query.
    '''Gets the related codes for max data and then takes just the master one to deal with.
    '''https://rxnav.nlm.nih.gov/REST/rxcui/2835094/related.xml?tty=BPCK
    ''' gets a related RxCUI code for a BPCK for the Master NDC 00254486310
    ''' The related "SBD" codes above give us the ability to get the iDescriptor from the FDA AsLabeled Drug
    ''' table for any new NDC codes.
    '''''(11 digits):  0145-2068-40(10 digits)  01452068      40      (9 digits)
    '''1-4digits
    ''' txt -5-8digits. [rt] -  [pk]
    ''' I get the RxCUI BPCK code for the master NDC number which is always the same then I use the
    ''' full NDC code from the 'SBD' related TTY code above to associate the mster NDC with the related informtion
    ''' of <name>63 MG Iron as Iron Dextran 2.5 ML Injection</name> <synonym>Dextrarinex</synonym>
    '''NDC(Brand) and "SBD" codes from RxNav are always covered and reqritten by the same information from the FDA 
    '''as_labeled_drug and listingcert_date tables whenever that data is updated via DailyMed. 
    ''' The Generic name is taken from the relader (for RxCUI codes because I don't have a better way to get it from FDA"
    ''' The priority is generally: Dailymed.xml file, RxNav for RxCUI codes, Windows Physician and Lexi_Comp which may not be perfect but usually are
    ''' Drug_form with indexing TAB(Tablet), CAP(S) as enteric capsules CAPL for Liquid gel cap
    '''<Property_Concept>
    '''<propName>PRODUCT_NDC</propName>      <propValue>00165016000</propValue>
    ''' <propName>SPL_SET_ID</propName><propValue>34be5c70-1a66-4ad2-88c6-0439a0acd40c</propValue>
    '''<propName>VERSION_NUMBER</propName><propValue>0</propValue>
    '''<propName>MARKETING_CATEGORY</propName><propValue> NDA authorized generic</propValue>
    '''<propName>FINISHED=</propName><propValue>Y</propValue>rx
    '''<propName>MARKETING_START_DATE</propName><propValue>20070129</propValue>  'was "start_marketing_date" from labeler.xml file
    '''<propName> END_MARKETING_DATE</propName><propValue>20120131</propValue>
    ''' <propName>MARKETING_CATEGORY</propName><propValue>NDA authorized generic</propValue>
    ''' <propName>PRODUCT_TYPE_NAME</propName><propValue>HUMAN PRESCRIPTION DRUG</propValue>
    '''<propName>APPLICATION_NUMBER</propName><propValue>NDA020359</propValue>
    ''' <propName>LABELER_NAME</propName><propValue>Ranbaxy Laboratories Limited</propValue>
    '''<propName>SUBSTANCE_NAME</propName><propValue>IBUPROFEN</propValue>
    ''' <propName>SUBSTANCE_NAME</propName><propValue>ROSUVASTATIN CALCIUM</propValue>   will have two of these separated by ,
    ''' <propName>UNII</propName><propValue>G25812ISW3</propValue>'  Unique Ingredient Identifier
    ''' <propName>PHARM_CLASSES</propName><propValue>N0000000199#Non-Aspirin Nonsteroidal Anti-inflammatory Drug [Chemical/Ingredient],
    ''' N0000011333#Cyclooxygenase Inhibitor [EPC],N0000001121#Nonsteroidal Anti-inflammatory Drug [EPC]</propValue>
    ''' <propName>OTC_MONOGRAPH_FINAL=</propName><propValue>??why? part of NSAID monograph </propValue>
    ''' <propName>SCHEDULE</propName><propValue>CI or CII</propValue>
    ''' <propName>SCHEDULE</propName><propValue>CIV</propValue>   This is the DEA code
    ''' If an NDC has the Canadian LOT# format do not allow it to be marked as good for NDC! Error! Warning! no alerts
    ''' <propName>IMPRINT_CODE</propName><propValue>SB215</propValue>   Characters that may be printed on their tablets,LabelerDrug.xml
    ''' <propName>SPLIMPRINT</propName><propValue>SB215</propValue>  Characters that may be printed on their tablets as found in XML file art code 0 See LabelerDrug
    ''' <propName>SPLCOLOR</propName><propValue>YELLOW</propValue>
    ''' <propName>SPLCOLOR</propName><propValue>PURPLE;ORANGE</propValue>
    ''' <propName>COLOR</propName><propValue>C48330</propValue>
    ''' <propName>COLOR</propName><propValue>C48327</propValue>      has this as a code which means there's only one
    ''' <propName>SPLCOLOR</propName><propValue>ORANGE</propValue>
    ''' <propName>NDC9</propName><propValue>000644788</propValue>
    ''' <propName>NDC10</propName><propValue>0006-4478</propValue>
    ''' <propName>LABELER</propName><propValue><This is the labeler code itself>569</propValue>
    ''' <propName>PACKAGING</propName><propValue>24 TABLET, FILM COATED in 1 BOTTLE (00006-3026-00) > 0 CAPSULE, LIQUID FILLED in
    ''' 1 BOTTLE, SPRAY</propValue>
    ''' <propName>SPLSHAPE</propName><propValue>ROUND</propValue><propValue>OBLONG</propValue>
    ''' <propName>SHAPE</propName><propValue><different from oher propop value.C48348</propValue><propValue>C48347</propValue>
    ''' The labels are often two words from FDA but will be representeed by a single code here. Coluors are sometimes two wirds
    ''' <propName>FINISHED</propName><propValue>N</propValue>  Y/N only and lets me know if it is a CanadaLotNum on this one.
    ''' <propName>NDC_SISTER</propName><propValue>NDC9</propValue>
    ''' quantity of powdered perscriptions aside <propName>SIZE</propName><propValue>75 mL</propValue>  SIZE/VOLUME [numeric value] [unit of measure
    ''' 
    ''' Every RxCUI for the NDC has one SCD and maybe an SBD and/or BN.  And Maybe also a BPCK [branded pack) with the combined drugs.
    ''' So I need to associate the SBD [name],BN[synonym],DrugForm,Drug_MFG,CSA_Schedule, Imprint, Shapes, Colors,generic_name, and brand_name
    '''</summary>
    '''<returns> a list of related NDC codes</returns>
    ''' Do_NDC is a loop for all of the master NDC codes it all begins with the rxcui code which one code for all
    Private Function Get_New_RxNav_NDC_List(url As String, Master_NDc As String) As List(Of NDC_List_Struc)
        Dim Lst As New List(Of NDC_List_Struc)
        Try
            Dim XmlResp = httpClient.GetAsync(Non_SQL.Server_URL(url)).GetAwaiter().GetResult()
            If XmlResp.IsSuccessStatusCode Then
                Dim xmlString = XmlResp.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                Dim xmlResource = XDocument.Parse(xmlString)
                ' Elements are matched by LocalName, so any XML namespace on the response is
                ' ignored.
                For Each res In xmlResource.Descendants().Where(Function(x) x.Name.LocalName = "ndcInfo")

                    Dim Item As New NDC_List_Struc
                    ' ?.Value leaves the field Nothing when the element is missing.
                    Item.NDCNO = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "ndc11")?.Value
                    Item.rXCUI = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "rxcui")?.Value
                    'brnd name here
                    Item.DrugName = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "conceptName")?.Value
                    ' the below may not be useful
                    Item.TTY = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "tty")?.Value
                    Item.Status = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "status")?.Value
                    Lst.Add(Item)
                Next
            End If
        Catch ex As Exception
        End Try
        ' unique NDCNo = rXCUI so this one should exist.
        Dim MasterItem = Lst.FirstOrDefault(Function(x) x.NDCNO = Master_NDc)
        ' NDC_List_Struc is a structure, so when the master NDC is absent FirstOrDefault yields a
        ' default item whose rXCUI is Nothing, and the list is then cleared.
        Dim TrueRxCUI As String = If(Not String.IsNullOrEmpty(MasterItem.rXCUI), MasterItem.rXCUI, "")
        If Not String.IsNullOrEmpty(TrueRxCUI) Then
            ' Only entries that share the master's RxCUI are kept. For example, a master with
            ' rxcui 308136 keeps every related NDC whose rxcui is 308136 and drops the rest.
            Lst = Lst.Where(Function(x) x.rXCUI = TrueRxCUI).ToList
        Else
            Lst.Clear()
        End If
        Return Lst
    End Function
    Private Function Get_RxNav_Drug_Form(ByVal RxCUI As String) As String
        ' %% in the template is the placeholder for the RxCUI.
        Dim url As String = RXCUI_Drug_Forms.Replace("%%", RxCUI)
        Dim Drug_form = ""
        Try
            ' The Accept header is set on the shared client. The non-success return and any
            ' exception skip the clear below, leaving the XML Accept header in place for later
            ' requests.
            httpClient.DefaultRequestHeaders.Accept.Clear()
            httpClient.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/xml"))
            Dim XmlResp = httpClient.GetAsync(Non_SQL.Server_URL(url)).GetAwaiter().GetResult()
            If XmlResp.IsSuccessStatusCode Then
                Dim xmlString = XmlResp.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                Dim xmlResource = XDocument.Parse(xmlString)
                For Each res In xmlResource.Descendants().Where(Function(x) x.Name.LocalName = "name")
                    Drug_form &= res.Value & "|"
                Next
            Else
                Return ""
            End If
            httpClient.DefaultRequestHeaders.Accept.Clear()
        Catch ex As Exception
        End Try
        ' The checks run in order, so a group naming both tablet and capsule forms, e.g. "Oral
        ' Tablet|Oral Capsule|", gives "TAB".
        If Drug_form.ToUpperInvariant.Contains("TABLET") Then
            Return "TAB"
        ElseIf Drug_form.ToUpperInvariant.Contains("CAPSULE") Then
            Return "CAP"
        ElseIf Drug_form.ToUpperInvariant.Contains("LOZENGE") Then
            Return "LOZ"
        End If
        ' Any form other than tablet, capsule or lozenge, and any failed request, gives an empty
        ' string.
        Return ""   'only meaning full solid forms here but any could be inserted.
    End Function
    Private Function Do_Related_NDC(ndc11 As String) As String
        Dim row As Common.Non_SQL.RxNav_NDCData_Struc = Nothing
        Dim Lst As List(Of NDC_List_Struc)
        Dim CSA As String = ""
        Dim status As String = "?"
        ' Only active NDCs related by product are requested, and the master ndc11 is passed again
        ' to pick the RxCUI group.
        Lst = Get_New_RxNav_NDC_List("https://rxnav.nlm.nih.gov/REST/relatedndc.xml?ndc=" & ndc11 & "&relation=product&ndcstatus=active", ndc11)
        ' Sort uses NDC_List_Struc.CompareTo, which orders by NDCNO descending.
        Lst.Sort()
        If Lst.Count = 0 Then
            status = "N"
        End If
        Dim Verified As String = ""
        ' status stays "?" until the loop reaches the master NDC. Because the list is sorted
        ' descending, rows with higher NDC numbers are inserted before it.
        For x = 0 To Lst.Count - 1
            If Lst(x).NDCNO = ndc11 AndAlso status <> "N" Then
                status = "Y"
            End If
            CSA = Get_CSA(Get_RxNav_Property(RxCUI_url_1 & Lst(x).rXCUI & "/property?propName=SCHEDULE", "propValue"))
            ' The RxNorm id is looked up from the master ndc11 on every pass, not from the current
            ' entry, so every related NDC gets the master's dosage form.
            Dim RxNormId As String = Get_RxNav_Property(FindRxCui & ndc11, "rxnormId")
            Init_NDC_Struc(row)
            Verified = ""
            row.NDC_No = Lst(x).NDCNO
            row.Form = Get_RxNav_Drug_Form(RxNormId)
            Verified &= "F"
            Dim ConceptProps As New List(Of ConceptProperties)
            ' A TTY starting with SBD, or equal to BN, takes the branded path and one starting
            ' with SCD takes the clinical path. Any other TTY, such as BPCK or GPCK, fills only
            ' form, schedule and the NDC properties.
            If Lst(x).TTY.StartsWith("SBD") Or Lst(x).TTY = "BN" Then
                ConceptProps = Get_RxNav_Related_Property(RxCUI_url_1 & Lst(x).rXCUI & "/related?tty=SBD")
                If ConceptProps.Count > 0 Then
                    If ConceptProps(0).synonym.Trim.Length > 0 Then
                        row.Name = ConceptProps(0).synonym
                        Verified &= "N"
                    Else
                        row.Name = ConceptProps(0).name
                        Verified &= "N"
                    End If
                End If
                ' For branded entries the generic name comes from the entry's conceptName and
                ' Brand is left empty.
                row.Generic = Cmn_NonSQL.SimplifyDrugName(Lst(x).DrugName, True)
                Verified &= "G"
                row.Brand = ""
            ElseIf Lst(x).TTY.StartsWith("SCD") Then
                ConceptProps = Get_RxNav_Related_Property(RxCUI_url_1 & Lst(x).rXCUI & "/related?tty=BN")
                row.Brand = ""
                If ConceptProps.Count > 0 AndAlso ConceptProps(0).name.Trim.Length > 0 Then
                    row.Brand = Cmn_NonSQL.SimplifyDrugName(ConceptProps(0).name, True)
                End If
                ' This falls back to the entry's own conceptName when no brand concept is
                ' returned.
                If row.Brand = "" Then
                    row.Brand = Cmn_NonSQL.SimplifyDrugName(Lst(x).DrugName, True)
                End If
                Verified &= "B"
                row.Generic = ""
                ConceptProps = Get_RxNav_Related_Property(RxCUI_url_1 & Lst(x).rXCUI & "/related?tty=SCD")
                If ConceptProps.Count > 0 Then
                    row.Name = ConceptProps(0).name
                End If
            End If
            ' The name is simplified before the 200-character cut.
            row.Name = Cmn_NonSQL.SimplifyDrugName(row.Name, True)
            If row.Name <> "" Then
                row.Name = row.Name.Substring(0, Math.Min(row.Name.Length, 200))
            End If
            row.CSA_Schedule = CSA
            Verified &= "C"
            row.NDC_No = Lst(x).NDCNO
            Get_RxNav_NDC_Properties(row)
            If row.Mfg.Trim.Length > 0 Then
                Verified &= "M"
            End If
            If row.Shape <> "" Then
                ' Desc is built as "Shape, Color Txt: imprint", so ROUND, WHITE and SB215 give
                ' "Round, White Txt: SB215". With no shape but a colour, it starts with ", ".
                row.Desc = StrConv(row.Shape, VbStrConv.ProperCase)
                Verified &= "D"
            End If
            If row.Color <> "" Then
                row.Desc &= ", " & StrConv(row.Color, VbStrConv.ProperCase)
            End If
            If row.Imprint.Trim <> "" Then
                If row.Imprint.ToUpper.Contains("[OR]") Then
                    Dim OrPos As Integer = row.Imprint.ToUpper.IndexOf("[OR]")
                    ' This keeps the text before "[OR]" without trailing spaces, e.g. "SB215 [OR]
                    ' X" has OrPos 6 and yields "SB215".
                    row.Desc &= " Txt: " & row.Imprint.Substring(0, OrPos).TrimEnd()
                    Verified &= "I"
                Else
                    row.Desc &= " Txt: " & row.Imprint
                    Verified &= "I"
                End If
            End If
            ' Once status is "N" it stays "N" for the rest of the loop, and later rows are still
            ' inserted but their result is ignored. Before that point, a failed insert turns
            ' status to "N".
            If row.Form Is Nothing Or row.Name Is Nothing Or row.Desc Is Nothing Then
                status = "N"
            ElseIf status <> "N" Then
                If Not Insert_NDC(row, Verified) Then
                    status = "N"
                End If
            Else
                Insert_NDC(row, Verified)
            End If
        Next
        Return status
    End Function
    Private Function Do_Exact_NDC(ndc11 As String) As Common.Non_SQL.RxNav_NDCData_Struc
        Dim row As Common.Non_SQL.RxNav_NDCData_Struc = Nothing
        Dim Lst As List(Of NDC_List_Struc)
        Dim CSA As String = ""
        Init_NDC_Struc(row)
        ' These are process-wide settings: TLS 1.2 and no Expect: 100-continue apply to every
        ' later connection, including those made by Do_Related_NDC.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        System.Net.ServicePointManager.Expect100Continue = False
        Lst = Get_New_RxNav_NDC_List("https://rxnav.nlm.nih.gov/REST/relatedndc.xml?ndc=" & ndc11 & "&relation=product&ndcstatus=active", ndc11)
        Lst.Sort()
        For x = 0 To Lst.Count - 1
            If Lst(x).NDCNO = ndc11 Then
                CSA = Get_CSA(Get_RxNav_Property(RxCUI_url_1 & Lst(x).rXCUI & "/property?propName=SCHEDULE", "propValue"))
                Dim RxNormId As String = Get_RxNav_Property(FindRxCui & ndc11, "rxnormId")
                Get_RxNav_Drug_Form(RxNormId)
                Init_NDC_Struc(row)
                row.NDC_No = Lst(x).NDCNO
                row.Form = Get_RxNav_Drug_Form(RxNormId)
                Dim ConceptProps As New List(Of ConceptProperties)
                ' This follows the same branded and clinical paths as Do_Related_NDC but builds no
                ' Verified string.
                If Lst(x).TTY.StartsWith("SBD") Or Lst(x).TTY = "BN" Then
                    ConceptProps = Get_RxNav_Related_Property(RxCUI_url_1 & Lst(x).rXCUI & "/related?tty=SBD")
                    If ConceptProps.Count > 0 Then
                        If ConceptProps(0).synonym.Trim.Length > 0 Then
                            row.Name = ConceptProps(0).synonym
                        Else
                            row.Name = ConceptProps(0).name
                        End If
                    End If
                    row.Generic = Cmn_NonSQL.SimplifyDrugName(Lst(x).DrugName, True)
                ElseIf Lst(x).TTY.StartsWith("SCD") Then
                    ConceptProps = Get_RxNav_Related_Property(RxCUI_url_1 & Lst(x).rXCUI & "/related?tty=BN")
                    row.Brand = ""
                    If ConceptProps.Count > 0 AndAlso ConceptProps(0).name.Trim.Length > 0 Then
                        row.Brand = Cmn_NonSQL.SimplifyDrugName(ConceptProps(0).name, True)
                    End If
                    If row.Brand = "" Then
                        row.Brand = Cmn_NonSQL.SimplifyDrugName(Lst(x).DrugName, True)
                    End If
                    ConceptProps = Get_RxNav_Related_Property(RxCUI_url_1 & Lst(x).rXCUI & "/related?tty=SCD")
                    If ConceptProps.Count > 0 Then
                        row.Name = ConceptProps(0).name
                    End If
                End If
                row.Name = Cmn_NonSQL.SimplifyDrugName(row.Name, True)
                If row.Name <> "" Then
                    row.Name = row.Name.Substring(0, Math.Min(row.Name.Length, 200))
                End If
                row.CSA_Schedule = CSA
                row.NDC_No = Lst(x).NDCNO
                Get_RxNav_NDC_Properties(row)
                If row.Shape <> "" Then
                    row.Desc = StrConv(row.Shape, VbStrConv.ProperCase)
                End If
                If row.Color <> "" Then
                    row.Desc &= ", " & StrConv(row.Color, VbStrConv.ProperCase)
                End If
                If row.Imprint.Trim <> "" Then
                    If row.Imprint.ToUpper.Contains("[OR]") Then
                        Dim OrPos As Integer = row.Imprint.ToUpper.IndexOf("[OR]")
                        row.Desc &= " Txt: " & row.Imprint.Substring(0, OrPos).TrimEnd()
                    Else
                        row.Desc &= " Txt: " & row.Imprint
                    End If
                End If
            End If
        Next
        ' Only the entry whose NDCNO equals ndc11 fills the row; with no match the row keeps its
        ' empty initial values. Nothing is written to the database here.
        Return row
    End Function
    '''<example> 
    '''<ndcInfo><ndc11>00068011260</ndc11>
    ''' <ndcstatus>active</ndcstatus>
    ''' <rxcui>308136</rxcui>
    ''' <conceptName>Acetaminophen 325 MG</conceptName>
    ''' <tty>BPCK</tty>
    ''' <status>current</status>
    ''' </ndcInfo>
    ''' '''''<ndcInfo><ndc11>68645010860</ndc11>   <ndcstatus>active</ndcstatus>   <rxcui>705137</rxcui>
    '''<conceptName>Allergy Relief 25 MG [CVS]</conceptName>
    '''<tty>GPCK</tty>
    '''<status>current</status>
    '<?xml version="1.0" encoding="UTF-8" standalone="yes"?>
    '<rxnormdata><ndcInfo><ndc11>68391004301</ndc11><ndcstatus>active</ndcstatus><rxcui>308136</rxcui>
    '<conceptName>Acetaminophen 325 MG</conceptName><tty>BPCK</tty><status>current</status>
    '</ndcInfo>
    '</rxnormdata>
    '###############################################################################################
    '<propertyConcept>
    ' <propName>PRODUCT_NDC</propName>
    ' <propValue>00481456310</propValue>
    '</propertyConcept>
    ' Resonance: and has less than the following TTY codes
    '- ‘SBD’ e.g., Crestor::= SCD’ e.g., Rosuvastatin Calcium 40 MG Oral Tablet::= ‘SCDC’ e.g., Rosuvastatin Calcium; Oral Tablet
    '-SBDC’ e.g., Rosuvastatin Calcium 40 MG Oral Tablet [Crestor]::= ‘SCD’ e.g., Rosuvastatin Calcium 40 MG Oral Tablet::= ‘SCDC’
    'e.g., Rosuvastatin Calcium; Oral Tablet
    'https://rxnav.nlm.nih.gov/REST/ndcstatus.xml?ndc=49483603202
    ' active.<?xml version="1.0" encoding="UTF-8" standalone="yes"?>
    Private Sub Get_RxNav_NDC_Properties(ByRef row As Common.Non_SQL.RxNav_NDCData_Struc)
        ' NDC_Properties ends in "id=", so the NDC is appended as the query value.
        Dim url As String = NDC_Properties & row.NDC_No ' always active here
        Try
            Dim XmlResp = httpClient.GetAsync(Non_SQL.Server_URL(url)).GetAwaiter().GetResult()
            If XmlResp.IsSuccessStatusCode Then
                Dim xmlString = XmlResp.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                Dim xmlResource = XDocument.Parse(xmlString)
                For Each res In xmlResource.Descendants().Where(Function(x) x.Name.LocalName = "propertyConcept")

                    Dim propName As String = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "propName")?.Value
                    Dim propValue As String = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "propValue")?.Value

                    ' propName?. avoids a throw on a concept with no propName. A later property
                    ' with the same name overwrites an earlier one.
                    Select Case propName?.ToUpperInvariant
                        Case "COLOR"
                            ' Colour and shape codes not in the lists loaded by Load_Form_List
                            ' become "".
                            row.Color = Get_Color(propValue)
                        Case "SHAPE"
                            row.Shape = Get_Shape(propValue)
                        Case "LABELER"  ' Labeler name
                            row.Mfg = Cmn_NonSQL.Simplify_Manufacturer_Name(propValue)
                        Case "IMPRINT_CODE"  'Letters printed on the tablet
                            row.Imprint = propValue
                        Case Else
                    End Select
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    'https://rxnav.nlm.nih.gov/REST/rxcui/38508/property.xml?propName=SCHEDULE
    '''<summary>
    ''' Returns the value of the first element with the given local name. Acts only on the first value returned from a search
    ''' <property_Concept>
    ''' <propName>I-V route</propName>   
    ''' <propValue>EPI#Epidural [EPI] </propValue>
    ''' <property_Concept>
    ''' </summary>
    ''' <param name="url">The RxNav REST url</param> 
    Private Function Get_RxNav_Property(url As String, ByVal LocalName As String) As String

        ' This request is outside the Try, so a network exception reaches the caller. The result
        ' is Nothing when the element is absent, and "" on a failed status or unparsable XML.
        Dim XmlResp = httpClient.GetAsync(Non_SQL.Server_URL(url)).GetAwaiter().GetResult()
        If XmlResp.IsSuccessStatusCode Then
            Dim xmlString = XmlResp.Content.ReadAsStringAsync().GetAwaiter().GetResult()
            Dim x As XElement
            Try
                Dim xmlResource = XDocument.Parse(xmlString)
                x = xmlResource.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = LocalName)
                Return x?.Value
            Catch ex As Exception
            End Try
        End If
        Return ""
    End Function
    'Drug Form (RxCUI) tty=DF
    'https://rxnav.nlm.nih.gov/REST/rxcui/332517/related?tty=DF
    ' There are a ton of elements. They have a BN or are part of a group: there are only 5 other kinds with interest: just "SBD and
    '"BPCK" and the two "needed" tty core codes above SBD usually has the drug_form that FDA should but doesn't have.
    '<relatedGroup><rxcui>332517</rxcui>
    '<conceptGroup><tty>SBDC</tty>  -Acetaminophen 325 MG [Tylenol] Ingredients: Tablet, Film Coated
    '<conceptProperties><rxcui>860992</rxcui><name>Acetaminophen 325 MG [Tylenol]</name><synonym/><tty>SBD</tty>Drug even if 0 drug form
    '<language>ENG</language><suppress>N</suppress><umlscui/></conceptProperties>
    Private Function Get_RxNav_Related_Property(url As String) As List(Of ConceptProperties)
        Dim Lst As New List(Of ConceptProperties)
        Try
            Dim XmlResp = httpClient.GetAsync(Non_SQL.Server_URL(url)).GetAwaiter().GetResult()
            If XmlResp.IsSuccessStatusCode Then
                Dim xmlString = XmlResp.Content.ReadAsStringAsync().GetAwaiter().GetResult
                Dim xmlResource = XDocument.Parse(xmlString)
                For Each res In xmlResource.Descendants().Where(Function(x) x.Name.LocalName = "conceptProperties")
                    Dim Prop As New ConceptProperties
                    Prop.rxcui = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "rxcui")?.Value   ' related RxCUI code
                    Prop.name = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "name")?.Value   'Monographs unique code
                    Prop.synonym = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "synonym")?.Value '  always blank?
                    Prop.tty = res.Elements().FirstOrDefault(Function(e) e.Name.LocalName = "tty")?.Value   ' 'SCD
                    ' Entries without an rxcui or a name are dropped, so callers can call
                    ' name.Trim without a Nothing check.
                    If Not String.IsNullOrWhiteSpace(Prop.rxcui) AndAlso Not String.IsNullOrWhiteSpace(Prop.name) Then
                        Lst.Add(Prop)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        Return Lst
    End Function
    ''' <summary>
    ''' This accepts the NCI code, the Roman numeral or the digit and returns "1" to "5", e.g. " CII
    ''' " trims to "CII" and gives "2". Matching is case-sensitive, and anything else, including an
    ''' empty string, gives "N".
    ''' </summary>
    Private Function Get_CSA(ByVal str As String) As String
        'C48672 shows up as the DEA number
        str = If(str, "").Trim
        'https://ncithesaurus.nci.nih.gov/ncitbrowser/ConceptReport.jsp?dictionary=NCI_Thesaurus&code=C48675
        Select Case str
            Case "C48672" : Return "1"
            Case "C48675" : Return "2"
            Case "C48676" : Return "3"
            Case "C48677" : Return "4"
            Case "C48679" : Return "5"

            Case "CI" : Return "1"
            Case "CII" : Return "2"
            Case "CIII" : Return "3"
            Case "CIV" : Return "4"
            Case "CV" : Return "5"
            Case "1" : Return "1"
            Case "2" : Return "2"
            Case "3" : Return "3"
            Case "4" : Return "4"
            Case "5" : Return "5"

            'https://ncithesaurus.nci.nih.gov/ncitbrowser/pages/concept_details.jsf?dictionary=NCI_Thesaurus&code=C28673
            '"This concept is designated in NCI Thesaurus based on the awareness of the
            ' DEA regulations on scheduled drugs under the US Controlled Substances Ac"
            Case Else : Return "N" '   '"OTC" 
        End Select
    End Function

    'C47790;C47796;C47810;C47842;C48347                c47790
    'When you select a little PS shape item from a dialog it opens the parent one. And you can even drop it down, but
    'when you choose from the dialog it always selects the parent.  C47810
    'C48347,BLUE,BULLET,C28425 remove description puts blank there on compress empty field. remove the NCI code.
    'C48675,BLUE,BULLET;DIAMOND,DRUG REMOVED FROM MARKET has a code but no description.
    'C28425    "BLUE,BULLET"
    'C28425 is Step 1
    '<propName>SHAPE</propName>            <propValue>C48349</propValue>     C47859;C47859;C47859
    'not useful for countable capsules or tablets. There are animal signs also.
    '<propName>COLOR</propName>    <propvalue> C60474 C60474;C60526;C28373;C28373 with the one shape, but on two colors
    '<propName>COLOR</propName>     <propValue>C48329</propValue>
    Private Function Get_Shape(str As String) As String
        For x = 0 To Shape_lst.Count - 1
            ' The code must match exactly and case-sensitively, and unknown codes give "".
            If Shape_lst(x).Code = str Then
                Return Shape_lst(x).Item_Value.Trim
            End If
        Next
        Return ""
    End Function
    Private Function Get_Color(str As String) As String

        ' Each ';'-separated code is matched exactly and unknown codes are skipped, so
        ' "C48330;C48327" gives "YELLOW;PURPLE". Parts are not trimmed, so "C48330; C48327" gives
        ' only "YELLOW".
        Dim lst As String() = str.ToString.Split(";"c)
        Dim cl As String = ""
        For x = 0 To lst.Count - 1
            For y = 0 To Color_lst.Count - 1
                If Color_lst(y).Code = lst(x) Then
                    If cl.Length > 0 Then cl &= ";"
                    cl &= Color_lst(y).Item_Value.Trim
                End If
            Next
        Next

        Return cl
    End Function


#Region "Structures"
    '''<summary>
    ''' Lets me sort the two list items In Master_NDC as an object in this structure
    '''</summary>
    Public Structure NDC_List_Struc
        Implements IComparable

        Public NDCNO As String

        Public TTY As String
        Public Status As String
        Public rXCUI As String
        Public DrugName As String
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            ' This compares the other item against this one, which reverses the usual order, so
            ' sorting gives descending NDCNO. obj is late-bound, so it must be an NDC_List_Struc.
            Return obj.NDCNO.compareto(NDCNO)
        End Function

    End Structure
    'https://rxnav.nlm.nih.gov/REST/rxcui/30280/related.xml?tty=SBD  'Added in a link
    'not available for this REST API:      
    '"Veterinary use only instructions, Veterinary NADA Number, Veterinary tiers of care, Veterinary animal/patient instructions
    'Country of origin"

    Public Structure FormColorItem
        Public Code As String
        Public Item_Value As String
    End Structure
    Public Structure ConceptProperties
        Public tty As String
        Public rxcui As String
        Public name As String
        Public synonym As String
    End Structure

#End Region


End Module
