' Event handlers for a Windows Forms screen that lists records and shows the selected one in
' detail fields. Most radio handlers in the filter and term groups do the same thing when their
' button becomes checked: they rebuild the list through the shared sublistDataShow(Me). The 撤回
' radio instead hides the search panel, the list and every detail control. The release button
' clears the Ⅱ group with its handlers detached, refreshes once, then reattaches them. Selecting a
' list row copies that row of dtbMaePara into the detail controls, so the table's rows must stay
' in the same order as ListView1's items. Every handler logs start and end, and on error stores
' the exception in errorContent and shows message AE00198.
Option Explicit On
Option Strict On

Imports FarPoint.Win
Imports Common
Imports Common.CommonUtils

Partial Public Class A_RoHsInapplicability
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 撤回
    ''' </summary>
    Private Sub subRadSelectionCondition3Change(sender As System.Object, e As System.EventArgs) Handles rad_SelectionCondition3.CheckedChanged
        ' The start line is logged before the Try, and the end line is logged in Finally, so every
        ' run writes both lines even when an exception is caught.
        Call CommonLog.Loggers.Out.Info("subRadSelectionCondition3Change(Object,EventArgs) start")
        Try
            ' CheckedChanged fires when the button is unchecked as well as checked. This test
            ' limits the hiding to the moment 撤回 becomes selected, and nothing is done when it is
            ' cleared.
            If rad_SelectionCondition3.Checked = True Then
                '検索フォーム　非活性
                gbx_Search.Visible = False
                '一覧表　非活性
                ListView1.Visible = False
                '登録日・変更日　非活性
                txt_S_Sign.Visible = False
                ' Only Visible is changed here. No control is disabled or cleared, and nothing in
                ' this handler shows the controls again, so making them visible again is left to
                ' other code.
                lbl_S_Sign.Visible = False
                txt_S_OpeningDay.Visible = False
                lbl_S_OpeningDay.Visible = False

                '有効期限　非活性
                lbl_S_Term.Visible = False
                ' The term field is hidden with the other detail fields that the list selection
                ' handler fills, so none of a row's details stay on screen in this mode.
                txt_S_Term.Visible = False
                '発行用　非活性
                lbl_S_Text.Visible = False
                ' The issuing text, reference translation and EC number fields are the ones
                ' written from C_USE_NAME_E, the language column and C_EC_NO when a row is
                ' selected.
                txt_S_Text.Visible = False
                lbl_S_ReferenceTranslation.Visible = False
                txt_S_ReferenceTranslation.Visible = False
                lbl_S_EcNo.Visible = False
                txt_S_EcNo.Visible = False
                '表示する物質　非活性
                chk_S_Substance1.Visible = False
                ' These are the ten substance checkboxes that the selection handler sets from the
                ' flag columns, Hg through DIBP in numeric order.
                chk_S_Substance2.Visible = False
                chk_S_Substance3.Visible = False
                chk_S_Substance4.Visible = False
                chk_S_Substance5.Visible = False
                chk_S_Substance6.Visible = False
                chk_S_Substance7.Visible = False
                chk_S_Substance8.Visible = False
                chk_S_Substance9.Visible = False
                chk_S_Substance10.Visible = False

                '除外申請書番号　非活性
                txt_S_Substance1.Visible = False
                ' The ten substance number text boxes are hidden too. The selection handler in
                ' this class does not write to them.
                txt_S_Substance2.Visible = False
                txt_S_Substance3.Visible = False
                txt_S_Substance4.Visible = False
                txt_S_Substance5.Visible = False
                txt_S_Substance6.Visible = False
                txt_S_Substance7.Visible = False
                txt_S_Substance8.Visible = False
                txt_S_Substance9.Visible = False
                txt_S_Substance10.Visible = False
            End If
        Catch ex As Exception
            ' The exception is logged in full and kept in the form-level errorContent before
            ' P_FuncMsgDisp is called with the code, 0 and an empty string. It is not rethrown, so
            ' the form stays open after a failure.
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadSelectionCondition3Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅰ-(1)
    ''' </summary>
    Private Sub subRadNarrowDownA1Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownA1.CheckedChanged
        ' The Ⅰ, Ⅱ and term handlers below share this shape. Only the radio they test and the text
        ' they log differ.
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownA1Change(Object,EventArgs) start")
        Try
            ' The refresh happens only on the check event. The matching uncheck event, raised when
            ' another button is chosen, therefore does not cause a second rebuild.
            If rad_NarrowDownA1.Checked = True Then
                ' The form itself is passed in, so sublistDataShow has the whole screen available
                ' for rebuilding the list. Each filter goes through this single refresh path.
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownA1Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅰ-(2)
    ''' </summary>
    Private Sub subRadNarrowDownA2Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownA2.CheckedChanged
        ' Ⅰ-(2) differs from Ⅰ-(1) only in the radio it watches.
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownA2Change(Object,EventArgs) start")
        Try
            If rad_NarrowDownA2.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownA2Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(1)
    ''' </summary>
    Private Sub subRadNarrowDownB2Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB2.CheckedChanged
        ' The numbers in the Ⅱ group's control names run one higher than in their summaries.
        ' rad_NarrowDownB2 is Ⅱ-(1), and so on up to rad_NarrowDownB11, which is Ⅱ-(10).
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB2Change(Object,EventArgs) start")
        Try
            ' Only these ten B handlers, B2 to B11, are detached and reattached by the release
            ' button. Any new Ⅱ radio needs the same treatment there.
            If rad_NarrowDownB2.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB2Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(2)
    ''' </summary>
    Private Sub subRadNarrowDownB3Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB3.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB3Change(Object,EventArgs) start")
        Try
            ' The change to checked is what triggers the list rebuild. Clearing this radio by code
            ' does not trigger one.
            If rad_NarrowDownB3.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB3Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(3)
    ''' </summary>
    Private Sub subRadNarrowDownB4Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB4.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB4Change(Object,EventArgs) start")
        Try
            ' The filter is applied only in sublistDataShow. This handler only decides when to
            ' call it.
            If rad_NarrowDownB4.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB4Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(4)
    ''' </summary>
    Private Sub subRadNarrowDownB5Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB5.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB5Change(Object,EventArgs) start")
        Try
            ' The same pattern holds as for the other Ⅱ radios: a refresh happens on check only.
            If rad_NarrowDownB5.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB5Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(5)
    ''' </summary>
    Private Sub subRadNarrowDownB6Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB6.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB6Change(Object,EventArgs) start")
        Try
            ' Ⅱ-(5) is watched through rad_NarrowDownB6, following the offset naming.
            If rad_NarrowDownB6.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB6Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(6)
    ''' </summary>
    Private Sub subRadNarrowDownB7Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB7.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB7Change(Object,EventArgs) start")
        Try
            ' Ⅱ-(6) is watched through rad_NarrowDownB7.
            If rad_NarrowDownB7.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB7Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(7)
    ''' </summary>
    Private Sub subRadNarrowDownB8Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB8.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB8Change(Object,EventArgs) start")
        Try
            ' Ⅱ-(7) is watched through rad_NarrowDownB8.
            If rad_NarrowDownB8.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB8Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(8)
    ''' </summary>
    Private Sub subRadNarrowDownB9Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB9.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB9Change(Object,EventArgs) start")
        Try
            ' Ⅱ-(8) is watched through rad_NarrowDownB9.
            If rad_NarrowDownB9.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB9Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(9)
    ''' </summary>
    Private Sub subRadNarrowDownB10Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB10.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB10Change(Object,EventArgs) start")
        Try
            ' Ⅱ-(9) is watched through rad_NarrowDownB10.
            If rad_NarrowDownB10.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB10Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Ⅱ-(10)
    ''' </summary>
    Private Sub subRadNarrowDownB11Change(sender As System.Object, e As System.EventArgs) Handles rad_NarrowDownB11.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadNarrowDownB11Change(Object,EventArgs) start")
        Try
            ' Ⅱ-(10) is watched through rad_NarrowDownB11, the last handler that the release
            ' button detaches.
            If rad_NarrowDownB11.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subRadNarrowDownB11Change(Object,EventArgs) end")
        End Try
    End Sub


    ''' <summary>
    ''' 一年未満
    ''' </summary>
    Private Sub subRadTerm1Change(sender As System.Object, e As System.EventArgs) Handles rad_Term1.CheckedChanged
        Call CommonLog.Loggers.Out.Info("subRadTerm1Change(Object,EventArgs) start")

        Try
            ' The term radios (一年未満 and 一年以上) do not touch the Ⅱ group. The release button leaves
            ' them as they are.
            If rad_Term1.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally

            CommonLog.Loggers.Out.Info("subRadTerm1Change(Object,EventArgs) end")
        End Try

    End Sub


    ''' <summary>
    ''' 一年以上
    ''' </summary>
    Private Sub subRadTerm2Change(sender As System.Object, e As System.EventArgs) Handles rad_Term2.CheckedChanged

        Call CommonLog.Loggers.Out.Info("subRadTerm2Change(Object,EventArgs) start")

        Try
            ' Choosing 一年以上 rebuilds the list in the same way as the 一年未満 radio.
            If rad_Term2.Checked = True Then
                sublistDataShow(Me)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally

            CommonLog.Loggers.Out.Info("subRadTerm2Change(Object,EventArgs) end")

        End Try
    End Sub

    ''' <summary>
    ''' 解除
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    Private Sub subBtnReleaseClick(sender As System.Object, e As System.EventArgs) Handles btn_Release.Click

        Call CommonLog.Loggers.Out.Info("subBtnReleaseClick(Object,EventArgs) start")

        Try
            ' The ten Ⅱ handlers are removed before their radios are cleared, so the clearing
            ' raises no handler calls. The list is then rebuilt exactly once, at the end. These
            ' methods are also bound through Handles clauses. RemoveHandler here and AddHandler in
            ' Finally act on that same subscription, so they must stay paired one to one.
            RemoveHandler rad_NarrowDownB2.CheckedChanged, AddressOf subRadNarrowDownB2Change
            RemoveHandler rad_NarrowDownB3.CheckedChanged, AddressOf subRadNarrowDownB3Change
            RemoveHandler rad_NarrowDownB4.CheckedChanged, AddressOf subRadNarrowDownB4Change
            RemoveHandler rad_NarrowDownB5.CheckedChanged, AddressOf subRadNarrowDownB5Change
            RemoveHandler rad_NarrowDownB6.CheckedChanged, AddressOf subRadNarrowDownB6Change
            RemoveHandler rad_NarrowDownB7.CheckedChanged, AddressOf subRadNarrowDownB7Change
            RemoveHandler rad_NarrowDownB8.CheckedChanged, AddressOf subRadNarrowDownB8Change
            RemoveHandler rad_NarrowDownB9.CheckedChanged, AddressOf subRadNarrowDownB9Change
            RemoveHandler rad_NarrowDownB10.CheckedChanged, AddressOf subRadNarrowDownB10Change
            RemoveHandler rad_NarrowDownB11.CheckedChanged, AddressOf subRadNarrowDownB11Change

            ' Every Ⅱ radio is set to unchecked, which leaves the group with no selection at all.
            ' The Ⅰ group and the term radios keep their state and still shape the rebuilt list.
            rad_NarrowDownB2.Checked = False
            rad_NarrowDownB3.Checked = False
            rad_NarrowDownB4.Checked = False
            rad_NarrowDownB5.Checked = False
            rad_NarrowDownB6.Checked = False
            rad_NarrowDownB7.Checked = False
            rad_NarrowDownB8.Checked = False
            rad_NarrowDownB9.Checked = False
            rad_NarrowDownB10.Checked = False
            rad_NarrowDownB11.Checked = False

            ' This single refresh runs after all ten radios are cleared. The list therefore
            ' reflects the state with no Ⅱ filter.
            sublistDataShow(Me)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            ' Finally runs after both success and a caught error, so the Ⅱ radios respond to the
            ' user again either way. The end log line is written before the handlers are
            ' reattached.
            CommonLog.Loggers.Out.Info("subBtnReleaseClick(Object,EventArgs) end")
            AddHandler rad_NarrowDownB2.CheckedChanged, AddressOf subRadNarrowDownB2Change
            AddHandler rad_NarrowDownB3.CheckedChanged, AddressOf subRadNarrowDownB3Change
            AddHandler rad_NarrowDownB4.CheckedChanged, AddressOf subRadNarrowDownB4Change
            AddHandler rad_NarrowDownB5.CheckedChanged, AddressOf subRadNarrowDownB5Change
            AddHandler rad_NarrowDownB6.CheckedChanged, AddressOf subRadNarrowDownB6Change
            AddHandler rad_NarrowDownB7.CheckedChanged, AddressOf subRadNarrowDownB7Change
            AddHandler rad_NarrowDownB8.CheckedChanged, AddressOf subRadNarrowDownB8Change
            AddHandler rad_NarrowDownB9.CheckedChanged, AddressOf subRadNarrowDownB9Change
            AddHandler rad_NarrowDownB10.CheckedChanged, AddressOf subRadNarrowDownB10Change
            AddHandler rad_NarrowDownB11.CheckedChanged, AddressOf subRadNarrowDownB11Change
        End Try
    End Sub

    ''' <summary>
    ''' 再検索
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    Private Sub subBtnRefersKeyClick(sender As System.Object, e As System.EventArgs) Handles btn_RefersKey.Click

        Call CommonLog.Loggers.Out.Info("subBtnRefersKeyClick(Object,EventArgs) start")

        Try
            ' The list is rebuilt from the screen's current state without changing any radio. This
            ' is the manual way to repeat the current search.
            sublistDataShow(Me)

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnRefersKeyClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' ListView1選択行変更
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    Private Sub subListView1SelectIndexChange(sender As Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        Call CommonLog.Loggers.Out.Info("subListView1SelectIndexChange(Object,EventArgs) start")
        ' The variable stays empty unless the language name matches one of the two cases below. In
        ' that case the reference translation field is skipped.
        Dim strLanCheck As String = String.Empty

        Try
            ' An empty selection leaves the detail fields showing the last row. Exit Sub inside
            ' the Try still runs Finally, so the end line is logged.
            If ListView1.SelectedItems.Count <= 0 Then
                Exit Sub
            End If
            ' The position of the first selected item is used directly as a row index into
            ' dtbMaePara. With items [A, B, C] and B selected, Index is 1 and Rows(1) is read. If
            ' the list and table are out of step, Rows(Index) throws, the catch shows the message,
            ' and any field already written keeps its new text.
            Dim Index As Integer = ListView1.SelectedItems(0).Index

            '登録日・変更日
            If IsDBNull(dtbMaePara.Rows(Index).Item(C_DISPLAY_STRING)) OrElse _
                String.Empty.Equals(dtbMaePara.Rows(Index).Item(C_DISPLAY_STRING)) Then
                ' A field is blank when the column holds DBNull or the empty string.
                ' String.Empty.Equals returns true only for a String value, so a non-string value
                ' goes to the conversion below.
                txt_S_Sign.Text = String.Empty
            Else
                ' CType from Object to String uses Visual Basic's runtime conversion, so a number
                ' or date stored in the column is turned into text instead of failing.
                txt_S_Sign.Text = CType(dtbMaePara.Rows(Index).Item(C_DISPLAY_STRING), String)
            End If
            '開始日
            If IsDBNull(dtbMaePara.Rows(Index).Item(C_EFFECTIVE_DATE)) OrElse _
                String.Empty.Equals(dtbMaePara.Rows(Index).Item(C_EFFECTIVE_DATE)) Then
                txt_S_OpeningDay.Text = String.Empty
            Else
                ' The effective date is shown in the same way as the display string: blank for
                ' DBNull or empty, otherwise converted text.
                txt_S_OpeningDay.Text = CType(dtbMaePara.Rows(Index).Item(C_EFFECTIVE_DATE), String)
            End If
            '有効期間
            If IsDBNull(dtbMaePara.Rows(Index).Item(C_TERM_DATE)) OrElse _
                String.Empty.Equals(dtbMaePara.Rows(Index).Item(C_TERM_DATE)) Then
                txt_S_Term.Text = String.Empty
            Else
                ' The term column follows the same blank-or-convert rule.
                txt_S_Term.Text = CType(dtbMaePara.Rows(Index).Item(C_TERM_DATE), String)
            End If
            '発行用テキスト
            If IsDBNull(dtbMaePara.Rows(Index).Item(C_USE_NAME_E)) OrElse _
                String.Empty.Equals(dtbMaePara.Rows(Index).Item(C_USE_NAME_E)) Then
                txt_S_Text.Text = String.Empty
            Else
                ' The issuing text always comes from the C_USE_NAME_E column, whatever the
                ' language setting.
                txt_S_Text.Text = CType(dtbMaePara.Rows(Index).Item(C_USE_NAME_E), String)
            End If

            ' The comparison is exact and case-sensitive: "Chinese" selects C_USE_NAME_C and
            ' "Japanese" selects C_USE_NAME_J. Any other P_strLanName, including "chinese",
            ' selects neither.
            If "Chinese".Equals(P_strLanName) Then
                strLanCheck = C_USE_NAME_C
            Else
                If "Japanese".Equals(P_strLanName) Then
                    strLanCheck = C_USE_NAME_J
                End If
            End If
            ' When no language column was chosen, txt_S_ReferenceTranslation is not written at
            ' all.
            If Not String.IsNullOrEmpty(strLanCheck) Then
                '当局参照用訳語
                If IsDBNull(dtbMaePara.Rows(Index).Item(strLanCheck)) OrElse _
                    String.Empty.Equals(dtbMaePara.Rows(Index).Item(strLanCheck)) Then
                    txt_S_ReferenceTranslation.Text = String.Empty
                Else
                    ' The chosen column name is used as the key, so the field shows the
                    ' translation that matches the current language name.
                    txt_S_ReferenceTranslation.Text = CType(dtbMaePara.Rows(Index).Item(strLanCheck), String)
                End If
            End If

            '除外申請書番号
            If IsDBNull(dtbMaePara.Rows(Index).Item(C_EC_NO)) OrElse _
                String.Empty.Equals(dtbMaePara.Rows(Index).Item(C_EC_NO)) Then
                txt_S_EcNo.Text = String.Empty
            Else
                ' The EC number uses the same blank-or-convert rule as the other text fields.
                txt_S_EcNo.Text = CType(dtbMaePara.Rows(Index).Item(C_EC_NO), String)
            End If

            'Hg
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_HG)) Then
                ' A substance is checked only when the column's ToString is exactly "1". An
                ' integer 1 or the string "1" checks the box. A value of 0, 2 or " 1", or DBNull,
                ' clears it. Both branches assign, so no box keeps a value from the previously
                ' selected row.
                If dtbMaePara.Rows(Index).Item(C_FLAG_HG).ToString.Equals("1") Then
                    chk_S_Substance1.Checked = True
                Else
                    chk_S_Substance1.Checked = False
                End If
            Else
                chk_S_Substance1.Checked = False
            End If
            'Cd
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_CD)) Then
                ' The checkbox index follows the column order: Substance1 is Hg, Substance2 is Cd,
                ' and so on through Substance10 for DIBP.
                If dtbMaePara.Rows(Index).Item(C_FLAG_CD).ToString.Equals("1") Then
                    chk_S_Substance2.Checked = True
                Else
                    chk_S_Substance2.Checked = False
                End If
            Else
                chk_S_Substance2.Checked = False
            End If
            'Pb
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_PB)) Then
                ' The Pb flag drives Substance3 with the same exact "1" test.
                If dtbMaePara.Rows(Index).Item(C_FLAG_PB).ToString.Equals("1") Then
                    chk_S_Substance3.Checked = True
                Else
                    chk_S_Substance3.Checked = False
                End If
            Else
                chk_S_Substance3.Checked = False
            End If
            'Cr
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_CR)) Then
                ' The Cr flag drives Substance4.
                If dtbMaePara.Rows(Index).Item(C_FLAG_CR).ToString.Equals("1") Then
                    chk_S_Substance4.Checked = True
                Else
                    chk_S_Substance4.Checked = False
                End If
            Else
                chk_S_Substance4.Checked = False
            End If
            'PBB
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_PBB)) Then
                ' The PBB flag drives Substance5.
                If dtbMaePara.Rows(Index).Item(C_FLAG_PBB).ToString.Equals("1") Then
                    chk_S_Substance5.Checked = True
                Else
                    chk_S_Substance5.Checked = False
                End If
            Else
                chk_S_Substance5.Checked = False
            End If
            'PBDE
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_PBDE)) Then
                ' The PBDE flag drives Substance6.
                If dtbMaePara.Rows(Index).Item(C_FLAG_PBDE).ToString.Equals("1") Then
                    chk_S_Substance6.Checked = True
                Else
                    chk_S_Substance6.Checked = False
                End If
            Else
                chk_S_Substance6.Checked = False
            End If
            'DEHP
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_DEHP)) Then
                ' The DEHP flag drives Substance7.
                If dtbMaePara.Rows(Index).Item(C_FLAG_DEHP).ToString.Equals("1") Then
                    chk_S_Substance7.Checked = True
                Else
                    chk_S_Substance7.Checked = False
                End If
            Else
                chk_S_Substance7.Checked = False
            End If
            'BBP
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_BBP)) Then
                ' The BBP flag drives Substance8.
                If dtbMaePara.Rows(Index).Item(C_FLAG_BBP).ToString.Equals("1") Then
                    chk_S_Substance8.Checked = True
                Else
                    chk_S_Substance8.Checked = False
                End If
            Else
                chk_S_Substance8.Checked = False
            End If
            'DBP
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_DBP)) Then
                ' The DBP flag drives Substance9.
                If dtbMaePara.Rows(Index).Item(C_FLAG_DBP).ToString.Equals("1") Then
                    chk_S_Substance9.Checked = True
                Else
                    chk_S_Substance9.Checked = False
                End If
            Else
                chk_S_Substance9.Checked = False
            End If
            'DIBP
            If Not IsDBNull(dtbMaePara.Rows(Index).Item(C_FLAG_DIBP)) Then
                ' The DIBP flag drives Substance10, the last of the ten boxes that 撤回 hides.
                If dtbMaePara.Rows(Index).Item(C_FLAG_DIBP).ToString.Equals("1") Then
                    chk_S_Substance10.Checked = True
                Else
                    chk_S_Substance10.Checked = False
                End If
            Else
                chk_S_Substance10.Checked = False
            End If

        Catch ex As Exception
            ' A failure partway through leaves the fields that were already set showing the new
            ' row, while the rest still show the previous one.
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subListView1SelectIndexChange(Object,EventArgs) end")
        End Try
    End Sub

End Class
