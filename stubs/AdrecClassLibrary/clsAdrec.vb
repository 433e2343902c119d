' Stand-in for clsAdrec of the outside library AdrecClassLibrary, and for the torque wrenches it
' reaches, neither of which can be had here. Only the members the program uses.
Namespace AdrecClassLibrary
    Public Class clsAdrec
        ' Connection
        Public comMode As Boolean
        Public comNo As Integer
        Public comID As Integer
        Public comRetry As Integer
        Public Encryption As Boolean
        Public LogFlag As Integer
        Public AutoChangeMode As Boolean

        ' Wrench settings
        Public txtType As String = "", txtName As String = "", txtCode As String = "", txtAria As String = ""
        Public txtModel As String = "", txtModelSub As String = "", txtTani As String = "", txtVer As String = ""
        Public txtDate As Date
        Public optAuto, optBuzz, optCont, optLock, optMotr, optSend, optPattern, optDate As Boolean
        Public intSleep, intTimer, intBatPower, intTotal As Integer
        Public intAlarm(4), intAlmBuzz(4) As Integer
        ' Pattern rows, indexed by intPt - 1 (intPt 1 to 10, 255 for none)
        Public dataLow(254), dataHi(254), dataRnd(254), dataRndLow(254), dataRndHi(254) As Single
        Public dataCnt(254), dataPt(254), dataMemo(254) As Integer

        ' Maintenance
        Public intLowLmt, intChildID, intChannel, intModNo, intPANID, intDstid, intDisp As Integer
        Public intBuzz(1) As Integer
        Public optLimit As Integer
        Public optAdjst, optSave, optMath, optErase, optOnline, optCouse, optInjiBz, optEncryption As Boolean

        ' Calibration
        Public intSpan, intTorque, intZero, intAdjst, intZeroGyro As Integer
        Public intSpanRnd(1), intSpanApc(2) As Integer
        Public optSpeed, optZero As Boolean
        Public meaAD, meaGyro As Integer
        Public meaData, meaGyroData, meaRnd, meaTorque As Single

        ' The wrench's pattern (1 to 10, 255 for none); in a download that of the record last delivered
        Public intPt As Integer = 255
        Public intCnt, intRecord As Integer

        ' Per wrench id 0 to 255
        Public txtMeaData(255), txtMeaRnd(255) As String
        Public meaOnlineData(255), meaOnlineRnd(255) As Single
        Public dataOnlineLow(255), dataOnlineHi(255), dataOnlineRnd(255), dataOnlineRndLow(255), dataOnlineRndHi(255) As Single
        Public dataOnlineCnt(255), intOnlineCnt(255), intOnlinePt(255), intOnlineTotal(255), intOnlineBatPower(255) As Integer
        Public txtOnlineType(255), txtOnlineModel(255), txtOnlineModelSub(255), txtOnLineTani(255) As String
        Public txtOnlineDate(255) As Date

        Public Event usbDeviceRcv(ByRef com As Integer, ByRef ack As String)
        Public Event MeaBornRcv(ByRef id As Integer)
        Public Event MeaDeadRcv(ByRef id As Integer)
        Public Event MeaGetUpRcv(ByRef id As Integer, ByRef ack As String)
        Public Event MeaChangeRcv(ByRef id As Integer, ByRef ack As String)
        Public Event MeaReadRcv(ByRef id As Integer, ByRef ack As String)
        Public Event MeaWriteRcv(ByRef id As Integer, ByRef ack As String)
        Public Event MeaClearRcv(ByRef id As Integer, ByRef ack As String)
        Public Event ManteChangeRcv(ByRef ack As String)
        Public Event ManteReadRcv(ByRef ack As String)
        Public Event ManteWriteRcv(ByRef ack As String)
        Public Event OutChangeRcv(ByRef id As Integer, ByRef ack As String)
        Public Event OutReadRcv(ByRef id As Integer, ByRef cmd As Integer, ByRef stus As Integer, ByRef ack As String)
        Public Event OnLineReadRcv(ByRef id As Short, ByRef cmd As Short)
        Public Event CalChangeRcv(ByRef ack As String)
        Public Event CalReadRcv(ByRef ack As String)
        Public Event CalWriteRcv(ByRef ack As String)
        Public Event CalOnlineRcv()
        Public Event RndClearRcv(ByRef ack As String)

        ' The wrenches: a port is the folder COM<comNo> under the working directory, each file in it
        ' one wrench (id 0 on a cable port, its intChildID on a wireless port). A file holds lines
        ' key=value, the keys being the field names below (arrays comma-separated, first 10 entries),
        ' plus rec= (stored record), old= (cleared record, still in the whole memory),
        ' live= (result given in online mode) and cal= (live calibration values); # starts a comment.
        Private Const SetKeys As String = "txtType txtName txtCode txtAria optAuto optBuzz optCont optLock optMotr optSend optPattern intSleep intTimer intAlarm intAlmBuzz dataLow dataHi dataRnd dataRndLow dataRndHi dataCnt dataPt dataMemo"
        Private Const ManteKeys As String = "txtModel txtModelSub txtName txtType txtTani intLowLmt intChildID intChannel intModNo intPANID intDstid intSpan intTorque intZero intAdjst optLimit optAdjst optSave optMath optErase optOnline optCouse optInjiBz optEncryption intDisp intBuzz"
        Private Const CalKeys As String = "intSpan intTorque intZero intAdjst intSpanRnd intZeroGyro optSpeed optZero"
        Private Const ReadKeys As String = SetKeys & " " & ManteKeys & " " & CalKeys & " txtDate txtVer intPt intBatPower intSpanApc"
        Private Const DateFormat As String = "yyyy/MM/dd HH:mm:ss"
        Private ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

        Private portDir As String
        Private ReadOnly queue As New Concurrent.BlockingCollection(Of Action)
        Private worker As Threading.Thread
        ' Counts mode changes; a live output stops when the mode changes again.
        Private modeNo As Integer

        Public Sub New()
            For i = 0 To 255
                txtMeaData(i) = "" : txtMeaRnd(i) = "" : txtOnlineType(i) = ""
                txtOnlineModel(i) = "" : txtOnlineModelSub(i) = "" : txtOnLineTani(i) = ""
            Next
        End Sub

        Public Function PortOpen() As String
            Dim dir As String = Path.Combine(Directory.GetCurrentDirectory(), "COM" & comNo)
            If Not Directory.Exists(dir) Then Return "COM" & comNo & ": port not found"
            portDir = dir
            Send(Sub()
                     RaiseEvent usbDeviceRcv(comNo, "OK")
                     If Not comMode Then
                         For Each f In Wrenches()
                             RaiseEvent MeaBornRcv(CInt(Value(File.ReadAllLines(f), "intChildID")))
                         Next
                     End If
                 End Sub)
            Return "OK"
        End Function

        Public Sub PortClose()
            modeNo += 1
            portDir = Nothing
        End Sub

        Public Sub SetEncryptionON()
            optEncryption = True
            Dim id As Integer = comID
            Send(Sub() Save(id, "optEncryption"))
        End Sub

        Public Sub SetEncryptionOFF()
            optEncryption = False
            Dim id As Integer = comID
            Send(Sub() Save(id, "optEncryption"))
        End Sub

        ' Records are acknowledged by the handler before it goes on; nothing is answered.
        Public Sub AckSet(id As Integer, cmd As Integer, stus As Integer)
        End Sub

        Public Sub cmdMeaRead(Optional id As Integer = -1)
            If id < 0 Then id = comID
            Send(Sub()
                     RaiseEvent MeaReadRcv(id, Load(id))
                     Done(id)
                 End Sub)
        End Sub

        ' The easy read and write carry the same fields here.
        Public Sub cmdMeaReadEasy(id As Integer)
            cmdMeaRead(id)
        End Sub

        Public Sub cmdMeaWrite()
            Dim id As Integer = comID
            Dim keys As String = SetKeys & If(optDate, " txtDate", "")
            Send(Sub()
                     RaiseEvent MeaWriteRcv(id, Save(id, keys))
                     Done(id)
                 End Sub)
        End Sub

        Public Sub cmdMeaWriteEasy()
            cmdMeaWrite()
        End Sub

        Public Sub cmdMeaChange()
            Dim id As Integer = comID
            modeNo += 1
            Send(Sub() RaiseEvent MeaChangeRcv(id, Ack(id)))
        End Sub

        Public Sub cmdMeaClear(id As Integer)
            Send(Sub()
                     Dim f As String = WrenchFile(id)
                     If f IsNot Nothing Then File.WriteAllLines(f, File.ReadAllLines(f).Select(Function(l) If(l.StartsWith("rec="), "old=" & l.Substring(4), l)))
                     RaiseEvent MeaClearRcv(id, Ack(id))
                     Done(id)
                 End Sub)
        End Sub

        ' Only a wireless wrench says that it sleeps (MeaDeadRcv); awake again, it announces itself.
        Public Sub cmdMeaSleep()
            Dim id As Integer = comID
            Send(Sub() If Not comMode AndAlso WrenchFile(id) IsNot Nothing Then RaiseEvent MeaDeadRcv(id))
        End Sub

        Public Sub cmdMeaGetUp()
            Dim id As Integer = comID
            Send(Sub()
                     RaiseEvent MeaGetUpRcv(id, Ack(id))
                     If Not comMode AndAlso WrenchFile(id) IsNot Nothing Then RaiseEvent MeaBornRcv(id)
                 End Sub)
        End Sub

        Public Sub OutModeChange()
            Dim id As Integer = comID
            modeNo += 1
            Send(Sub() RaiseEvent OutChangeRcv(id, Ack(id)))
        End Sub

        ' mode 0: the stored records; 1: the whole memory, cleared records first.
        Public Sub OutRead(mode As Integer)
            Dim id As Integer = comID
            Send(Sub()
                     Dim f As String = WrenchFile(id)
                     If f Is Nothing Then Exit Sub
                     Dim lines = File.ReadAllLines(f)
                     Dim recs = lines.Where(Function(l) l.StartsWith("rec=") OrElse (mode = 1 AndAlso l.StartsWith("old="))).OrderBy(Function(l) l.StartsWith("rec=")).ToList()
                     For i = 0 To recs.Count - 1
                         Dim v = recs(i).Substring(4).Split(","c)
                         intPt = CInt(v(0)) : intCnt = CInt(v(1))
                         txtMeaData(id) = v(2).Trim : txtMeaRnd(id) = v(3).Trim
                         txtDate = Date.ParseExact(v(4).Trim, DateFormat, Inv)
                         intRecord = i + 1 : intTotal = recs.Count
                         RaiseEvent OutReadRcv(id, 34 + mode, If(i < recs.Count - 1, 6, 0), "ACK")
                     Next
                 End Sub)
        End Sub

        ' Each wrench gives a start (cmd 56), then its live= results (cmd 57) a little apart.
        Public Sub OnLineModeChange()
            modeNo += 1
            Dim m As Integer = modeNo
            Send(Sub()
                     For Each f In Wrenches()
                         Dim lines = File.ReadAllLines(f)
                         Dim id As Short = If(comMode, 0, CShort(Value(lines, "intChildID")))
                         txtOnlineType(id) = Value(lines, "txtType") : txtOnLineTani(id) = Value(lines, "txtTani")
                         txtOnlineModel(id) = Value(lines, "txtModel") : txtOnlineModelSub(id) = Value(lines, "txtModelSub")
                         intOnlineBatPower(id) = Val(Value(lines, "intBatPower"))
                         intOnlineTotal(id) = lines.Count(Function(l) l.StartsWith("rec=") OrElse l.StartsWith("old="))
                         ' The start frame carries no tightening yet: its reading is zero, its limits
                         ' those of the wrench's current pattern.
                         txtMeaData(id) = "0" : txtMeaRnd(id) = "0"
                         Limits(lines, id, CInt(Val(Value(lines, "intPt"))))
                         ' The program takes comID as the wrench that sent the online frame.
                         comID = id
                         RaiseEvent OnLineReadRcv(id, 56S)
                         For Each l In lines.Where(Function(x) x.StartsWith("live="))
                             Threading.Thread.Sleep(300)
                             If m <> modeNo Then Exit Sub
                             Dim v = l.Substring(5).Split(","c)
                             Dim pt As Integer = CInt(v(0))
                             intOnlinePt(id) = pt : intOnlineCnt(id) = CInt(v(1)) : intOnlineTotal(id) += 1
                             txtMeaData(id) = v(2).Trim : txtMeaRnd(id) = v(3).Trim
                             meaOnlineData(id) = Single.Parse(v(2), Inv) : meaOnlineRnd(id) = Single.Parse(v(3), Inv)
                             Limits(lines, id, pt)
                             txtOnlineDate(id) = Now
                             comID = id
                             RaiseEvent OnLineReadRcv(id, 57S)
                         Next
                     Next
                 End Sub)
        End Sub

        ' The limits of pattern pt (1 to 10) of the wrench file, as an online frame carries them.
        Private Sub Limits(lines As String(), id As Integer, pt As Integer)
            dataOnlineLow(id) = Item(lines, "dataLow", pt - 1) : dataOnlineHi(id) = Item(lines, "dataHi", pt - 1)
            dataOnlineRnd(id) = Item(lines, "dataRnd", pt - 1) : dataOnlineRndLow(id) = Item(lines, "dataRndLow", pt - 1)
            dataOnlineRndHi(id) = Item(lines, "dataRndHi", pt - 1) : dataOnlineCnt(id) = Item(lines, "dataCnt", pt - 1)
        End Sub

        Public Sub ManteModeChange()
            modeNo += 1
            Send(Sub() RaiseEvent ManteChangeRcv(Ack(comID)))
        End Sub

        Public Sub ManteRead(id As Integer)
            Send(Sub() RaiseEvent ManteReadRcv(Load(id)))
        End Sub

        Public Sub ManteWrite()
            Dim id As Integer = comID
            Send(Sub() RaiseEvent ManteWriteRcv(Save(id, ManteKeys)))
        End Sub

        ' After the reply the cal= lines follow a little apart as CalOnlineRcv.
        Public Sub CalModeChange()
            modeNo += 1
            Dim m As Integer = modeNo
            Dim id As Integer = comID
            Send(Sub()
                     RaiseEvent CalChangeRcv(Ack(id))
                     Dim f As String = WrenchFile(id)
                     If f Is Nothing Then Exit Sub
                     For Each l In File.ReadAllLines(f).Where(Function(x) x.StartsWith("cal="))
                         Threading.Thread.Sleep(300)
                         If m <> modeNo Then Exit Sub
                         Dim v = l.Substring(4).Split(","c)
                         meaAD = CInt(v(0)) : meaData = Single.Parse(v(1), Inv) : meaGyro = CInt(v(2))
                         meaGyroData = Single.Parse(v(3), Inv) : meaRnd = Single.Parse(v(4), Inv) : meaTorque = Single.Parse(v(5), Inv)
                         txtMeaData(0) = v(1).Trim : txtMeaRnd(0) = v(4).Trim
                         RaiseEvent CalOnlineRcv()
                     Next
                 End Sub)
        End Sub

        Public Sub CalRead()
            Dim id As Integer = comID
            Send(Sub() RaiseEvent CalReadRcv(Load(id)))
        End Sub

        Public Sub CalWrite()
            Dim id As Integer = comID
            Send(Sub() RaiseEvent CalWriteRcv(Save(id, CalKeys)))
        End Sub

        ' Clears the angle held by the wrench.
        Public Sub RndClear()
            Dim id As Integer = comID
            Send(Sub()
                     If WrenchFile(id) IsNot Nothing Then meaRnd = 0 : txtMeaRnd(0) = "0"
                     RaiseEvent RndClearRcv(Ack(id))
                 End Sub)
        End Sub

        ' Commands run one after another on the worker thread; the caller never waits.
        Private Sub Send(a As Action)
            If worker Is Nothing Then
                worker = New Threading.Thread(Sub()
                                                  For Each w In queue.GetConsumingEnumerable()
                                                      Try
                                                          w()
                                                      Catch ex As Exception
                                                          Console.Error.WriteLine(ex)
                                                      End Try
                                                  Next
                                              End Sub)
                worker.IsBackground = True
                worker.Start()
            End If
            queue.Add(a)
        End Sub

        ' With AutoChangeMode the wrench goes back to measuring after an exchange, and says so.
        Private Sub Done(id As Integer)
            If AutoChangeMode Then RaiseEvent MeaGetUpRcv(id, Ack(id))
        End Sub

        Private Function Wrenches() As String()
            If portDir Is Nothing OrElse Not Directory.Exists(portDir) Then Return New String() {}
            Dim files = Directory.GetFiles(portDir)
            Array.Sort(files)
            Return files
        End Function

        Private Function WrenchFile(id As Integer) As String
            If comMode Then Return Wrenches().FirstOrDefault()
            Return Wrenches().FirstOrDefault(Function(f) Value(File.ReadAllLines(f), "intChildID") = id.ToString())
        End Function

        Private Function Ack(id As Integer) As String
            Return If(WrenchFile(id) Is Nothing, "TOUT", "ACK")
        End Function

        Private Shared Function Value(lines As String(), key As String) As String
            Dim l As String = lines.FirstOrDefault(Function(x) x.StartsWith(key & "="))
            Return If(l Is Nothing, "", l.Substring(key.Length + 1).Trim)
        End Function

        Private Function Item(lines As String(), key As String, i As Integer) As Single
            Dim v = Value(lines, key).Split(","c)
            Return If(i >= 0 AndAlso i < v.Length AndAlso v(i) <> "", Single.Parse(v(i), Inv), 0)
        End Function

        ' Fills every field from the wrench file, a field or entry it lacks with its empty value, as a
        ' wrench answers them all; intTotal is the number of stored records.
        Private Function Load(id As Integer) As String
            Dim f As String = WrenchFile(id)
            If f Is Nothing Then Return "TOUT"
            Dim lines = File.ReadAllLines(f)
            For Each key In ReadKeys.Split(" "c)
                Dim fi = Me.GetType().GetField(key)
                Dim v = Value(lines, key)
                If fi.FieldType.IsArray Then
                    Dim a As Array = fi.GetValue(Me)
                    Dim parts = v.Split(","c)
                    For i = 0 To a.Length - 1
                        a.SetValue(Parse(If(i < parts.Length, parts(i), ""), fi.FieldType.GetElementType()), i)
                    Next
                Else
                    fi.SetValue(Me, Parse(v, fi.FieldType))
                End If
            Next
            intTotal = lines.Count(Function(x) x.StartsWith("rec="))
            Return "ACK"
        End Function

        ' Stores the fields named in keys into the wrench file.
        Private Function Save(id As Integer, keys As String) As String
            Dim f As String = WrenchFile(id)
            If f Is Nothing Then Return "TOUT"
            Dim lines = File.ReadAllLines(f).ToList()
            For Each key In keys.Split(" "c)
                Dim v As Object = Me.GetType().GetField(key).GetValue(Me)
                Dim line As String = key & "=" & If(TypeOf v Is Array, String.Join(",", CType(v, Array).Cast(Of Object)().Take(10).Select(Function(x) Text(x))), Text(v))
                Dim i As Integer = lines.FindIndex(Function(x) x.StartsWith(key & "="))
                If i < 0 Then lines.Add(line) Else lines(i) = line
            Next
            File.WriteAllLines(f, lines)
            Return "ACK"
        End Function

        Private Function Parse(s As String, t As Type) As Object
            If s.Trim = "" Then Return If(t Is GetType(String), "", Activator.CreateInstance(t))
            If t Is GetType(Date) Then Return Date.ParseExact(s.Trim, DateFormat, Inv)
            Return Convert.ChangeType(s.Trim, t, Inv)
        End Function

        Private Function Text(v As Object) As String
            If TypeOf v Is Date Then Return CDate(v).ToString(DateFormat, Inv)
            Return Convert.ToString(v, Inv)
        End Function
    End Class
End Namespace
