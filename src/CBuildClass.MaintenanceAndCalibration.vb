' Copies wrench maintenance and calibration settings between the main form's controls, the shared
' rensato object and Shift-JIS text files that hold one value per line. The file readers and
' writers depend on a fixed line order, so each reader must consume lines in exactly the order its
' writer produced them. SetManteData and SetProofreadData fill the form from rensato, and the
' matching ...ToRensato methods copy the form back. The buzzer helpers convert between a displayed
' pattern number N and a raw value N*62.5+1187.5, and iBuzzPattern maps raw values back to N. Most
' methods catch exceptions and show them in a message box, which leaves any fields already
' assigned in place.
Imports System.Math

Partial Public MustInherit Class CBuildClass

    'CSV表示オプション

    ''' <summary>
    ''' メンテナンスデータの読込
    ''' </summary>
    ''' <param name="strFilename">読み込むCSVファイルのフルパス</param>
    Public Sub ReadMentenanseData(ByVal strFilename As String)
        ' Each ReadLine takes the next line, so the assignments below must stay in this order. A
        ' file that is one line short makes every later value shift onto the wrong control.
        Try
            Using sRead As New System.IO.StreamReader(strFilename, System.Text.Encoding.GetEncoding("shift_jis"))
                With fMain
                    .txtMainteModel.Text = sRead.ReadLine()
                    .txtMainteModelSub.Text = sRead.ReadLine()
                    .lblMainteVer.Text = sRead.ReadLine()
                    .txtMainteWrenchName.Text = sRead.ReadLine()
                    .cmbMainteInspection.SelectedItem = sRead.ReadLine()
                    .cmbMainteTani.SelectedItem = sRead.ReadLine()
                    .cmbMainteWrenchType.SelectedItem = sRead.ReadLine()
                    .txtMainteID.Text = sRead.ReadLine()
                    .cmbMainteCh.SelectedItem = sRead.ReadLine()
                    .lblSpan.Text = sRead.ReadLine()
                    .lblTorque.Text = sRead.ReadLine()
                    .lblZero.Text = sRead.ReadLine()
                    .lblAdjst.Text = sRead.ReadLine()
                    ' The limit line completes a control name, so a value of 1 selects
                    ' r_gRengeOutWarninng_1. If no control has that name, TryCast gives Nothing
                    ' and .Checked throws, and the Catch then stops reading before the remaining
                    ' lines.
                    TryCast(.gRengeOutWarninng.Controls("r_gRengeOutWarninng_" & sRead.ReadLine), RadioButton).Checked = True
                    ' Flags are compared with the exact text "True". Any other text, or a missing
                    ' line (Nothing), selects the second button.
                    If sRead.ReadLine() = "True" Then
                        .r_gOutRengeCount_on.Checked = True
                    Else
                        .r_gOutRengeCount_off.Checked = True
                    End If
                    If sRead.ReadLine() = "True" Then
                        .r_gPowerOff_on.Checked = True
                    Else
                        .r_gPowerOff_off.Checked = True
                    End If
                    If sRead.ReadLine() = "True" Then
                        .r_gCountView_on.Checked = True
                    Else
                        .r_gCountView_off.Checked = True
                    End If
                    If sRead.ReadLine() = "True" Then
                        .r_gAfterSendDelete_on.Checked = True
                    Else
                        .r_gAfterSendDelete_off.Checked = True
                    End If
                    If sRead.ReadLine() = "True" Then
                        .r_gOnline_off.Checked = True
                    Else
                        .r_gOnline_on.Checked = True
                    End If
                    If sRead.ReadLine() = "True" Then
                        .r_gDirection_off.Checked = True
                    Else
                        .r_gDirection_on.Checked = True
                    End If
                    If sRead.ReadLine() = "True" Then
                        .r_gInjiBz_on.Checked = True
                    Else
                        .r_gInjiBz_off.Checked = True
                    End If
                    ' These three lines must match combo items as displayed, for example the same
                    ' "Pattern"-prefixed text that SetManteData builds.
                    .cmbWarninngAction.SelectedItem = sRead.ReadLine()
                    .cmbBuzzerLow.SelectedItem = sRead.ReadLine()
                    .cmbBuzzerHigh.SelectedItem = sRead.ReadLine()
                    ' The encryption flag is the last line of the maintenance file.
                    If sRead.ReadLine() = "True" Then
                        .rdoEnc_True.Checked = True
                    Else
                        .rdoEnc_False.Checked = True
                    End If
                End With
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''  校正データをファイルへ出力
    ''' </summary>
    ''' <param name="strFileName">書き込むCSVのフルパス</param>
    ''' <remarks></remarks>
    Public Sub SetProofreadDataToFile(ByVal strFileName As String)

        ' Append is False, so the file is overwritten. The 12 lines are seven text values, two
        ' flags written as "True"/"False", and three Apc values, in the same order that
        ' ReadProofreadData reads them.
        Try
            Using sWrite As New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                With fMain
                    sWrite.WriteLine(.txtPrfSpan.Text)
                    sWrite.WriteLine(.txtPrfTorque.Text)
                    sWrite.WriteLine(.txtPrfZero.Text)
                    sWrite.WriteLine(.txtPrfAdjst.Text)
                    sWrite.WriteLine(.txtPrfCw.Text)
                    sWrite.WriteLine(.txtPrfCcw.Text)
                    sWrite.WriteLine(.txtPrfGyroZero.Text)
                    If .rdoGyroZero_on.Checked Then
                        sWrite.WriteLine("True")
                    Else
                        sWrite.WriteLine("False")
                    End If
                    If .chkPrfGyroZero.Checked Then
                        sWrite.WriteLine("True")
                    Else
                        sWrite.WriteLine("False")
                    End If
                    sWrite.WriteLine(.txtPrfSpanApc1.Text)
                    sWrite.WriteLine(.txtPrfSpanApc2.Text)
                    sWrite.WriteLine(.txtPrfSpanApc3.Text)
                End With
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' 校正データの読込
    ''' </summary>
    ''' <param name="strFilename">読み込むCSVファイルのフルパス</param>
    ''' <remarks></remarks>
    Public Sub ReadProofreadData(ByVal strFilename As String)
        ' This reads the layout written by SetProofreadDataToFile line for line. The two flag
        ' lines are matched only against "True".
        Try
            Using sr As New System.IO.StreamReader(strFilename, System.Text.Encoding.GetEncoding("shift_jis"))
                With fMain
                    .txtPrfSpan.Text = sr.ReadLine()
                    .txtPrfTorque.Text = sr.ReadLine()
                    .txtPrfZero.Text = sr.ReadLine()
                    .txtPrfAdjst.Text = sr.ReadLine()
                    .txtPrfCw.Text = sr.ReadLine()
                    .txtPrfCcw.Text = sr.ReadLine()
                    .txtPrfGyroZero.Text = sr.ReadLine()
                    If sr.ReadLine() = "True" Then
                        .rdoGyroZero_on.Checked = True
                    Else
                        .rdoGyroZero_off.Checked = True
                    End If
                    If sr.ReadLine() = "True" Then
                        .chkPrfGyroZero.Checked = True
                    Else
                        .chkPrfGyroZero.Checked = False
                    End If
                    .txtPrfSpanApc1.Text = sr.ReadLine()
                    .txtPrfSpanApc2.Text = sr.ReadLine()
                    .txtPrfSpanApc3.Text = sr.ReadLine()
                End With
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' メンテナンスに使用するHtwClassのデータをフォームに反映
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetManteData()
        ' Fills the maintenance page from rensato. Any exception, for example from the model check
        ' below, skips every assignment after it.
        Try
            With fMain
                .cmbMainteTani.SelectedIndex = -1
                ' Model and sub-model are joined with a hyphen, so "A" and "1" show as "A-1".
                .lblMainteModel.Text = String.Format("{0}-{1}", rensato.txtModel, rensato.txtModelSub)
                .txtMainteModel.Text = rensato.txtModel
                .txtMainteModelSub.Text = rensato.txtModelSub
                .lblMainteVer.Text = rensato.txtVer
                .txtMainteWrenchName.Text = rensato.txtName

                ' A limit of 0 is shown as "OFF", any other value as a percentage, e.g. 80 becomes
                ' "80%". SetManteDataToRensato strips the "%" again.
                If rensato.intLowLmt = 0 Then
                    .cmbMainteInspection.SelectedItem = "OFF"
                Else
                    .cmbMainteInspection.SelectedItem = rensato.intLowLmt & "%"
                End If

                .cmbMainteTani.SelectedItem = rensato.txtTani
                .cmbMainteWrenchType.SelectedItem = rensato.txtType
                .txtMainteID.Text = rensato.intChildID
                .cmbMainteCh.SelectedItem = rensato.intChannel.ToString

                ' Only module numbers 0, 1 and 2 are mapped. Any other value leaves cmbModNoChild
                ' unchanged.
                Select Case rensato.intModNo
                    Case 0
                        .cmbModNoChild.SelectedItem = My.Resources.none
                    Case 1
                        .cmbModNoChild.SelectedItem = "AM201"
                    Case 2
                        .cmbModNoChild.SelectedItem = "RM240"
                End Select
                ' Calls the form's selection handler directly, with no sender or event args, so
                ' the form reacts as if the user had committed the module choice.
                .cmbModNoChild_SelectionChangeCommitted(Nothing, Nothing)

                ' Shown through ReverseChangePanID. The value written back in SetManteDataToRensato goes
                ' through ChangePanID instead.
                .txtPanId.Text = ReverseChangePanID(rensato.intPANID)
                ' Integer fields are shown through implicit conversion to text.
                ' SetManteDataToRensato converts the label text back the same way.
                .txtDstid.Text = rensato.intDstid
                .lblSpan.Text = rensato.intSpan
                .lblTorque.Text = rensato.intTorque
                .lblZero.Text = rensato.intZero
                .lblAdjst.Text = rensato.intAdjst
                ' optLimit is expected to be 0, 1 or 2, which matches the r_gRengeOutWarninng_0 to
                ' _2 buttons that SetManteDataToRensato reads. Any other value finds no control
                ' and throws on .Checked.
                CType(.gRengeOutWarninng.Controls("r_gRengeOutWarninng_" & rensato.optLimit.ToString), RadioButton).Checked = True
                If rensato.optAdjst = True Then
                    .r_gOutRengeCount_on.Checked = True
                Else
                    .r_gOutRengeCount_off.Checked = True
                End If
                If rensato.optSave = True Then
                    .r_gPowerOff_on.Checked = True
                Else
                    .r_gPowerOff_off.Checked = True
                End If
                If rensato.optMath = True Then
                    .r_gCountView_on.Checked = True
                Else
                    .r_gCountView_off.Checked = True
                End If
                If rensato.optErase = True Then
                    .r_gAfterSendDelete_on.Checked = True
                Else
                    .r_gAfterSendDelete_off.Checked = True
                End If
                If rensato.optOnline = True Then
                    .r_gOnline_on.Checked = True
                Else
                    .r_gOnline_off.Checked = True
                End If

                If rensato.optCouse = True Then
                    .r_gDirection_on.Checked = True
                Else
                    .r_gDirection_off.Checked = True
                End If

                ' The first character of the model must be numeric. A non-numeric or empty model
                ' makes CDbl or Substring throw, so the encryption, warning and buzzer settings
                ' below are not shown.
                If CDbl(.rensato.txtModel.Substring(0, 1)) = WrenchModeCd.Angle Then
                    If Not .startWrenchMode.Equals(wrenchMode.master) Then    'IO-GC4011をパルスモード以外で起動している場合、メンテナンス初期設定より定格点検以降の設定を削除する
                        ' The controls are only hidden. Their values are still set below and still
                        ' copied back by SetManteDataToRensato.
                        .cmbMainteInspection.Visible = False
                        .lblMainteInspection.Visible = False
                        .gPowerOff.Visible = False
                        .gErase.Visible = False
                        .gInjiBz.Visible = False
                    Else
                        .cmbMainteInspection.Visible = True
                        .lblMainteInspection.Visible = True
                        .gPowerOff.Visible = True
                        .gErase.Visible = True
                        .gInjiBz.Visible = True
                    End If
                Else
                    .cmbMainteInspection.Visible = True
                    .lblMainteInspection.Visible = True
                    .gPowerOff.Visible = True
                    .gErase.Visible = True
                    .gInjiBz.Visible = True
                End If

                ' This is set whatever the visibility above, so a hidden gInjiBz group still
                ' carries rensato's value.
                If rensato.optInjiBz Then
                    .r_gInjiBz_on.Checked = True
                Else
                    .r_gInjiBz_off.Checked = True
                End If
                If rensato.optEncryption Then
                    .rdoEnc_True.Checked = True
                Else
                    .rdoEnc_False.Checked = True
                End If

                ' intDisp is kept in hundredths. For example 150 / 100 = 1.5, which is formatted
                ' as "1.5" to match a combo item, and SetManteDataToRensato multiplies by 100
                ' again.
                .cmbWarninngAction.SelectedItem = (rensato.intDisp / 100).ToString("#0.0")
                ' The raw value becomes a pattern number before it is shown. For example 1312 maps
                ' to 2, giving the resource prefix followed by "2". Index 0 is the low buzzer and
                ' index 1 the high one.
                .cmbBuzzerLow.SelectedItem = My.Resources.Pattern & iBuzzPattern(rensato.intBuzz(0)).ToString()
                .cmbBuzzerHigh.SelectedItem = My.Resources.Pattern & iBuzzPattern(rensato.intBuzz(1)).ToString()


            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' メンテナンスの情報をhtwに
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetManteDataToRensato()
        ' Copies the maintenance page back into rensato. Text and SelectedItem values reach
        ' numeric fields through implicit conversion, so text that cannot be converted throws and
        ' leaves the fields after it unchanged.
        Try
            With fMain
                rensato.txtModel = .txtMainteModel.Text
                rensato.txtModelSub = .txtMainteModelSub.Text
                rensato.txtName = .txtMainteWrenchName.Text
                rensato.txtType = .cmbMainteWrenchType.SelectedItem
                ' The reverse of SetManteData: "OFF" gives 0, and "80%" has the "%" removed and
                ' becomes 80.
                If .cmbMainteInspection.SelectedItem = "OFF" Then
                    rensato.intLowLmt = 0
                Else
                    rensato.intLowLmt = Replace(.cmbMainteInspection.SelectedItem, "%", "")
                End If
                rensato.txtTani = .cmbMainteTani.SelectedItem
                ' In VB a Nothing SelectedItem compares equal to String.Empty, so a combo with no
                ' selection also gives channel 11.
                If .cmbMainteCh.SelectedItem = String.Empty Then     'エラー対策
                    rensato.intChannel = 11
                Else
                    rensato.intChannel = .cmbMainteCh.SelectedItem
                End If

                rensato.intChildID = NulltoZero(.txtMainteID.Text)

                ' Only RM240 keeps a PAN ID and destination from the form. The other module
                ' choices store 0 for both.
                Select Case .cmbModNoChild.SelectedItem
                    Case My.Resources.none
                        rensato.intModNo = 0
                        rensato.intPANID = 0
                        rensato.intDstid = 0
                    Case "AM201"
                        rensato.intModNo = 1
                        rensato.intPANID = 0
                        rensato.intDstid = 0
                    Case "RM240"
                        rensato.intModNo = 2
                        rensato.intPANID = ChangePanID(NulltoZero(.txtPanId.Text))
                        rensato.intDstid = NulltoZero(.txtDstid.Text)
                End Select

                ' These labels are filled either from rensato by SetManteData or from a file by
                ' ReadMentenanseData, so they must hold numeric text.
                rensato.intSpan = .lblSpan.Text
                rensato.intTorque = .lblTorque.Text
                rensato.intZero = .lblZero.Text
                rensato.intAdjst = .lblAdjst.Text
                ' Three separate checks: if none of the buttons is checked, optLimit keeps its
                ' previous value.
                If .r_gRengeOutWarninng_0.Checked = True Then
                    rensato.optLimit = 0
                End If
                If .r_gRengeOutWarninng_1.Checked = True Then
                    rensato.optLimit = 1
                End If
                If .r_gRengeOutWarninng_2.Checked = True Then
                    rensato.optLimit = 2
                End If


                If .r_gOutRengeCount_on.Checked = True Then
                    rensato.optAdjst = True
                Else
                    rensato.optAdjst = False
                End If
                If .r_gPowerOff_on.Checked = True Then
                    rensato.optSave = True
                Else
                    rensato.optSave = False
                End If
                If .r_gCountView_on.Checked = True Then
                    rensato.optMath = True
                Else
                    rensato.optMath = False
                End If
                If .r_gAfterSendDelete_on.Checked = True Then
                    rensato.optErase = True
                Else
                    rensato.optErase = False
                End If
                If .r_gOnline_on.Checked = True Then
                    rensato.optOnline = True
                Else
                    rensato.optOnline = False
                End If
                If .r_gDirection_on.Checked = True Then
                    rensato.optCouse = True
                Else
                    rensato.optCouse = False
                End If

                If .r_gInjiBz_on.Checked = True Then
                    rensato.optInjiBz = True
                Else
                    rensato.optInjiBz = False
                End If
                If .rdoEnc_True.Checked Then
                    rensato.optEncryption = True
                Else
                    rensato.optEncryption = False
                End If
                ' The reverse of the division in SetManteData, for example "1.5" * 100 = 150.
                rensato.intDisp = .cmbWarninngAction.SelectedItem * 100

                ' Index 0 is the low buzzer and index 1 the high one, the same pairing that
                ' SetManteData uses when it reads intBuzz.
                SetIntBuzz(.cmbBuzzerLow.SelectedItem, 0)
                SetIntBuzz(.cmbBuzzerHigh.SelectedItem, 1)

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 校正データをフォームに反映
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetProofreadData()
        ' Index 0 of intSpanRnd goes to the CW box and index 1 to CCW. optSpeed drives the
        ' gyro-zero radio buttons and optZero drives the checkbox.
        Try
            With fMain
                .txtPrfSpan.Text = rensato.intSpan
                .txtPrfTorque.Text = rensato.intTorque
                .txtPrfZero.Text = rensato.intZero
                .txtPrfAdjst.Text = rensato.intAdjst
                .txtPrfCw.Text = rensato.intSpanRnd(0)
                .txtPrfCcw.Text = rensato.intSpanRnd(1)
                .txtPrfGyroZero.Text = rensato.intZeroGyro
                If rensato.optSpeed Then
                    .rdoGyroZero_on.Checked = True
                Else
                    .rdoGyroZero_off.Checked = True
                End If

                If rensato.optZero Then
                    .chkPrfGyroZero.Checked = True
                Else
                    .chkPrfGyroZero.Checked = False
                End If

                .txtPrfSpanApc1.Text = rensato.intSpanApc(0)
                .txtPrfSpanApc2.Text = rensato.intSpanApc(1)
                .txtPrfSpanApc3.Text = rensato.intSpanApc(2)
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' オンラインの値をフォームに反映
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetProofreadOnlineData()
        ' Shows the latest received values and, if CSV output is on, appends them to the file.
        Try
            With fMain
                .txtPrfAd.Text = rensato.meaAD
                .txtPrfTorqueData.Text = rensato.txtMeaData(0)
                .txtPrfGyro.Text = rensato.meaGyro
                .txtPrfGyroData.Text = rensato.meaGyroData
                ' Keeps the reading with the largest magnitude seen so far. With -12.5 shown, a
                ' new 10 is ignored and a new -15 replaces it. Empty or non-numeric text makes
                ' Decimal.Parse throw, which skips the remaining displays and the CSV row.
                If Abs(Decimal.Parse(.txtPrfAngle.Text)) < Abs(Decimal.Parse(rensato.txtMeaRnd(0))) Then
                    .txtPrfAngle.Text = rensato.txtMeaRnd(0)
                End If
                .txtLbfinData.Text = rensato.txtMeaData(0)
                .txtPrfTorqueData2.Text = rensato.meaTorque
                '表示と同時とする
                If Me.blnPrfCsvOutput Then
                    ' Append is True and the path comes from txtPrfCsv, so each call adds one row
                    ' and closes the file again before returning.
                    Using sw As New System.IO.StreamWriter(.txtPrfCsv.Text, True,
                                                       System.Text.Encoding.GetEncoding("Shift_Jis"))
                        sw.WriteLine(String.Format("{0},{1},{2},{3}",
                                                    rensato.meaAD,
                                                    rensato.meaData,
                                                    rensato.meaGyro,
                                                    rensato.meaRnd))
                    End Using
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 校正データをhtwに
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetProofreadDataToRensato()
        ' Copies the calibration boxes into rensato. Non-numeric text throws during conversion,
        ' and the fields already assigned keep their new values.
        Try
            With fMain
                rensato.intSpan = .txtPrfSpan.Text
                rensato.intTorque = .txtPrfTorque.Text
                rensato.intZero = .txtPrfZero.Text
                rensato.intAdjst = .txtPrfAdjst.Text

                rensato.intSpanRnd(0) = .txtPrfCw.Text
                rensato.intSpanRnd(1) = .txtPrfCcw.Text
                rensato.intZeroGyro = .txtPrfGyroZero.Text
                If .rdoGyroZero_on.Checked Then
                    rensato.optSpeed = True
                Else
                    rensato.optSpeed = False
                End If

                If .chkPrfGyroZero.Checked Then
                    rensato.optZero = True
                Else
                    rensato.optZero = False
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The percent combo always shows "N%". A zero percent turns the pattern combo to "OFF";
    ''' otherwise the raw pattern value goes through iBuzzPattern.
    ''' </summary>
    Private Sub SetAlermCombo(ByVal iPercent As Integer, ByVal iPattrn As Integer, ByVal c1 As ComboBox, ByVal c2 As ComboBox)
        If iPercent = 0 Then
            c1.SelectedItem = iPercent.ToString & "%"
            c2.SelectedItem = "OFF"
        Else
            c1.SelectedItem = iPercent.ToString & "%"
            c2.SelectedItem = My.Resources.Pattern & iBuzzPattern(iPattrn).ToString()
        End If
    End Sub

    ''' <summary>
    ''' Inverts N*62.5+1187.5 for N from 0 to 10. Half values appear twice because Round (to even)
    ''' and Floor differ: for N=4, 1437.5 rounds to 1438 and floors to 1437. Unlisted values,
    ''' including 0, give pattern 0.
    ''' </summary>
    Public Function iBuzzPattern(ByVal i As Integer) As Integer
        Select Case i
            Case 1188
                Return 0
            Case 1250
                Return 1
            Case 1312
                Return 2
            Case 1375
                Return 3
            Case 1437, 1438
                Return 4
            Case 1500
                Return 5
            Case 1562
                Return 6
            Case 1625
                Return 7
            Case 1687, 1688
                Return 8
            Case 1750
                Return 9
            Case 1812
                Return 10
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Round uses banker's rounding, so "Pattern" plus 4 gives 1437.5 and stores 1438, and plus 0
    ''' gives 1187.5 and stores 1188. "OFF" stores 0.
    ''' </summary>
    Public Sub SetIntAlmBuzz(ByVal s As String, ByVal i As Integer)
        If s = "OFF" Then
            rensato.intAlmBuzz(i) = 0
        Else
            Dim decData As Double
            decData = CDbl(Replace(s, My.Resources.Pattern, "")) * 62.5 + 1187.5
            rensato.intAlmBuzz(i) = Round(decData)
        End If
    End Sub

    ''' <summary>
    ''' 警報ブザーのボリュームを0から11の整数に
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="i"></param>
    ''' <param name="sw"></param>
    ''' <remarks></remarks>
    Public Sub SetIntAlmBuzz(ByVal s As String, ByVal i As Integer, ByVal sw As System.IO.StreamWriter)
        ' Writes the value to the stream instead of rensato. It uses Floor rather than Round, so
        ' pattern 4 is written as 1437, which iBuzzPattern also accepts.
        If s = "OFF" Then
            sw.WriteLine(0)
        Else
            Dim decData As Double
            decData = CDbl(Replace(s, My.Resources.Pattern, "")) * 62.5 + 1187.5

            sw.WriteLine(Math.Floor(decData))
        End If
    End Sub

    ''' <summary>
    ''' ブザーのボリュームを0から11の整数に
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Public Sub SetIntBuzz(ByVal s As String, ByVal i As Integer)
        ' This uses the same formula and rounding as SetIntAlmBuzz but stores into intBuzz. For
        ' example pattern 2 gives 1312.5, which rounds to even as 1312.
        If s = "OFF" Then
            rensato.intBuzz(i) = 0
        Else
            Dim decData As Double
            decData = CDbl(Replace(s, My.Resources.Pattern, "")) * 62.5 + 1187.5
            rensato.intBuzz(i) = Round(decData, 0)
        End If
    End Sub

    'オンライン受信処理(シングル)
    Public Sub OnlineReciever(ByVal id As Integer)
        ' ViewTime is in seconds and the timers need milliseconds, so "2.5" gives 2500. A
        ' single-wrench setup uses the single timer; otherwise the timer at the current display
        ' index is used.
        If fMain.xmlSetting.NumberOfWrench = "1" Then
            tmrSingleOutput.Interval = CDbl(fMain.xmlSetting.ViewTime) * 1000
        Else
            tmrOutput(GetDispIndexOfMultiWrench()).Interval = CDbl(fMain.xmlSetting.ViewTime) * 1000
        End If
        '呼出が失敗した場合Invokeメソッドの中でタイマーがストップされる
        '5minちかくラグが生じるときがある。スピードアップのため仕方なく子機のIDを渡して無理やり測定結果を返す
        Dim handler As New DelegateOnlineReciever(AddressOf SetOnlineData1)
        ' Calling Invoke on a delegate runs SetOnlineData1 synchronously on the calling thread. It
        ' does not marshal the call to the UI thread as Control.Invoke would.
        handler.Invoke(id)

    End Sub
End Class
