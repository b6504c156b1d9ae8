' Sets up the chart option check boxes from the loaded base data, draws the chart, prints a hard
' copy and pages through the base data one day at a time. setGraphCheckKihon reads the headers of
' csvKihon and, depending on tSelectKihon.sSyubetu, shows and checks the station and series boxes.
' btnGraphDisp_Click turns those boxes into GraPara_VA or GraPara_P1 through setDispPara_VA or
' setDispPara_P1, then hands them to clsGraph together with csvKihon, csvHikaku, PanelInf and
' MinMax. BunkatuKihonData splits a data set into per-day sets and sets pMAXDAY. DayPageControl
' moves pCURDAY within 0 to pMAXDAY and copies pcsvKihonDay(pCURDAY) into csvKihon, and the Before
' and Next buttons then call btnGraphDisp_Click again to redraw.
Imports NonHCopyNet
Imports System.Drawing.Printing

Partial Public Class frmGraph
    Inherits System.Windows.Forms.Form

    'データーの連続表示用

    Private Sub setGraphCheckKihon()

        'グラフ表示オプション：初期化

        Dim sTemp As String = ""
        ' Counts how many of the voltage and current series exist in Header6, so the power box can
        ' default to unchecked when both exist.
        Dim iSyuNum As Integer = 0

        ' VA, VV and AA use the grpString options and P1 and P2 use the grpTokusei options. Any
        ' other type leaves every control as it was.
        Select Case (tSelectKihon.sSyubetu)

            Case "VA", "VV", "AA"

                ' Both option groups are placed at the same GraphControlTop/GraphControlLeft spot,
                ' so the other group is hidden in each branch.
                grpString.Top = GraphControlTop
                grpString.Left = GraphControlLeft
                grpString.Visible = True
                grpTokusei.Visible = False
                grpKihonData.Visible = False

                'パネル型式
                sTemp = csvKihon.Header1(0)
                ' The label joins Header1(0) and Header1(1) with "/" only when both are non-empty.
                ' For example, "A" and "B" give "A/B", "" and "B" give "B", and "A" and "" give
                ' "A".
                If Not csvKihon.Header1(1) = "" Then
                    If sTemp = "" Then
                        sTemp = csvKihon.Header1(1)
                    Else
                        sTemp = sTemp & "/" & csvKihon.Header1(1)
                    End If
                End If
                lblKeisokuSyubetu.Text = sTemp
                'ＳＴ選択
                chkST1_ST.Visible = False
                ' Every station box is first hidden and cleared, so only stations with a non-empty
                ' Header5 entry end up shown, and those are shown checked.
                chkST1_ST.Checked = False
                chkST2_ST.Visible = False
                chkST2_ST.Checked = False
                chkST3_ST.Visible = False
                chkST3_ST.Checked = False
                chkST4_ST.Visible = False
                chkST4_ST.Checked = False
                ' In this branch stations 1 to 4 are read from Header5 indexes 1, 4, 7 and 10, a
                ' stride of 3. The P1/P2 branch uses 1, 5, 9 and 13, a stride of 4.
                If Not csvKihon.Header5(1) = "" Then
                    chkST1_ST.Visible = True
                    chkST1_ST.Checked = True
                End If
                If Not csvKihon.Header5(4) = "" Then
                    chkST2_ST.Visible = True
                    chkST2_ST.Checked = True
                End If
                If Not csvKihon.Header5(7) = "" Then
                    chkST3_ST.Visible = True
                    chkST3_ST.Checked = True
                End If
                If Not csvKihon.Header5(10) = "" Then
                    chkST4_ST.Visible = True
                    chkST4_ST.Checked = True
                End If
                'データー種別
                chkDenatu.Visible = False
                chkDenatu.Checked = False
                chkDenryoku.Visible = False
                chkDenryoku.Checked = False
                chkDenryu.Visible = False
                chkDenryu.Checked = False
                'V-A,V-V,A-Aの場合
                If Not csvKihon.Header6(1) = "" Then
                    chkDenatu.Visible = True
                    chkDenatu.Checked = True
                    iSyuNum = iSyuNum + 1
                End If
                If Not csvKihon.Header6(2) = "" Then
                    chkDenryu.Visible = True
                    chkDenryu.Checked = True
                    iSyuNum = iSyuNum + 1
                End If
                ' Power is shown whenever Header6(3) is non-empty, but it is checked only when
                ' fewer than two of voltage and current were found. For example, with both present
                ' iSyuNum is 2 and power stays unchecked. setDispPara_VA keeps the same rule.
                If Not csvKihon.Header6(3) = "" Then
                    chkDenryoku.Visible = True
                    If iSyuNum < 2 Then
                        chkDenryoku.Checked = True
                    Else
                        chkDenryoku.Checked = False
                    End If
                End If

            Case "P1", "P2"
                'グラフ表示オプション：初期化  

                grpString.Visible = False
                grpTokusei.Top = GraphControlTop
                grpTokusei.Left = GraphControlLeft
                grpTokusei.Visible = True

                lblKeisokuSyubetu.Text = csvKihon.Header1(0)

                '基本データエリアをクリアー
                clearHikakumoto()
                ' The measured-data value area is shown with its labels blanked, while the
                ' base-data area stays hidden.
                grpKihonData.Visible = True


                '基準データエリアをクリアー
                clearKijunData()
                grpKijunData.Visible = False


                chkIVTokusei.Visible = False
                chkIVTokusei.Checked = False
                chkPVTokusei.Visible = False
                chkPVTokusei.Checked = False

                ' ''比較は常時行わないように修正
                chkIVTokusei.Visible = True
                ' Changing Checked raises chkIVTokusei_CheckedChanged, which sets the same
                ' dependent boxes. IV always ends checked and PV unchecked here, so the block
                ' below always shows measured data checked and the base characteristic unchecked.
                chkIVTokusei.Checked = True
                chkPVTokusei.Visible = True

                chkKihonData.Visible = False
                chkKihonData.Checked = False
                chkKisoTokusei.Visible = False
                chkKisoTokusei.Checked = False
                If chkIVTokusei.Checked = True Then
                    chkKihonData.Visible = True
                    chkKihonData.Checked = True
                    chkKisoTokusei.Visible = True
                    chkKisoTokusei.Checked = False
                End If

                'ST選択  基準時
                chkST1_TK.Visible = False
                chkST1_TK.Checked = False
                chkST2_TK.Visible = False
                chkST2_TK.Checked = False
                chkST3_TK.Visible = False
                chkST3_TK.Checked = False
                chkST4_TK.Visible = False
                chkST4_TK.Checked = False
                ' Station headers for P1/P2 sit at Header5 indexes 1, 5, 9 and 13. A station box
                ' is shown and checked only when its entry is non-empty.
                If Not csvKihon.Header5(1) = "" Then
                    chkST1_TK.Visible = True
                    chkST1_TK.Checked = True
                End If
                If Not csvKihon.Header5(5) = "" Then
                    chkST2_TK.Visible = True
                    chkST2_TK.Checked = True
                End If
                If Not csvKihon.Header5(9) = "" Then
                    chkST3_TK.Visible = True
                    chkST3_TK.Checked = True
                End If
                If Not csvKihon.Header5(13) = "" Then
                    chkST4_TK.Visible = True
                    chkST4_TK.Checked = True
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Blanks the six value labels (FF, Isc, Voc, Pm, Ipm, Vpm) for all four stations in the
    ''' measured-data area.
    ''' </summary>
    Private Sub clearHikakumoto()

        lblST1FF.Text = ""
        lblST2FF.Text = ""
        lblST3FF.Text = ""
        lblST4FF.Text = ""

        lblST1Isc.Text = ""
        lblST2Isc.Text = ""
        lblST3Isc.Text = ""
        lblST4Isc.Text = ""

        lblST1Voc.Text = ""
        lblST2Voc.Text = ""
        lblST3Voc.Text = ""
        lblST4Voc.Text = ""

        lblST1Pm.Text = ""
        lblST2Pm.Text = ""
        lblST3Pm.Text = ""
        lblST4Pm.Text = ""

        lblST1Ipm.Text = ""
        lblST2Ipm.Text = ""
        lblST3Ipm.Text = ""
        lblST4Ipm.Text = ""

        lblST1Vpm.Text = ""
        lblST2Vpm.Text = ""
        lblST3Vpm.Text = ""
        lblST4Vpm.Text = ""

    End Sub

    ''' <summary>
    ''' Blanks the same six values for all four stations in the base-data area, using the _KJ
    ''' labels.
    ''' </summary>
    Private Sub clearKijunData()


        lblST1FF_KJ.Text = ""
        lblST2FF_KJ.Text = ""
        lblST3FF_KJ.Text = ""
        lblST4FF_KJ.Text = ""

        lblST1Isc_KJ.Text = ""
        lblST2Isc_KJ.Text = ""
        lblST3Isc_KJ.Text = ""
        lblST4Isc_KJ.Text = ""

        lblST1Voc_KJ.Text = ""
        lblST2Voc_KJ.Text = ""
        lblST3Voc_KJ.Text = ""
        lblST4Voc_KJ.Text = ""

        lblST1Pm_KJ.Text = ""
        lblST2Pm_KJ.Text = ""
        lblST3Pm_KJ.Text = ""
        lblST4Pm_KJ.Text = ""

        lblST1Ipm_KJ.Text = ""
        lblST2Ipm_KJ.Text = ""
        lblST3Ipm_KJ.Text = ""
        lblST4Ipm_KJ.Text = ""

        lblST1Vpm_KJ.Text = ""
        lblST2Vpm_KJ.Text = ""
        lblST3Vpm_KJ.Text = ""
        lblST4Vpm_KJ.Text = ""

    End Sub

    ''' <summary>
    ''' This is the single redraw routine, and the day paging buttons call it as well. It empties
    ''' the chart, checks the data count and the selections, builds the display flags from the check
    ''' boxes and dispatches on the measurement type. Each failed check reports through MsgOut and
    ''' leaves the chart empty.
    ''' </summary>
    Private Sub btnGraphDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraphDisp.Click
        Dim MinMax As clsDefine.GRAXY
        Dim cGrpDisp As New clsGraph
        Dim cSqlmdl As New clsSqlmdl

        MsgOut(lblMsg, "INFO", "")

        ' Both chart groups are emptied before any validation, so an early Exit Sub leaves a blank
        ' chart rather than the previous one.
        CChart.ChartGroups(0).ChartData.SeriesList.Clear()
        CChart.ChartGroups(1).ChartData.SeriesList.Clear()
        '基本データエリアをクリアー
        clearHikakumoto()
        grpKihonData.Visible = False

        '基準データエリアをクリアー
        clearKijunData()
        grpKijunData.Visible = False
        'Windowsのキュー処理
        Application.DoEvents()

        'グラフが表示出来るデーター数か？
        If csvKihon.iDtCnt < 1 Then
            ' Nothing can be drawn without at least one measured row in csvKihon.
            MsgOut(lblMsg, "ERR", "測定データが1件も存在しません。！！データー不良！！")
            Exit Sub
        End If

        lblHanreiDenatu.Visible = False
        lblHanreiDenryoku.Visible = False
        lblHanreiDenryu.Visible = False
        lblHanreiIV.Visible = False
        lblHanreiPV.Visible = False
        lblHanreiKihon.Visible = False
        lblHanreiHikaku.Visible = False
        lblHanreiKiso.Visible = False

        ' The graph class is given this form before any GraphDisp call is made.
        cGrpDisp.frmGra = Me

        Select Case (tSelectKihon.sSyubetu)

            Case "VA", "VV", "AA"

                ' Resetting the structure zeroes every flag. setDispPara_VA only ever sets flags
                ' to 1, so without this reset a box unchecked since the last redraw would still
                ' count as selected.
                GraPara_VA = Nothing
                setDispPara_VA(GraPara_VA)
                ' Each flag is 0 or 1, so a sum of 0 means none of voltage, power or current is
                ' selected.
                If GraPara_VA.iDenatu + GraPara_VA.iDenryoku + GraPara_VA.iDenryu = 0 Then
                    MsgOut(lblMsg, "ERR", "グラフ表示の対象が、何も選択されていません。")
                ElseIf pMAXDAY > 1 Then
                    'カレントデーターの表示
                    lblRenzokuDate.Text = csvKihon.tData(0).dtTime.ToString("yyyy年MM月dd日")
                    ' pMAXDAY is the index of the last day, so this path needs at least three
                    ' days. For example, two days give pMAXDAY = 1 and take the single-day call
                    ' below. The date label shows the first row of the current csvKihon.
                    If cGrpDisp.GraphDisp_VA(CChart, GraPara_VA, csvKihon, True) = False Then

                    End If
                Else
                    'カレントデーターの表示
                    If cGrpDisp.GraphDisp_VA(CChart, GraPara_VA, csvKihon, False) = False Then

                    End If
                End If

            Case "P1", "P2"

                ' The range starts inverted, with minimum 99999.9 and maximum 0, and is passed to
                ' each P1 draw call below.
                MinMax.dX_MIN = 99999.9
                MinMax.dX_MAX = 0
                MinMax.dY_MIN = 99999.9
                MinMax.dY_MAX = 0
                MinMax.dY_MIN = 99999.9
                MinMax.dY_MAX = 0

                ' The structure is zeroed for the same reason as GraPara_VA, because
                ' setDispPara_P1 only sets flags to 1.
                GraPara_P1 = Nothing
                setDispPara_P1(GraPara_P1)

                ' At least one of the IV and PV characteristics must be selected.
                If GraPara_P1.iIV + GraPara_P1.iPV = 0 Then
                    MsgOut(lblMsg, "ERR", "「I-V特性」 または 「P-V特性」 をチェックして下さい。")
                    Exit Sub
                End If

                ' Drawing IV also needs a series to draw, either measured data or the base
                ' characteristic.
                If GraPara_P1.iIV = 1 Then
                    If (GraPara_P1.iKihon + GraPara_P1.iKiso = 0) Then
                        MsgOut(lblMsg, "ERR", "「測定データ」 または 「基準特性」をチェックして下さい。")
                        Exit Sub
                    End If
                End If
                ' PanelInf is loaded only when iKiso is 1 and the base is drawn alone: comparison off,
                ' or on with no comparison data chosen. The comparison branch loads its own, and
                ' otherwise PanelInf reaches GraphDisp_P1 as left by an earlier load.
                If GraPara_P1.iKiso = 1 And (chkHikaku.Checked = False Or tSelectHikaku.sSyubetu = "") Then
                    ' PanelInf is looked up by the base data's panel model, so a blank model
                    ' cannot be resolved.
                    If tSelectKihon.sKatasiki.Trim() = "" Then
                        MsgOut(lblMsg, "ERR", "「パネル型式」が未登録の為、グラフを表示できません。")
                        Exit Sub
                    End If
                    If Not cSqlmdl.GetPanelInfKatasiki(tSelectKihon.sKatasiki, PanelInf) Then
                        MsgOut(lblMsg, "ERR", "パネル情報の取得に失敗しました。")
                        Exit Sub
                    End If
                End If
                ' With comparison checked but no comparison data chosen, the base is drawn alone,
                ' the same as the unchecked path at the end.
                If chkHikaku.Checked = True Then

                    'データー比較がチェックされた場合

                    If tSelectHikaku.sSyubetu = "" Then

                        If cGrpDisp.GraphDisp_P1(CChart, GraPara_P1, PanelInf, MinMax, csvKihon, False) = False Then

                        End If

                    Else    'データ比較

                        'グラフが表示出来るデーター数か？
                        If csvHikaku.iDtCnt < 1 Then
                            MsgOut(lblMsg, "ERR", "測定データ（比較）が1件も存在しません。！！データー不良！！")
                            Exit Sub
                        End If

                        ' Comparison forces the base characteristic on, which is why PanelInf is
                        ' always loaded in this branch. Clearing chkPVTokusei raises its handler,
                        ' and with a comparison selected that handler sets the boxes to the same
                        ' state.
                        GraPara_P1.iKiso = 1
                        GraPara_P1.iKihon = 0
                        GraPara_P1.iPV = 0
                        chkKisoTokusei.Checked = True
                        chkKihonData.Checked = False
                        chkPVTokusei.Checked = False

                        '比較の場合は、測定データー・PVチェックOFF

                        If tSelectKihon.sKatasiki.Trim() = "" Then
                            MsgOut(lblMsg, "ERR", "「パネル型式」が未登録の為、グラフを表示できません。")
                            Exit Sub
                        End If

                        If Not cSqlmdl.GetPanelInfKatasiki(tSelectKihon.sKatasiki, PanelInf) Then
                            MsgOut(lblMsg, "ERR", "パネル情報の取得に失敗しました。")
                            Exit Sub
                        End If

                        '基本データーを表示

                        If cGrpDisp.GraphDisp_P1(CChart, GraPara_P1, PanelInf, MinMax, csvKihon, True) = False Then
                            ' The base is drawn first, with True passed, and the comparison set is
                            ' drawn after it. A failure of either draw stops the redraw.
                            Exit Sub
                        End If

                        If Not cGrpDisp.GraphDisp_P1_DF(CChart, GraPara_P1, PanelInf, MinMax, csvHikaku) Then
                            Exit Sub
                        End If

                    End If

                Else          'データー比較がチェックされていない場合

                    If cGrpDisp.GraphDisp_P1(CChart, GraPara_P1, PanelInf, MinMax, csvKihon, False) = False Then

                    End If

                End If
        End Select

        ' Both helper objects are created anew on each click and released here.
        cSqlmdl = Nothing
        cGrpDisp = Nothing

    End Sub

    ''' <summary>
    ''' The structure is ByRef and its flags are only set to 1, never cleared, so the caller must
    ''' pass a zeroed value.
    ''' </summary>
    Private Sub setDispPara_VA(ByRef GraPara_VA As clsDefine.GRAPARA_VA)
        Dim iSyubetu As Integer = 0

        'グラフ表示（種別データ項目）

        If chkST1_ST.Checked = True Then
            GraPara_VA.iST1 = 1
        End If
        If chkST2_ST.Checked = True Then
            GraPara_VA.iST2 = 1
        End If
        If chkST3_ST.Checked = True Then
            GraPara_VA.iST3 = 1
        End If
        If chkST4_ST.Checked = True Then
            GraPara_VA.iST4 = 1
        End If
        If chkDenatu.Checked = True Then
            iSyubetu = iSyubetu + 1
            GraPara_VA.iDenatu = 1
        End If
        If chkDenryu.Checked = True Then
            iSyubetu = iSyubetu + 1
            GraPara_VA.iDenryu = 1
        End If
        ' When voltage and current are both checked, power is unchecked here as well. For example,
        ' with all three checked iDenryoku stays 0 and the power box is cleared on screen.
        If iSyubetu > 1 Then
            chkDenryoku.Checked = False
        End If
        If chkDenryoku.Checked = True Then
            GraPara_VA.iDenryoku = 1
        End If


    End Sub

    ''' <summary>
    ''' Maps each checked P1 option box to a 1 flag. Unchecked boxes leave their flag as the caller
    ''' supplied it.
    ''' </summary>
    Private Sub setDispPara_P1(ByRef GraPara_P1 As clsDefine.GRAPARA_P1)

        'グラフ表示（種別データ項目）

        If chkST1_TK.Checked = True Then
            GraPara_P1.iST1 = 1
        End If
        If chkST2_TK.Checked = True Then
            GraPara_P1.iST2 = 1
        End If
        If chkST3_TK.Checked = True Then
            GraPara_P1.iST3 = 1
        End If
        If chkST4_TK.Checked = True Then
            GraPara_P1.iST4 = 1
        End If
        If chkIVTokusei.Checked = True Then
            GraPara_P1.iIV = 1
        End If
        If chkPVTokusei.Checked = True Then
            GraPara_P1.iPV = 1
        End If
        If chkKihonData.Checked = True Then
            GraPara_P1.iKihon = 1
        End If
        If chkKisoTokusei.Checked = True Then
            GraPara_P1.iKiso = 1
        End If

    End Sub

    ''' <summary>
    ''' Turning IV on defaults to measured data on and base off. If PV is also checked, both choices
    ''' are hidden but keep those values, so iKihon stays 1 unseen. Turning IV off clears both,
    ''' leaving iKihon and iKiso at 0.
    ''' </summary>
    Private Sub chkIVTokusei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIVTokusei.CheckedChanged

        If chkIVTokusei.Checked = True Then
            chkKihonData.Checked = True
            chkKisoTokusei.Checked = False
            chkKihonData.Visible = True
            chkKisoTokusei.Visible = True

            If chkPVTokusei.Checked = True Then
                chkKihonData.Visible = False
                chkKisoTokusei.Visible = False
            End If
        Else
            chkKihonData.Checked = False
            chkKisoTokusei.Checked = False
            chkKihonData.Visible = False
            chkKisoTokusei.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The behaviour depends on whether comparison data is selected. With none, turning PV on hides
    ''' both series choices and keeps measured data only if IV is on, and turning PV off restores
    ''' the defaults.
    ''' </summary>
    Private Sub chkPVTokusei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPVTokusei.CheckedChanged

        If tSelectHikaku.sSyubetu = "" Then
            If chkPVTokusei.Checked = True Then
                chkKihonData.Checked = False
                chkKisoTokusei.Checked = False
                chkKihonData.Visible = False
                chkKisoTokusei.Visible = False
                If chkIVTokusei.Checked = True Then
                    chkKihonData.Checked = True
                End If
            Else
                chkKihonData.Checked = True
                chkKisoTokusei.Checked = False
                chkKihonData.Visible = True
                chkKisoTokusei.Visible = True
            End If
        Else
            ' With comparison data selected, the boxes are always forced to IV on, PV off and base
            ' only. Setting chkPVTokusei.Checked to False re-enters this handler once when PV was
            ' on, and that second pass takes this branch again and changes nothing.
            chkIVTokusei.Checked = True
            chkPVTokusei.Checked = False
            chkKihonData.Checked = False
            chkKisoTokusei.Checked = True
            chkKihonData.Visible = True
            chkKisoTokusei.Visible = True
        End If

    End Sub

    Private Sub chkKihonData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKihonData.CheckedChanged
    End Sub

    ''' <summary>
    ''' A4 is chosen only if the chosen printer lists an A4 paper size, and the first such entry is
    ''' used. Otherwise the default size stays, in landscape.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim pdi As New PrintDialog
        Dim pd As New PrintDocument()
        Dim objHardCopy As New HardCopyClass()


        pdi.Document = pd

        If pdi.ShowDialog() = DialogResult.OK Then

            pd.DefaultPageSettings.Landscape = True

            '用紙のサイズをA4サイズに指定する
            For Each ps As PaperSize In pd.PrinterSettings.PaperSizes
                If ps.Kind = PaperKind.A4 Then
                    pd.DefaultPageSettings.PaperSize = ps
                    Exit For
                End If
            Next

            ' DoEvents processes pending window messages, and a 500 ms pause follows before
            ' HardCopy is given the prepared document.
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            objHardCopy.HardCopy(True, pd)

        End If

    End Sub

    ''' <summary>
    ''' Groups consecutive rows by calendar day, using a yyyyMMdd key. A day that comes back after a
    ''' different day starts a new group and is not merged. pMAXDAY ends as the last group index, or
    ''' -1 when there are no rows. The function returns True only when pMAXDAY &gt; 1, that is three
    ''' or more groups. For example, rows on the 1st, 1st and 2nd give pMAXDAY = 1 and False.
    ''' </summary>
    Private Function BunkatuKihonData(ByVal pData As clsDefine.CsvData, ByRef pDataDay() As clsDefine.CsvData) As Boolean

        Dim bDataFlag As Boolean = False
        Dim iDtNum As Integer
        Dim sDay As String = ""
        Dim i As Integer

        pMAXDAY = -1

        ' pDataDay(0) receives the headers up front, so the array is non-empty even when pData has
        ' no rows.
        ReDim pDataDay(0)
        pDataDay(0).sDtType = pData.sDtType
        pDataDay(0).Header1 = pData.Header1
        pDataDay(0).Header2 = pData.Header2
        pDataDay(0).Header3 = pData.Header3
        pDataDay(0).Header4 = pData.Header4
        pDataDay(0).Header5 = pData.Header5
        pDataDay(0).Header6 = pData.Header6

        iDtNum = 0
        For i = 0 To pData.iDtCnt - 1

            ' sDay starts empty, so the first row always opens a new day.
            If sDay = pData.tData(i).dtTime.ToString("yyyyMMdd") Then

                'すでに同日が存在する場合

                ReDim Preserve pDataDay(pMAXDAY).tData(i)

                ReDim pDataDay(pMAXDAY).tData(i).fData(pData.tData(i).fData.Length)
                pDataDay(pMAXDAY).tData(iDtNum).dtTime = pData.tData(i).dtTime
                ' fData is assigned the source row's array itself, so the day rows and pData share
                ' the same value arrays.
                pDataDay(pMAXDAY).tData(iDtNum).fData = pData.tData(i).fData
                iDtNum = iDtNum + 1
                pDataDay(pMAXDAY).iDtCnt = iDtNum

            Else

                '日が変わった

                sDay = pData.tData(i).dtTime.ToString("yyyyMMdd")

                '日付データーにIndex書き込み
                iDtNum = 0
                ' A new day gets the next index, its own copy of the header fields and a row
                ' counter restarting at 0.
                pMAXDAY = pMAXDAY + 1
                ReDim Preserve pDataDay(pMAXDAY)
                pDataDay(pMAXDAY).sDtType = pData.sDtType
                pDataDay(pMAXDAY).Header1 = pData.Header1
                pDataDay(pMAXDAY).Header2 = pData.Header2
                pDataDay(pMAXDAY).Header3 = pData.Header3
                pDataDay(pMAXDAY).Header4 = pData.Header4
                pDataDay(pMAXDAY).Header5 = pData.Header5
                pDataDay(pMAXDAY).Header6 = pData.Header6

                ReDim Preserve pDataDay(pMAXDAY).tData(i)

                ReDim pDataDay(pMAXDAY).tData(i).fData(pData.tData(i).fData.Length)
                pDataDay(pMAXDAY).tData(iDtNum).dtTime = pData.tData(i).dtTime
                pDataDay(pMAXDAY).tData(iDtNum).fData = pData.tData(i).fData
                iDtNum = iDtNum + 1
                pDataDay(pMAXDAY).iDtCnt = iDtNum

            End If

        Next

        If pMAXDAY > 1 Then

            bDataFlag = True

        End If

        Return bDataFlag

    End Function

    ''' <summary>
    ''' Copies the header fields, the count and rows 0 to iDtCnt-1 of a day set into pData. It
    ''' returns True, or False if any step throws. DayPageControl ignores this result.
    ''' </summary>
    Private Function copyKihonData(ByVal pDataDay As clsDefine.CsvData, ByRef pData As clsDefine.CsvData)
        Dim i As Integer


        'データーコピー


        Try

            pData.sDtType = pDataDay.sDtType
            pData.Header1 = pDataDay.Header1
            pData.Header2 = pDataDay.Header2
            pData.Header3 = pDataDay.Header3
            pData.Header4 = pDataDay.Header4
            pData.Header5 = pDataDay.Header5
            pData.Header6 = pDataDay.Header6
            pData.iDtCnt = pDataDay.iDtCnt

            For i = 0 To pDataDay.iDtCnt - 1


                ' Each pass resizes the array to index i, so it ends exactly iDtCnt long. When
                ' iDtCnt is 0 the loop is skipped, and the old rows stay in place while the count
                ' becomes 0.
                ReDim Preserve pData.tData(i)

                ReDim pData.tData(i).fData(pDataDay.tData(i).fData.Length)
                pData.tData(i).dtTime = pDataDay.tData(i).dtTime
                ' As in BunkatuKihonData, fData refers to the same array as the day row.
                pData.tData(i).fData = pDataDay.tData(i).fData

            Next
        Catch ex As Exception
            copyKihonData = False
            Exit Function

        End Try

        copyKihonData = True

    End Function


    ''' <summary>
    ''' The date label and both paging buttons are always shown or hidden together.
    ''' </summary>
    Private Sub RenzokuDispControl(ByVal bAction As Boolean)

        lblRenzokuDate.Visible = bAction
        btnRenzokuBefore.Visible = bAction
        btnRenzokuNext.Visible = bAction

    End Sub

    ''' <summary>
    ''' A redraw happens only when DayPageControl actually moved to another day.
    ''' </summary>
    Private Sub btnRenzokuBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenzokuBefore.Click
        If DayPageControl(-1) Then
            btnGraphDisp_Click(sender, e)
        End If
    End Sub

    Private Sub btnRenzokuNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenzokuNext.Click
        If DayPageControl(1) Then
            btnGraphDisp_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Moves pCURDAY by iAction and clamps it to the range 0 to pMAXDAY. At an edge the index is
    ''' put back, an error is shown and the function returns False, so no redraw follows. For
    ''' example, with pMAXDAY = 2 and pCURDAY = 2, +1 gives 3, which is reset to 2. Otherwise the
    ''' selected day overwrites csvKihon, the data that btnGraphDisp_Click draws.
    ''' </summary>
    Private Function DayPageControl(ByVal iAction As Integer) As Boolean

        DayPageControl = False

        '日付ページ制御

        MsgOut(lblMsg, "INFO", "")

        pCURDAY = pCURDAY + iAction

        If pCURDAY < 0 Then
            pCURDAY = 0
            MsgOut(lblMsg, "ERR", "以前のデータは存在しません。")
            Exit Function
        End If

        If pCURDAY > pMAXDAY Then
            pCURDAY = pMAXDAY
            MsgOut(lblMsg, "ERR", "これ以上データは存在しません。")
            Exit Function
        End If

        copyKihonData(pcsvKihonDay(pCURDAY), csvKihon)
        DayPageControl = True

    End Function

    '// Application PGのメッセージを表示します
    Public Sub MsgOut(ByVal objMsg As Label, ByVal sMode As String, ByVal sMsg As String)

        ' ERR shows red, INFO blue and any other mode black. Calling with INFO and "" clears the
        ' message line.
        Select Case sMode
            Case "ERR"
                objMsg.ForeColor = System.Drawing.Color.Red
            Case "INFO"
                objMsg.ForeColor = System.Drawing.Color.Blue
            Case Else
                objMsg.ForeColor = System.Drawing.Color.Black
        End Select

        objMsg.Text = sMsg

    End Sub

End Class
