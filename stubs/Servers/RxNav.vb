' STAND-IN for the RxNav REST service (rxnav.nlm.nih.gov/REST) that 010 Drug Database asks about an NDC. It answers
' the five requests 010 makes from a small NDC data file: <root>/rxnav_ndc.tsv when a test or a run put one there,
' else rxnav_ndc.tsv beside this program. One line a product: NDC11, RXCUI, NAME, TTY, SCHEDULE, DOSE_FORM, COLOR,
' SHAPE, IMPRINT, LABELER (tab separated). An NDC that is not in the file gets an empty answer, as RxNav gives.
Imports System.IO
Imports System.Security

Module RxNav

    Private Function Products(ByVal Root As String) As List(Of String())
        Dim Data_File As String = Path.Combine(Root, "rxnav_ndc.tsv")
        If Not File.Exists(Data_File) Then Data_File = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rxnav_ndc.tsv")
        Return File.ReadAllLines(Data_File).Where(Function(L) L.Trim <> "" AndAlso Not L.StartsWith("#")).Select(Function(L) L.Split(ControlChars.Tab)).ToList
    End Function

    Private Function X(ByVal Tag As String, ByVal Value As String) As String
        Return "<" & Tag & ">" & SecurityElement.Escape(Value) & "</" & Tag & ">"
    End Function

    ' Url_Path starts with /REST/; Query holds the request's parameters.
    Public Function Answer(ByVal Root As String, ByVal Url_Path As String, ByVal Query As Specialized.NameValueCollection) As String
        Dim All As List(Of String()) = Products(Root)
        Dim Parts As String() = Url_Path.Substring("/REST/".Length).Split("/"c)
        Select Case Parts(0)
            Case "relatedndc.xml"
                Dim Own = All.FirstOrDefault(Function(P) P(0) = Query("ndc"))
                Dim Related = If(Own Is Nothing, New List(Of String()), All.Where(Function(P) P(1) = Own(1)).ToList)
                Return "<rxnormdata><ndcInfoList>" & String.Concat(Related.Select(Function(P) "<ndcInfo>" & X("ndc11", P(0)) & X("rxcui", P(1)) & X("conceptName", P(2)) & X("tty", P(3)) & X("status", "active") & "</ndcInfo>")) & "</ndcInfoList></rxnormdata>"
            Case "ndcproperties"
                Dim Own = All.FirstOrDefault(Function(P) P(0) = Query("id"))
                If Own Is Nothing Then Return "<ndcPropertiesList></ndcPropertiesList>"
                Dim Names As String() = {"COLOR", "SHAPE", "IMPRINT_CODE", "LABELER"}
                Return "<ndcPropertiesList><ndcProperties><propertyConceptList>" & String.Concat(Names.Select(Function(N, i) "<propertyConcept>" & X("propName", N) & X("propValue", Own(6 + i)) & "</propertyConcept>")) & "</propertyConceptList></ndcProperties></ndcPropertiesList>"
            Case "rxcui"
                If Parts.Length = 1 Then
                    Dim Own = All.FirstOrDefault(Function(P) P(0) = Query("id"))
                    Return "<rxnormdata><idGroup>" & If(Own Is Nothing, "", X("rxnormId", Own(1))) & "</idGroup></rxnormdata>"
                End If
                Dim Own_Cui = All.FirstOrDefault(Function(P) P(1) = Parts(1))
                If Own_Cui Is Nothing Then Return "<rxnormdata></rxnormdata>"
                If Parts(2) = "property" Then
                    Return "<rxnormdata><propConceptGroup><propConcept>" & X("propName", "SCHEDULE") & X("propValue", Own_Cui(4)) & "</propConcept></propConceptGroup></rxnormdata>"
                End If
                Return "<rxnormdata><relatedGroup><conceptGroup><conceptProperties>" & X("rxcui", Own_Cui(1)) & X("name", Own_Cui(2)) & "<synonym></synonym>" & X("tty", Own_Cui(3)) &
                       "</conceptProperties></conceptGroup><conceptGroup><conceptProperties>" & X("rxcui", "") & X("name", Own_Cui(5)) & "<synonym></synonym>" & X("tty", "DF") & "</conceptProperties></conceptGroup></relatedGroup></rxnormdata>"
        End Select
        Return Nothing
    End Function

End Module
