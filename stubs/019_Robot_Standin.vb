' STAND-IN for the packaging robot that 019 DorreVik Interface feeds through folders (the robot is a
' device). Usage: DorreVik_Robot_Standin.exe <drop folder (YUY_IN_LOC)> <ack folder (YUY_ACK_LOC)> [seconds]
' Every second it takes the fill scripts Zentaza_<PACKID>_<ts>.txt from the drop folder ("~" fields, the
' pack id in field 19), "fills" them and answers with BLIENT_ACK_<n>.txt in the ack folder
' (pack id <TAB> robot pack number <TAB> C); a CassetteReq_<ts>.txt request is answered with
' CassetteList_<ts>.CSV (cassette number <TAB> NDC <TAB> drug name per line) listing the drugs of the
' scripts it has filled, each drug in its own cassette (1, 2, ... in the order first filled). Local
' folders only; it stops after [seconds] when given.
Module Robot_Standin
    Private ReadOnly Cassettes As New SortedDictionary(Of String, String())

    Sub Main(Args As String())
        Dim Drop As String = Args(0), Ack As String = Args(1)
        Dim Stop_At As Date = If(Args.Length > 2, Now.AddSeconds(CDbl(Args(2))), Date.MaxValue)
        Dim Robot_Pack As Integer = 0
        Do While Now < Stop_At
            For Each Script In IO.Directory.GetFiles(Drop, "Zentaza_*.txt")
                Dim Pack_ID As String = ""
                For Each Line In IO.File.ReadAllLines(Script)
                    Dim F = Line.Split("~"c)
                    If F.Length > 18 Then
                        Pack_ID = F(18)
                        If F(6).Trim.Length >= 9 AndAlso Not Cassettes.ContainsKey(F(6)) Then
                            Cassettes(F(6)) = {(Cassettes.Count + 1).ToString, F(5)}
                        End If
                    End If
                Next
                IO.File.Delete(Script)
                If Pack_ID <> "" Then
                    Robot_Pack += 1
                    IO.File.WriteAllText(IO.Path.Combine(Ack, "BLIENT_ACK_" & Robot_Pack.ToString & ".txt"), Pack_ID & vbTab & Robot_Pack.ToString & vbTab & "C")
                End If
            Next
            For Each Request In IO.Directory.GetFiles(Drop, "CassetteReq_*.txt")
                IO.File.Delete(Request)
                IO.File.WriteAllText(IO.Path.Combine(Ack, "CassetteList_" & Now.ToString("yyyyMMddHHmmss") & ".CSV"),
                                     String.Join(vbCrLf, Cassettes.Select(Function(C) C.Value(0) & vbTab & C.Key & vbTab & C.Value(1))))
            Next
            Threading.Thread.Sleep(1000)
        Loop
    End Sub
End Module
