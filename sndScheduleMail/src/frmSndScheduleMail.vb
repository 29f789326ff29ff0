' Fetches schedule mails over POP3, keeps them as up to twelve numbered slots (DateTime_nn,
' Title_nn, Body_nn) stored through edtRegistryD, and mails each entry by SMTP once its time has
' come. When the command line is not blank the form runs as a batch: it receives new mails,
' reports by mail those that found no free slot, sends every due entry and closes. Otherwise it
' loads the slots and shows them in twelve label rows whose delete buttons remove an entry.
' m_objDataTable is the shared state: gfnc_objReadDataTable fills it, msub_setScheduleData appends
' to it, msub_delLine rebuilds it, msub_setRegistry writes it back and msub_setSchedule paints it.
' Times are kept as "yy/MM/dd HH:mm" text, so comparing and sorting the strings follows the clock.
Imports TKMP
Imports TKMP.Net

Public Class frmSndScheduleMail

    'スケジュールメール送信・受信 - (sndScheduleMail.vb)
    '
    '機能：決められた要件にしたがってメール送信する（情報システム的なもの）
    '  ・送信されたスケジュールメールを受信し、レジストリにその内容を登 
    '    録しバッチジョブでスケジュールメールを送信する
    '
    'コマンドパラメータ
    '　無し----------------------------------------------------------------------
    '
    '   レジストリに登録されている内容に従いスケジュールメールを送信する
    '
    '　有り----------------------------------------------------------------------
    '
    '   スケジュールメールを受信しレジストリに登録する処理
    '
    '------------------------------------------------------------------------------

    Private m_objPop As PopClient
    ''' <summary>
    ''' Rows hold the DateTime, Title and Body strings in that column order, and row i is written
    ''' back to slot i, so the row order is the slot order.
    ''' </summary>
    Private m_objDataTable As New DataTable
    ''' <summary>
    ''' Holds the mail that mfnc_blnScheduleMail is working on; its header and body are read from
    ''' it.
    ''' </summary>
    Private m_objMail As MailData
    ''' <summary>
    ''' Gathers records of mails that arrived after all twelve slots were taken, each preceded by a
    ''' dashed line, for msub_sndOverItem to mail out.
    ''' </summary>
    Private m_strOverItem As String = ""        ' スケジュール登録数オーバー項目 
    ''' <summary>
    ''' Set by gfnc_objReadDataTable to the count of filled slots and raised by one for each
    ''' accepted mail; it decides between a slot and the overflow report.
    ''' </summary>
    Private m_intEntryCNT As Integer = 0        ' 登録項目数
    ''' <summary>
    ''' Highest slot index, so the slots run from 00 to 11.
    ''' </summary>
    Const mcst_intDataMax As Integer = 11       ' データ数（０スタート:12データ)
    
    ''' <summary>
    ''' Any non-blank command line selects the batch path; an exception from any step is swallowed,
    ''' so later steps are skipped but the form still closes.
    ''' </summary>
    Private Sub frmSndScheduleMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' バージョン情報
        Me.Text = "スケジュールメール - 評価版"

        ' コマンドパラメーターチェック
        If Command.Trim.Length > 0 Then

            ' スケジュールメールを送信する
            Try
                ' スケジュールメール受信処理
                msub_getSchedule()

                ' スケジュールメールの登録件数超過メール送信
                msub_sndOverItem()

                ' スケジュールメール送信処理
                msub_sndScheduleMail()

            Catch ex As Exception

                ' エラーは何もしない
            End Try

            ' Closing from Load ends the run without the schedule screen ever being filled.
            Me.Close()

            ' Leaves before the display code below, which only serves the interactive start.
            Exit Sub

        End If

        ' 画面の生成
        m_objDataTable = gfnc_objReadDataTable()

        ' スケジュールメール初期表示
        msub_setSchedule()

    End Sub

    ''' <summary>
    ''' Sends and removes every entry whose time is at or before now. Because both sides are
    ''' fixed-width "yy/MM/dd HH:mm" strings, the text comparison orders them like times: "24/05/01
    ''' 09:00" &lt;= "24/05/01 09:30" holds, so that entry is due at 09:30.
    ''' </summary>
    Private Sub msub_sndScheduleMail()

        Dim lngIdx As Integer
        Dim strTitle As String = ""
        Dim strBody As String = ""

        lngIdx = 0
        ' The count is read on every pass because each sent entry shrinks the table.
        Do While lngIdx < m_objDataTable.Rows.Count

            ' 送信日付チェック
            If m_objDataTable.Rows(lngIdx).Item(0).ToString <= _
               Format(Now, "yy/MM/dd HH:mm") Then

                ' The stored title follows a fixed notice prefix in the subject.
                strTitle = "【スケジュール通知】" & _
                           m_objDataTable.Rows(lngIdx).Item(1).ToString

                ' The body starts with the scheduled time, a blank line, then the stored body
                ' text.
                strBody = "予定時刻：" & m_objDataTable.Rows(lngIdx).Item(0).ToString & vbCrLf & vbCrLf & _
                              m_objDataTable.Rows(lngIdx).Item(2).ToString

                ' Sending comes before deleting, so when msub_sndMail raises an error the loop
                ' stops and the entry stays in the table and in its slot for the next run.
                msub_sndMail(strTitle, strBody)

                ' スケジュールを削除する
                msub_delLine(lngIdx)

            Else

                ' The index moves on only for entries not yet due; after a deletion msub_delLine
                ' replaces the table and the next row has moved into the current index, so
                ' advancing then would skip it.
                lngIdx += 1

            End If

        Loop

    End Sub

    ''' <summary>
    ''' Lets the user set the address that notifications are sent to, read by msub_sndMail.
    ''' </summary>
    Private Sub mnuRiverseAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRiverseAddress.Click

        ' レジストリクラス
        Dim objRegistryD As New edtRegistryD
        Dim strMsg As String
        Dim strRiverseAddress As String

        ' メール送信先アドレスの設定画面を表示する
        strMsg = "送信先メールアドレスを入力して下さい"

        ' The key name RiverseAddess must match the one read in msub_sndMail. Cancelling the
        ' InputBox gives an empty string, which leaves the stored address untouched.
        strRiverseAddress = InputBox(strMsg, "スケジュールメール - 評価版", "ex)xxx@ezweb.ne.jp")
        ' An answer of only spaces is treated like a cancel; any other answer is stored as typed,
        ' without trimming.
        If strRiverseAddress.Trim.Length > 0 Then
            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                             "RiverseAddess", _
                                             strRiverseAddress, _
                                             False)
        End If

    End Sub

    ''' <summary>
    ''' Uses the stored own address, asking for one only when none is stored, and hands it to
    ''' entMailInfoD before calling gsub_setMailInfo with the window title.
    ''' </summary>
    Private Sub mnuMailAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMailAddress.Click

        ' レジストリクラス
        Dim objRegistryD As New edtRegistryD
        Dim strMailAddress As String

        ' メールアドレスの取得
        strMailAddress = objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                                       "MailAddress", _
                                                       False)

        ' 取得したメールアドレスが無ければ設定画面を表示する
        If strMailAddress.Trim.Length = 0 Then
            ' A cancelled prompt gives back the stored address, which is blank here, so
            ' entMailInfoD then receives an empty string.
            strMailAddress = mfnc_strMailAddress()
        End If

        ' 受領メール情報設定クラス
        Dim objMailADD As New entMailInfoD(strMailAddress)

        ' メールアドレスの変更及び登録
        objMailADD.gsub_setMailInfo("スケジュールメール - 評価版")

    End Sub

    ''' <summary>
    ''' Unlike mnuMailAddress_Click this always prompts first, so a new address replaces the stored
    ''' one; cancelling keeps the stored address.
    ''' </summary>
    Private Sub mnuChangeAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeAddress.Click

        ' 受領メール情報設定クラス
        Dim objMailADD As New entMailInfoD(mfnc_strMailAddress())

        ' 送受信メールアドレス情報の設定
        objMailADD.gsub_setMailInfo("スケジュールメール - 評価版")

    End Sub

    ''' <summary>
    ''' Prompts for the own mail address and stores it when given; declared without a return type,
    ''' so it returns an Object that carries the String.
    ''' </summary>
    Private Function mfnc_strMailAddress()

        ' レジストリクラス
        Dim objRegistryD As New edtRegistryD
        Dim strMailAddress As String = ""
        Dim strMsg As String

        ' 送受信メールアドレスの設定画面を表示する
        strMsg = "送受信メールアドレスを入力して下さい"

        ' Trimming makes an answer of only spaces count as empty, and the stored address has no
        ' surrounding spaces.
        strMailAddress = InputBox(strMsg, "スケジュールメール - 評価版", "ex)xxxx@biglobe.ne.jp").Trim()

        If strMailAddress.Length > 0 Then

            ' メールアドレスのレジストリへの登録
            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                             "MailAddress", _
                                             strMailAddress, _
                                             False)
        Else

            ' On cancel the stored address is returned unchanged, which may itself be blank;
            ' callers then go on with that value.
            strMailAddress = objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                                           "MailAddress", _
                                                           False)
        End If

        Return strMailAddress

    End Function

    Private Sub mnuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' clrColor is never assigned, so it is Color.Empty, which sets each label back to its default
    ''' background colour.
    ''' </summary>
    Private Sub msub_clrSchedule()
        '------------------------------------------------------------------------
        ' 機能：画面項目の削除ボタンの使用可、不可及びスケジュールの全面クリア
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim clrColor As Color

        ' 削除ボタンを押下不可にする
        cmdDelete_00.Enabled = False
        cmdDelete_01.Enabled = False
        cmdDelete_02.Enabled = False
        cmdDelete_03.Enabled = False
        cmdDelete_04.Enabled = False
        cmdDelete_05.Enabled = False
        cmdDelete_06.Enabled = False
        cmdDelete_07.Enabled = False
        cmdDelete_08.Enabled = False
        cmdDelete_09.Enabled = False
        cmdDelete_10.Enabled = False
        cmdDelete_11.Enabled = False

        ' データをクリア
        lblBody_00.Text = ""
        lblBody_01.Text = ""
        lblBody_02.Text = ""
        lblBody_03.Text = ""
        lblBody_04.Text = ""
        lblBody_05.Text = ""
        lblBody_06.Text = ""
        lblBody_07.Text = ""
        lblBody_08.Text = ""
        lblBody_09.Text = ""
        lblBody_10.Text = ""
        lblBody_11.Text = ""
        lblDateTime_00.Text = ""
        lblDateTime_01.Text = ""
        lblDateTime_02.Text = ""
        lblDateTime_03.Text = ""
        lblDateTime_04.Text = ""
        lblDateTime_05.Text = ""
        lblDateTime_06.Text = ""
        lblDateTime_07.Text = ""
        lblDateTime_08.Text = ""
        lblDateTime_09.Text = ""
        lblDateTime_10.Text = ""
        lblDateTime_11.Text = ""
        lblTitle_00.Text = ""
        lblTitle_01.Text = ""
        lblTitle_02.Text = ""
        lblTitle_03.Text = ""
        lblTitle_04.Text = ""
        lblTitle_05.Text = ""
        lblTitle_06.Text = ""
        lblTitle_07.Text = ""
        lblTitle_08.Text = ""
        lblTitle_09.Text = ""
        lblTitle_10.Text = ""
        lblTitle_11.Text = ""

        ' 既定の背景色に戻す
        lblBase_00.BackColor = clrColor
        lblBase_01.BackColor = clrColor
        lblBase_02.BackColor = clrColor
        lblBase_03.BackColor = clrColor
        lblBase_04.BackColor = clrColor
        lblBase_05.BackColor = clrColor
        lblBase_06.BackColor = clrColor
        lblBase_07.BackColor = clrColor
        lblBase_08.BackColor = clrColor
        lblBase_09.BackColor = clrColor
        lblBase_10.BackColor = clrColor
        lblBase_11.BackColor = clrColor

        lblBody_00.BackColor = clrColor
        lblBody_01.BackColor = clrColor
        lblBody_02.BackColor = clrColor
        lblBody_03.BackColor = clrColor
        lblBody_04.BackColor = clrColor
        lblBody_05.BackColor = clrColor
        lblBody_06.BackColor = clrColor
        lblBody_07.BackColor = clrColor
        lblBody_08.BackColor = clrColor
        lblBody_09.BackColor = clrColor
        lblBody_10.BackColor = clrColor
        lblBody_11.BackColor = clrColor

        lblDateTime_00.BackColor = clrColor
        lblDateTime_01.BackColor = clrColor
        lblDateTime_02.BackColor = clrColor
        lblDateTime_03.BackColor = clrColor
        lblDateTime_04.BackColor = clrColor
        lblDateTime_05.BackColor = clrColor
        lblDateTime_06.BackColor = clrColor
        lblDateTime_07.BackColor = clrColor
        lblDateTime_08.BackColor = clrColor
        lblDateTime_09.BackColor = clrColor
        lblDateTime_10.BackColor = clrColor
        lblDateTime_11.BackColor = clrColor

        lblTitle_00.BackColor = clrColor
        lblTitle_01.BackColor = clrColor
        lblTitle_02.BackColor = clrColor
        lblTitle_03.BackColor = clrColor
        lblTitle_04.BackColor = clrColor
        lblTitle_05.BackColor = clrColor
        lblTitle_06.BackColor = clrColor
        lblTitle_07.BackColor = clrColor
        lblTitle_08.BackColor = clrColor
        lblTitle_09.BackColor = clrColor
        lblTitle_10.BackColor = clrColor
        lblTitle_11.BackColor = clrColor

    End Sub

    ''' <summary>
    ''' Row n of the screen is filled only when rows 0 to n-1 exist, which the nesting below
    ''' enforces; with 3 rows in the table, rows 00 to 02 are filled and their delete buttons
    ''' enabled, and rows 03 to 11 keep the blank state left by msub_clrSchedule.
    ''' </summary>
    Private Sub msub_setSchedule()
        '------------------------------------------------------------------------
        ' 機能：スケジュールデータを画面に反映する
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim cntIdx As Integer
        Dim cntEnd As Integer

        cntIdx = 0
        ' The row count is taken once, before the screen is cleared.
        cntEnd = m_objDataTable.Rows.Count

        ' スケジュールのエリアを一旦クリアする
        msub_clrSchedule()

        ' レジストリからの読み取り
        If Not (m_objDataTable Is Nothing) Then

            ' 削除ボタンを押下可にする
            cntIdx = 0
            ' Each level shows one table row and enables its delete button, then tests the next
            ' index; rows after index 11 are never shown.
            If cntIdx < cntEnd Then
                lblDateTime_00.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                lblTitle_00.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                lblBody_00.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                cmdDelete_00.Enabled = True

                cntIdx = 1
                If cntIdx < cntEnd Then
                    lblDateTime_01.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                    lblTitle_01.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                    lblBody_01.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                    cmdDelete_01.Enabled = True

                    cntIdx = 2
                    If cntIdx < cntEnd Then
                        lblDateTime_02.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                        lblTitle_02.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                        lblBody_02.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                        cmdDelete_02.Enabled = True

                        cntIdx = 3
                        If cntIdx < cntEnd Then
                            lblDateTime_03.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                            lblTitle_03.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                            lblBody_03.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                            cmdDelete_03.Enabled = True

                            cntIdx = 4
                            If cntIdx < cntEnd Then
                                lblDateTime_04.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                lblTitle_04.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                lblBody_04.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                cmdDelete_04.Enabled = True

                                cntIdx = 5
                                If cntIdx < cntEnd Then
                                    lblDateTime_05.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                    lblTitle_05.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                    lblBody_05.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                    cmdDelete_05.Enabled = True

                                    cntIdx = 6
                                    If cntIdx < cntEnd Then
                                        lblDateTime_06.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                        lblTitle_06.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                        lblBody_06.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                        cmdDelete_06.Enabled = True

                                        cntIdx = 7
                                        If cntIdx < cntEnd Then
                                            lblDateTime_07.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                            lblTitle_07.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                            lblBody_07.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                            cmdDelete_07.Enabled = True

                                            cntIdx = 8
                                            If cntIdx < cntEnd Then
                                                lblDateTime_08.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                                lblTitle_08.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                                lblBody_08.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                                cmdDelete_08.Enabled = True

                                                cntIdx = 9
                                                If cntIdx < cntEnd Then
                                                    lblDateTime_09.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                                    lblTitle_09.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                                    lblBody_09.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                                    cmdDelete_09.Enabled = True

                                                    cntIdx = 10
                                                    If cntIdx < cntEnd Then
                                                        lblDateTime_10.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                                        lblTitle_10.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                                        lblBody_10.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                                        cmdDelete_10.Enabled = True

                                                        ' The last screen row is index 11, the same bound
                                                        ' used for the slots.
                                                        cntIdx = mcst_intDataMax
                                                        If cntIdx < cntEnd Then
                                                            lblDateTime_11.Text = m_objDataTable.Rows(cntIdx).Item(0).ToString.Trim
                                                            lblTitle_11.Text = m_objDataTable.Rows(cntIdx).Item(1).ToString.Trim
                                                            lblBody_11.Text = m_objDataTable.Rows(cntIdx).Item(2).ToString.Trim
                                                            cmdDelete_11.Enabled = True
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scans the slots from 00 and stops at the first blank DateTime or after slot 11, so a filled
    ''' slot after a blank one is never read; msub_delLine and msub_setRegistry keep the filled
    ''' slots contiguous from 00.
    ''' </summary>
    Private Function gfnc_objReadDataTable() As DataTable
        '------------------------------------------------------------------------
        ' 機能：レジストリからスケジュールメールを読み込み
        '       送信日時順、件名順にソートしDataTableに格納する
        '
        ' 返送：ソート済みのデータテーブル
        '------------------------------------------------------------------------
        Dim intIdx As Integer
        ' Unsorted rows collect here as they are read.
        Dim objDataTable_base As DataTable = mfnc_objDataTable()
        ' Gets the same three columns and receives the rows in sorted order.
        Dim objDataTable_sort As DataTable = mfnc_objDataTable()
        Dim objDataRow As DataRow = Nothing
        Dim strDataTime As String = ""
        Dim objDataView As DataView
        Dim objRegistryD As New edtRegistryD

        intIdx = 0
        Do

            strDataTime = objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                                    "DateTime_" & Format(intIdx, "00"), _
                                                    False)

            ' A blank DateTime marks the end of the stored entries.
            If strDataTime.Trim.Length > 0 Then

                ' レジストリから読み込んだデータ行追加
                objDataRow = objDataTable_base.NewRow
                ' The time text is kept as stored, in the "yy/MM/dd HH:mm" form that the sort and
                ' the due check rely on.
                objDataRow.Item(0) = strDataTime
                ' Titles pass through LeftB with a limit of 32, the same limit applied when a mail
                ' is turned into a record.
                objDataRow.Item(1) = LeftB(objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                                                 "Title_" & Format(intIdx, "00"), _
                                                                 False), 32)
                ' Bodies pass through LeftB with a limit of 50, matching the limit used on
                ' incoming mail bodies.
                objDataRow.Item(2) = LeftB(objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                                                 "Body_" & Format(intIdx, "00"), _
                                                                 False), 50)
                objDataTable_base.Rows.Add(objDataRow)

            Else

                ' The index of the first blank slot equals the number of filled ones: with slots
                ' 00 to 04 filled and 05 blank, m_intEntryCNT becomes 5.
                m_intEntryCNT = intIdx
                Exit Do

            End If

            intIdx = intIdx + 1

            ' After slot 11 is read the index is 12, so a full set of slots gives m_intEntryCNT =
            ' 12 and every new mail goes to the overflow report.
            If intIdx > mcst_intDataMax Then
                m_intEntryCNT = intIdx
                Exit Do

            End If

        Loop

        ' 一般データテーブルソート（送信日時順、件名順)
        objDataView = New DataView(objDataTable_base)
        ' Sorting the text sorts by time because of the fixed-width format; entries at the same
        ' time are ordered by title.
        objDataView.Sort = "DateTime,Title"

        ' データのコピー
        For Each objDataRowView As DataRowView In objDataView
            ' A DataView does not reorder its table, so the sorted rows are copied into a second
            ' table whose row order then matches the sort.
            objDataTable_sort.ImportRow(objDataRowView.Row)
        Next

        Return objDataTable_sort

    End Function

    ''' <summary>
    ''' Builds an empty table with three String columns; other methods address them both by name and
    ''' by index 0, 1 and 2, so the order of the Add calls matters.
    ''' </summary>
    Private Function mfnc_objDataTable() As DataTable
        '------------------------------------------------------------------------
        ' 機能：データテーブル定義作成
        '
        ' 返送：データテーブル
        '------------------------------------------------------------------------
        Dim objDataTable As New DataTable
        Dim objDataColumn As DataColumn

        ' 送信日付テーブル定義
        objDataColumn = New DataColumn("DateTime", GetType(String))
        objDataTable.Columns.Add(objDataColumn)

        ' 送信タイトルテーブル定義
        objDataColumn = New DataColumn("Title", GetType(String))
        objDataTable.Columns.Add(objDataColumn)

        ' 送信本文テーブル定義
        objDataColumn = New DataColumn("Body", GetType(String))
        objDataTable.Columns.Add(objDataColumn)

        Return objDataTable

    End Function

    ''' <summary>
    ''' Reads the account data, loads the stored schedule, then appends each valid mail from the
    ''' server and writes the table back to the slots.
    ''' </summary>
    Private Sub msub_getSchedule()
        '------------------------------------------------------------------------
        ' 機能：スケジュールデータをメールサーバーから取得し
        '       レジストリへ登録する
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim objBasicPopLogon As BasicPopLogon
        Dim cntIdx As Integer
        Dim cntEnd As Integer
        Dim objMailData As MailData
        Dim strMail As String
        Dim objRegistryD As New edtRegistryD
        Dim objMailADD As entMailInfoD

        ' メールアドレスの読み出し
        strMail = objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                               "MailAddress", _
                                               False)

        ' メールアドレスが無ければ設定画面を表示する
        If strMail.Trim.Length = 0 Then
            ' With no stored address the user is prompted even in batch mode, which blocks until
            ' the box is answered.
            strMail = mfnc_strMailAddress()
        End If

        ' 受領メール情報設定クラス
        objMailADD = New entMailInfoD(strMail)

        ' A client left from an earlier call makes the method return here, before the table is
        ' loaded and before any mail is read.
        If Not (m_objPop Is Nothing) Then Exit Sub

        ' POPクライアントの生成
        objBasicPopLogon = New BasicPopLogon(objMailADD.Pop3UserID, _
                                             objMailADD.Pop3Password)

        ' Server, port, user and password all come from entMailInfoD built on the own address.
        m_objPop = New PopClient(objBasicPopLogon, _
                                 objMailADD.Pop3Server, _
                                 objMailADD.Pop3Port)
        ' Both handlers only move the TKMP events onto the form's thread; they take no further
        ' action.
        AddHandler m_objPop.MessageReceive, AddressOf PopClient_MessageReceive
        AddHandler m_objPop.MessageSend, AddressOf PopClient_MessageSend

        ' The table is loaded before connecting, so that the entries are sent even when the POP
        ' server fails, and m_intEntryCNT holds the registry count before this batch of mails is
        ' counted against the twelve slots.
        ' スケジュールの読み込み
        m_objDataTable = gfnc_objReadDataTable()

        ' POPサーバーへ接続
        If m_objPop.Connect Then
            ' MailDatas lists the mails found on the server after a successful connect.
            cntEnd = m_objPop.MailDatas.Length
            ' メール件数分ループ（０スタート）
            For cntIdx = 0 To cntEnd - 1
                objMailData = m_objPop.MailDatas(cntIdx)
                ' mfnc_blnScheduleMail returns True once the mail is stored or put into the
                ' overflow report. Every such mail is deleted from the server, including those
                ' that went only into the overflow report.
                If mfnc_blnScheduleMail(objMailData) Then
                    objMailData.Delete()
                End If
            Next

            ' スケジュールをレジストリに反映
            msub_setRegistry()

            ' The connection is closed only on the path where Connect succeeded; when it fails,
            ' nothing is written back and no mail is deleted.
            m_objPop.Close()
        End If

    End Sub

    ''' <summary>
    ''' Turns one mail into a record "yy/MM/dd HH:mm,title,body" and queues it. The subject must
    ''' read "date time title...", for example "0515 930 Meeting room". Returns True only when the
    ''' record was stored in the table or added to the overflow report; any exception, an unreadable
    ''' header or a subject that does not parse gives False and leaves the mail on the server.
    ''' </summary>
    Public Function mfnc_blnScheduleMail(ByVal MailData As MailData) As Boolean
        '------------------------------------------------------------------------
        ' 機能：受領メールからスケジュールメールを抽出
        '      チェック項目
        '       ・件名 ： 送信日時 用件
        '       ・用件フォーマット
        '           ＊送信日と時刻 ： yymmdd HHMM
        '       ・本文 : 正常日付以降の内容
        '       ・末尾 : 用件内容
        '
        ' 返送 True :  期間指定対象メール
        '      False : 対象外メール
        '------------------------------------------------------------------------
        Dim cntIdx As Integer
        Dim lngDateValue As Long
        Dim strMailData As String = ""
        Dim strTitle As String = ""
        Dim strDataValue As String = ""
        Dim strTimeValue As String = ""
        Dim strValue() As String
        Dim blnRtn As Boolean = False
        Dim objMailReader As Reader.MailReader

        lngDateValue = 0
        cntIdx = 0

        ' Errors from reading or parsing the mail end the method with blnRtn still False, since
        ' True is set as the last step.
        Try
            ' メールデータのコピー
            m_objMail = MailData

            ' ヘッダーが読めるかの確認
            If (m_objMail.ReadHeader()) Then

                ' ヘッダー部の読み込み
                objMailReader = New Reader.MailReader(m_objMail.HeaderStream, False)

                ' Only the Subject header is used; sender and other headers are ignored.
                strTitle = objMailReader.HeaderCollection("Subject")

                ' Splitting on single spaces turns two spaces in a row into an empty token, which
                ' still counts toward the three tokens needed and adds an extra space to the
                ' title.
                strValue = strTitle.Split(" "c)

                ' 情報データ件数判断
                If strValue.Length > 2 Then

                    ' 日付情報は年月日で示されているか("には対応していない"
                    strDataValue = strValue(0)

                    ' A non-numeric date token skips the conversion and goes to IsDate as written,
                    ' so forms that IsDate accepts still pass.
                    If IsNumeric(strDataValue) Then

                        ' Four digits or fewer are read as MMdd and get the current year in front:
                        ' 515 becomes the year times 10000 plus 515.
                        If CLng(strDataValue) < 10000 Then
                            lngDateValue = CLng(strDataValue) + Year(Now) * 10000

                        ElseIf CLng(strDataValue) < 20000000 Then
                            ' Values from 10000 up to below 20000000 are read as yyMMdd, and
                            ' adding 20000000 turns yy into 20yy.
                            lngDateValue = CLng(strDataValue) + 20000000

                        Else
                            ' Larger values are taken as a full yyyyMMdd number.
                            lngDateValue = CLng(strDataValue)

                        End If

                        ' Slashes go between the digits so IsDate and DateValue can read it; eight
                        ' digits give "yyyy/MM/dd".
                        strDataValue = Format(lngDateValue, "0000/00/00")

                    End If

                    strTimeValue = strValue(1)
                    If IsNumeric(strTimeValue) Then
                        ' A numeric time is read as HHmm: 930 becomes "09:30" and 1830 becomes
                        ' "18:30", while 2500 becomes "25:00" and then fails IsDate.
                        strTimeValue = Format(CLng(strTimeValue), "00:00")

                    End If

                    ' 日付及び時刻の確認

                    If IsDate(strDataValue) And (IsDate(strTimeValue)) Then

                        ' 要件情報の設定
                        strMailData = ""

                        ' 日付の設定
                        strMailData = strMailData & Format(DateValue(strDataValue), "yy/MM/dd") & " "

                        ' 時刻の設定
                        strMailData = strMailData & Format(TimeValue(strTimeValue), "HH:mm") & ","

                        ' Tokens from index 2 on are joined with single spaces to rebuild the
                        ' title.
                        strTitle = ""
                        For cntIdx = 2 To strValue.Length - 1
                            strTitle = strTitle & strValue(cntIdx) & " "

                        Next

                        ' タイトルの長さを２行までに制限する
                        ' A comma in the title becomes a full-width one, so that the record's first
                        ' two commas still part the time, the title and the body.
                        strMailData = strMailData & LeftB(strTitle.Trim.Replace(",", "，"), 32) & ","

                    End If

                End If

            End If

            ' オーバー項目のチェック
            ' スケジュールをレジストリに反映
            If strMailData.Trim.Length > 0 Then
                ' The body is read only for mails whose subject gave a valid date and time; other
                ' mails return False without it.
                If m_objMail.ReadBody() Then

                    ' 本文の読み込み
                    objMailReader = New Reader.MailReader(m_objMail.DataStream, False)

                    ' 本文の長さを５０文字に制限する
                    strMailData = strMailData & _
                      LeftB(objMailReader.MainText.Replace(vbCr, "").Replace(vbLf, ""), 50)

                    ' スケジュール登録数
                    If m_intEntryCNT <= mcst_intDataMax Then
                        ' The check runs before the count is raised, so counts 0 to 11 still get a
                        ' slot: with 10 slots filled, two new mails are stored and a third goes to
                        ' the overflow report.
                        msub_setScheduleData(strMailData)
                    Else
                        ' 登録数オーバー項目を追加する
                        m_strOverItem = m_strOverItem & _
                                        "------------------------------------" & vbCrLf & _
                                        strMailData & vbCrLf
                    End If

                    ' 登録項目数カウント
                    m_intEntryCNT += 1

                    ' 該当データ有り
                    blnRtn = True

                End If

            End If

        Catch ex As Exception
            ' エラーは何もしない
        End Try

        ' True tells msub_getSchedule to delete the mail from the server.
        Return blnRtn

    End Function

    ''' <summary>
    ''' Mails the records that found no slot to the configured recipient.
    ''' </summary>
    Private Sub msub_sndOverItem()
        '------------------------------------------------------------------------
        ' 機能：スケジュールデータをオーバー項目を
        '       受領メールに設定している者に送信する
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim strTitle As String
        Dim strBody As String

        ' オーバーメールがあるかを確認する
        If m_strOverItem.Length > 0 Then

            ' Twelve is mcst_intDataMax plus one, the number of slots.
            strTitle = "スケジュール登録件数が12件を超えました"             ' タイトル
            ' Every comma becomes a line break, so the time, the title and each comma-separated
            ' part of the body stand on their own lines.
            strBody = "次の予定は登録されていません" & vbCrLf & vbCrLf & _
                       m_strOverItem.Replace(",", vbCrLf)                   ' 本文

            ' An error raised here for a failed connection ends the batch in Load before
            ' msub_sndScheduleMail runs.
            msub_sndMail(strTitle, strBody)

        End If

    End Sub

    ''' <summary>
    ''' Sends one plain text mail from the own address to the stored notification address over SMTP,
    ''' logging in with AuthLogin when entMailInfoD asks for authentication.
    ''' </summary>
    Private Sub msub_sndMail(ByVal strTitle As String, _
                             ByVal strBody As String)
        '------------------------------------------------------------------------
        ' 機能：指定のメールを送信する
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim cntPort As Integer            ' SMTPサーバーポート番号
        Dim objSmtpLogon As ISmtpLogon    ' 認証種別が不明のため(objPopLogonは派生であるから)
        Dim objSmtpClient As SmtpClient
        Dim objMailWriter As New Writer.MailWriter
        Dim objRegistryD As New edtRegistryD
        Dim strMailAddress As String
        Dim objMailADD As entMailInfoD

        ' メールアドレスの読み出し
        strMailAddress = objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                                               "MailAddress", _
                                               False)

        ' メールアドレスが無ければ設定画面を表示する
        If strMailAddress.Trim.Length = 0 Then
            strMailAddress = mfnc_strMailAddress()
        End If

        ' 受領メール情報設定クラス
        objMailADD = New entMailInfoD(strMailAddress)

        ' メールライター
        ' メールアドレスの設定
        objMailWriter.FromAddress = strMailAddress

        Dim strMsg As String
        Dim strRiverseAddress As String

        strMsg = "送信先メールアドレスを入力して下さい"

        strRiverseAddress = objRegistryD.gfnc_strRegistry("sndScheduleMail", _
                               "RiverseAddess", _
                               False)

        ' Only a truly empty stored value leads to the prompt, and the answer is not stored, so
        ' each send asks again until the address is set through the menu; a cancelled prompt adds
        ' an empty recipient.
        If strRiverseAddress.Length = 0 Then
            ' メールアドレスの設定画面を表示する
            strRiverseAddress = InputBox(strMsg, "スケジュールメール - 評価版", "ex)xxx@ezweb.ne.jp")
        End If

        ' The same address goes into the recipient list used for delivery and into the To header
        ' below.
        objMailWriter.ToAddressList.Add(strRiverseAddress)

        ' ヘッダーの設定 ：差出人、宛先、件名
        objMailWriter.Headers.Add("From", objMailADD.MailName & " <" & strMailAddress & ">")
        ' The To header carries a fixed display name in front of the address.
        objMailWriter.Headers.Add("To", "宛先人名 <" & strRiverseAddress & ">")
        objMailWriter.Headers.Add("Subject", strTitle)
        ' TextPart wraps the body as the plain text main part of the mail.
        objMailWriter.MainPart = New Writer.TextPart(strBody)        ' 本文

        ' 送信メールのセット
        strMailAddress = objMailADD.SmtpServer             ' 送信用メールサーバーアドレス
        ' From here on strMailAddress holds the SMTP server name, not the mail address; the From
        ' header and FromAddress were set from it before this reuse.
        cntPort = objMailADD.SmtpPort                 ' 送信用メールサーバーポート番号

        Dim strPassword As String = ""
        Dim strUserID As String = ""

        ' 認証情報の設定
        If objMailADD.Authenticate Then

            ' When Same is set, the SMTP login reuses the POP3 user and password instead of its
            ' own.
            If objMailADD.Same Then
                strUserID = objMailADD.Pop3UserID
                strPassword = objMailADD.Pop3Password
            Else
                strUserID = objMailADD.SmtpUserID
                strPassword = objMailADD.SmtpPassword
            End If

            objSmtpLogon = New AuthLogin(strUserID, strPassword)
            objSmtpClient = New SmtpClient(strMailAddress, _
                                           cntPort, _
                                           objSmtpLogon)
        Else
            objSmtpClient = New SmtpClient(strMailAddress, _
                                           cntPort)
        End If

        ' A failed connection shows a message box and raises an error, so that the caller keeps
        ' what was to be sent.
        If Not objSmtpClient.Connect Then
            MessageBox.Show("接続失敗")
            Throw New Exception("接続失敗")
        End If

        objSmtpClient.SendMail(objMailWriter)
        ' An exception from SendMail leaves this Close call unreached.
        objSmtpClient.Close()

    End Sub

    ''' <summary>
    ''' Writes row i of the table to slot i; slots at or beyond the row count keep their old values,
    ''' so a caller that has removed rows blanks all slots first, as msub_delLine does.
    ''' </summary>
    Private Sub msub_setRegistry()
        '------------------------------------------------------------------------
        ' 機能：スケジュールデータをレジストリへ反映
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim objRegistryD As New edtRegistryD
        Dim cntIdx As Integer
        Dim cntEnd As Integer

        cntEnd = m_objDataTable.Rows.Count

        For cntIdx = 0 To cntEnd - 1

            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                             "DateTime_" & Format(cntIdx, "00"), _
                                             m_objDataTable.Rows(cntIdx).Item(0).ToString, _
                                             False)
            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                             "Title_" & Format(cntIdx, "00"), _
                                             m_objDataTable.Rows(cntIdx).Item(1).ToString, _
                                             False)
            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                             "Body_" & Format(cntIdx, "00"), _
                                             m_objDataTable.Rows(cntIdx).Item(2).ToString, _
                                             False)
        Next

    End Sub

    Private Sub msub_setScheduleData(ByVal strSchedule As String)
        '------------------------------------------------------------------------
        ' 機能：スケジュールデータをデータテーブルへロード
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim objDataRow As DataRow
        Dim strValue() As String

        ' The record splits into at most three parts. The time and the title hold no comma, so
        ' any comma after the second belongs to the body.
        strValue = strSchedule.Split(New Char() {","c}, 3)

        ' Records built by mfnc_blnScheduleMail always hold the two separating commas, so they
        ' always pass this check.
        If strValue.Length = 3 Then

            objDataRow = m_objDataTable.NewRow
            objDataRow.Item("DateTime") = strValue(0)
            objDataRow.Item("Title") = strValue(1)
            objDataRow.Item("Body") = strValue(2)

            m_objDataTable.Rows.Add(objDataRow)

        End If

    End Sub

    ''' <summary>
    ''' Raised by the POP client; when it arrives on another thread it is re-raised on the form's
    ''' thread through Invoke, and on the form's thread nothing more is done.
    ''' </summary>
    Private Sub PopClient_MessageReceive(ByVal sender As Object, _
                                         ByVal e As MessageArgs)
        If Me.InvokeRequired Then

            Me.Invoke(New MessageReceiveHandler(AddressOf PopClient_MessageReceive), _
                      New Object() {sender, e})

        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as PopClient_MessageReceive for the send event.
    ''' </summary>
    Private Sub PopClient_MessageSend(ByVal sender As Object, _
                                      ByVal e As MessageArgs)
        If Me.InvokeRequired Then

            Me.Invoke(New MessageSendHandler(AddressOf PopClient_MessageSend), _
                      New Object() {sender, e})

        End If

    End Sub

    ''' <summary>
    ''' One handler serves all twelve delete buttons and takes the row index from the last two
    ''' characters of the button name.
    ''' </summary>
    Private Sub cmdDelete_00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles cmdDelete_00.Click, _
              cmdDelete_01.Click, _
              cmdDelete_02.Click, _
              cmdDelete_03.Click, _
              cmdDelete_04.Click, _
              cmdDelete_05.Click, _
              cmdDelete_06.Click, _
              cmdDelete_07.Click, _
              cmdDelete_08.Click, _
              cmdDelete_09.Click, _
              cmdDelete_10.Click, _
              cmdDelete_11.Click

        Dim intIndex As Integer

        ' 行ナンバー
        intIndex = CInt(RightB(sender.name.ToString, 2))
        msub_delLine(intIndex)

    End Sub

    ''' <summary>
    ''' The order matters: the table loses the row, all twelve slots are blanked, the remaining rows
    ''' are written back and the screen is repainted. With 5 rows and index 1 removed, rows go to
    ''' slots 00 to 03 and slot 04 stays blank, which then ends the next read.
    ''' </summary>
    Private Sub msub_delLine(ByVal intIndex As Integer)
        '------------------------------------------------------------------------
        ' 機能：データテーブルの行の削除
        '
        ' 返送：無し
        '------------------------------------------------------------------------

        ' 項目の削除
        m_objDataTable = mfnc_objDataTableDeleteLine(intIndex)

        ' レジストリのクリア
        msub_clrRegistry()

        ' レジストリの更新
        msub_setRegistry()

        ' スケジュールの再表示
        msub_setSchedule()

    End Sub

    ''' <summary>
    ''' Copies every row except the one at intIndex into a new table; an index past the last row
    ''' removes nothing and returns a full copy.
    ''' </summary>
    Private Function mfnc_objDataTableDeleteLine(ByVal intIndex As Integer) As DataTable
        '------------------------------------------------------------------------
        ' 機能：スケジュールデータの行削除
        '
        ' 返送：行削除されたデータテーブル
        '------------------------------------------------------------------------
        Dim objDataTable As DataTable = mfnc_objDataTable()
        Dim intCNT As Integer
        ' The view has no sort, so it walks rows in table order, the same order in which
        ' msub_setSchedule assigns them to screen rows and buttons.
        Dim objDataView As New DataView(m_objDataTable)

        intCNT = 0
        For Each objDataRowView As DataRowView In objDataView
            ' 削除項目以外の項目追加
            If intCNT <> intIndex Then
                objDataTable.ImportRow(objDataRowView.Row)
            End If
            intCNT = intCNT + 1
        Next

        Return objDataTable

    End Function

    ''' <summary>
    ''' Sets DateTime, Title and Body of slots 00 to 11 to empty strings, so the next read ends at
    ''' the first slot that msub_setRegistry fills no more.
    ''' </summary>
    Private Sub msub_clrRegistry()
        '------------------------------------------------------------------------
        ' 機能：レジストリのクリア
        '
        ' 返送：無し
        '------------------------------------------------------------------------
        Dim intIdx As Integer
        Dim objRegistryD As New edtRegistryD

        intIdx = 0
        Do
            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                                    "DateTime_" & Format(intIdx, "00"), _
                                                    "", _
                                                    False)

            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                                    "Title_" & Format(intIdx, "00"), _
                                                    "", _
                                                    False)

            objRegistryD.gfnc_blnSetRegistry("sndScheduleMail", _
                                                    "Body_" & Format(intIdx, "00"), _
                                                    "", _
                                                    False)
            intIdx = intIdx + 1

            If intIdx > mcst_intDataMax Then
                Exit Do

            End If

        Loop

    End Sub

    ''' <summary>
    ''' Opens the feedback web page through the shell, which uses the default browser.
    ''' </summary>
    Private Sub mnuDemand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDemand.Click

        ' ご要望ご意見サイトへ
        System.Diagnostics.Process.Start("http://feedback-blog.example/blog-entry-69.html")

    End Sub

    ''' <summary>
    ''' Shows the about form modally through its default instance; the schedule form waits until it
    ''' closes.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        ' バージョン情報の表示
        frmAbout.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the online help page through the shell in the same way as the feedback menu.
    ''' </summary>
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click

        ' ヘルプコンテンツを開く
        System.Diagnostics.Process.Start("http://help-site.example/help/sndScheduleMail_1_0/help_frame.html")

    End Sub

End Class
