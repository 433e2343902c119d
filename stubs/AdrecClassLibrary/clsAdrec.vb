' Stand-in for clsAdrec of the outside library AdrecClassLibrary, which cannot be had here.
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

        ' Memory download: the record last delivered
        Public intPt, intCnt, intRecord As Integer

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

        Public Function PortOpen() As String
            Return "OK"
        End Function
        Public Sub PortClose()
        End Sub
        Public Sub SetEncryptionON()
        End Sub
        Public Sub SetEncryptionOFF()
        End Sub
        Public Sub AckSet(id As Integer, cmd As Integer, stus As Integer)
        End Sub
        Public Sub cmdMeaRead(Optional id As Integer = -1)
        End Sub
        Public Sub cmdMeaReadEasy(id As Integer)
        End Sub
        Public Sub cmdMeaWrite()
        End Sub
        Public Sub cmdMeaWriteEasy()
        End Sub
        Public Sub cmdMeaChange()
        End Sub
        Public Sub cmdMeaClear(id As Integer)
        End Sub
        Public Sub cmdMeaSleep()
        End Sub
        Public Sub cmdMeaGetUp()
        End Sub
        Public Sub OutModeChange()
        End Sub
        Public Sub OutRead(mode As Integer)
        End Sub
        Public Sub OnLineModeChange()
        End Sub
        Public Sub ManteModeChange()
        End Sub
        Public Sub ManteRead(id As Integer)
        End Sub
        Public Sub ManteWrite()
        End Sub
        Public Sub CalModeChange()
        End Sub
        Public Sub CalRead()
        End Sub
        Public Sub CalWrite()
        End Sub
        Public Sub RndClear()
        End Sub
    End Class
End Namespace
