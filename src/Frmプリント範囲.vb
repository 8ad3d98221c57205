Imports Npgsql

Namespace Frmプリント範囲

    ''' <summary>
    ''' プリント範囲（条件入力）フォーム：画面定義どおりに項目を並べ、入力を確かめ、Ｆキーを呼び出し元へ返す
    ''' </summary>
    Public Class mFrmプリント範囲
        Inherits Form

        ''' <summary>
        ''' WithEvents lets CntFP_cntFkey_Down receive the panel's function-key event.
        ''' </summary>
        Public WithEvents CntFP As New cntFkeyPanel.cntFkeyPanel
        Public CntHP As New cntHeadPanel.cntHeadPanel
        ''' <summary>
        ''' The caller must fill these arrays before Load, because Load and the handlers index items
        ''' 1 to 15 and groups 1 to 2 directly.
        ''' </summary>
        Public gudtCommandData() As udtCommandData
        Public gudtチェックボックス項目Data() As udtチェックボックス項目Data
        Public gudtラジオボックス項目Data() As udtチェックボックス項目Data
        Public gudt項目Data() As udt項目Data
        ''' <summary>
        ''' Slots 1 to 24 are copied to the panel by subFkey_Function, and slot 0 is not read.
        ''' </summary>
        Public Fkey(24) As Boolean
        Public mblnChk_Cancel As Boolean
        ''' <summary>
        ''' subInputCheck sets this before Frmプリント範囲_Out(12) is raised, so the handler of that event
        ''' can test it.
        ''' </summary>
        Public mblnERR_On As Boolean
        Public glngIni担当者 As Long
        Public gobjCommDB As clsCommDB
        Public mcnnMate As NpgsqlConnection
        Public mstr画面定義_File As String

        ''' <summary>
        ''' Raised for every function key the panel reports except 3 and 13, which this form handles
        ''' itself.
        ''' </summary>
        Public Event Frmプリント範囲_Out(ByVal e As Integer)    'Ｆキー番号を渡す
        Public Event Frmプリント範囲_ShownGo()

        ''' <summary>
        ''' Items 2 and 3 are checked as dates rather than as code ranges, and keys 3, 12 and 13 are
        ''' intercepted in CntFP_cntFkey_Down.
        ''' </summary>
        Private Const C_年月 As Integer = 2
        Private Const C_日付 As Integer = 3
        Private Const C_F中止 As Integer = 3
        Private Const C_F実行 As Integer = 12
        Private Const C_F担当 As Integer = 13

        '項目 1～15（画面定義の並び）
        Private mtxtFrom(15) As NnsTextBox.NnsTextBox
        ''' <summary>
        ''' Each array is indexed by item number 1 to 15, and element 0 is never created.
        ''' </summary>
        Private mtxtTo(15) As NnsTextBox.NnsTextBox
        Private mlbl項目(15) As Label
        Private mlblKara(15) As Label
        Private mlblNmFrom(15) As Label
        Private mlblNmTo(15) As Label
        'チェックボックス 1～2、ラジオボックス 1～2
        Private mgbx(4) As GroupBox
        ''' <summary>
        ''' Groups 1 and 2 hold CheckBox and groups 3 and 4 hold RadioButton, and ButtonBase lets
        ''' one array hold both.
        ''' </summary>
        Private mbtnOpt(4, 6) As ButtonBase

        ''' <summary>
        ''' These public names point at the same controls as the arrays, assigned in New; for
        ''' example txt日付From is mtxtFrom(3).
        ''' </summary>
        Public txt店舗From, txt店舗To, txt年月From, txt日付From, txt日付To As NnsTextBox.NnsTextBox
        Public txt大分類From, txt大分類To, txt分類From, txt分類To, txt部門From, txt部門To As NnsTextBox.NnsTextBox
        Public txt仕入先From, txt仕入先To, txtメーカーFrom, txtメーカーTo, txt商品From, txt商品To As NnsTextBox.NnsTextBox
        Public txt得意先From, txt得意先To, txt担当者From, txt担当者To, txtクラスFrom, txtクラスTo As NnsTextBox.NnsTextBox
        Public txt委託From, txt委託To, txtレポートFrom, txtレポートTo, txtレジFrom, txtレジTo As NnsTextBox.NnsTextBox
        Public lbl店舗, lbl年月, lbl日付, lbl大分類, lbl分類, lbl部門 As Label
        Public lbl店舗NmFrom, lbl店舗NmTo, lbl大分類NmFrom, lbl大分類NmTo As Label
        Public lbl分類NmFrom, lbl分類NmTo, lbl部門NmFrom, lbl部門NmTo As Label

        Public Sub New()
            Dim i As Integer
            Dim j As Integer

            Me.ClientSize = New Size(1012, 600)
            ' KeyPreview lets the form's KeyDown see F-keys before the focused text box does.
            Me.KeyPreview = True
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            CntHP.Location = New Point(0, 0)
            CntFP.Location = New Point(0, 508)
            Me.Controls.Add(CntHP)
            Me.Controls.Add(CntFP)
            For i = 1 To 15
                mlbl項目(i) = New Label With {.AutoSize = False, .Visible = False, .TextAlign = ContentAlignment.MiddleRight}
                ' Tag carries the item number, which lets the shared Enter and Leave handlers find
                ' their row in gudt項目Data.
                mtxtFrom(i) = New NnsTextBox.NnsTextBox With {.Visible = False, .Tag = i}
                mtxtTo(i) = New NnsTextBox.NnsTextBox With {.Visible = False, .Tag = i}
                mlblKara(i) = New Label With {.Text = "～", .AutoSize = True, .Visible = False}
                mlblNmFrom(i) = New Label With {.AutoSize = True, .Visible = False}
                mlblNmTo(i) = New Label With {.AutoSize = True, .Visible = False}
                AddHandler mtxtFrom(i).Enter, AddressOf txt_Enter
                AddHandler mtxtTo(i).Enter, AddressOf txt_Enter
                AddHandler mtxtFrom(i).Leave, AddressOf txt_Leave
                AddHandler mtxtTo(i).Leave, AddressOf txt_Leave
                ' Every control starts hidden, and Load shows only the rows whose definition flag
                ' is C_入力可.
                Me.Controls.AddRange(New Control() {mlbl項目(i), mtxtFrom(i), mtxtTo(i), mlblKara(i), mlblNmFrom(i), mlblNmTo(i)})
            Next
            For i = 1 To 4
                mgbx(i) = New GroupBox With {.Visible = False}
                For j = 1 To 6
                    ' Radio buttons that share a GroupBox exclude one another automatically, which
                    ' is why groups 3 and 4 use them.
                    If i <= 2 Then mbtnOpt(i, j) = New CheckBox Else mbtnOpt(i, j) = New RadioButton
                    mbtnOpt(i, j).AutoSize = True
                    mbtnOpt(i, j).Visible = False
                    mgbx(i).Controls.Add(mbtnOpt(i, j))
                Next
                Me.Controls.Add(mgbx(i))
            Next

            txt店舗From = mtxtFrom(1) : txt店舗To = mtxtTo(1)
            ' Item 2 (year-month) has no To alias, because only its From box is validated.
            txt年月From = mtxtFrom(2)
            txt日付From = mtxtFrom(3) : txt日付To = mtxtTo(3)
            txt大分類From = mtxtFrom(4) : txt大分類To = mtxtTo(4)
            txt分類From = mtxtFrom(5) : txt分類To = mtxtTo(5)
            txt部門From = mtxtFrom(6) : txt部門To = mtxtTo(6)
            txt仕入先From = mtxtFrom(7) : txt仕入先To = mtxtTo(7)
            txtメーカーFrom = mtxtFrom(8) : txtメーカーTo = mtxtTo(8)
            txt商品From = mtxtFrom(9) : txt商品To = mtxtTo(9)
            txt得意先From = mtxtFrom(10) : txt得意先To = mtxtTo(10)
            txt担当者From = mtxtFrom(11) : txt担当者To = mtxtTo(11)
            txtクラスFrom = mtxtFrom(12) : txtクラスTo = mtxtTo(12)
            txt委託From = mtxtFrom(13) : txt委託To = mtxtTo(13)
            txtレポートFrom = mtxtFrom(14) : txtレポートTo = mtxtTo(14)
            txtレジFrom = mtxtFrom(15) : txtレジTo = mtxtTo(15)
            lbl店舗 = mlbl項目(1) : lbl年月 = mlbl項目(2) : lbl日付 = mlbl項目(3)
            lbl大分類 = mlbl項目(4) : lbl分類 = mlbl項目(5) : lbl部門 = mlbl項目(6)
            lbl店舗NmFrom = mlblNmFrom(1) : lbl店舗NmTo = mlblNmTo(1)
            lbl大分類NmFrom = mlblNmFrom(4) : lbl大分類NmTo = mlblNmTo(4)
            lbl分類NmFrom = mlblNmFrom(5) : lbl分類NmTo = mlblNmTo(5)
            lbl部門NmFrom = mlblNmFrom(6) : lbl部門NmTo = mlblNmTo(6)
        End Sub

        ''' <summary>項目のマスタ（無い項目は Nothing）</summary>
        Private Function fncMaster(ByVal i As Integer) As clsマスタ
            ' Items 2, 3, 13 and 14 fall through to Nothing, so sub名称表示 leaves their name labels
            ' alone.
            Select Case i
                Case 1 : Return gobjTenpo
                Case 4 : Return gobjDbnri
                Case 5 : Return gobjBunri
                Case 6 : Return gobjBumon
                Case 7 : Return gobjSiire
                Case 8 : Return gobjMaker
                Case 9 : Return gobjSyohn
                Case 10 : Return gobjKmf
                Case 11 : Return gobjTanto
                Case 12 : Return gobjClass
                Case 15 : Return gobjRegmf
            End Select
            Return Nothing
        End Function

        Private Sub mFrmプリント範囲_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Dim i As Integer
            Dim j As Integer

            ' CLng throws if the initial-settings staff value is not numeric.
            glngIni担当者 = CLng(gobjCommDB.Xml初期設定.Xml担当者)
            For i = 1 To 15
                With gudt項目Data(i)
                    If .mintFlag = C_入力可 Then
                        mlbl項目(i).Text = .mstrName.Trim
                        mlbl項目(i).SetBounds(.mintPosX, .mintPosY, 130, 20)
                        ' The From box starts 136 px right of the 130 px label, and its width
                        ' grows with the byte limit; for example 4 bytes gives 4*9+16 = 52 px.
                        mtxtFrom(i).SetBounds(.mintPosX + 136, .mintPosY, .mintNnsMaxByte * 9 + 16, 20)
                        mtxtFrom(i).MaxLength = .mintNnsMaxByte
                        ' Indexes are doubled so that From comes just before To in tab order; for
                        ' example index 3 gives 6 and 7.
                        mtxtFrom(i).TabIndex = .mintIndex * 2
                        mtxtFrom(i).TabStop = (.mintTabStop = 1)
                        mlblNmFrom(i).Location = New Point(mtxtFrom(i).Right + 8, .mintPosY + 3)
                        mlbl項目(i).Visible = True
                        mtxtFrom(i).Visible = True
                        mlblNmFrom(i).Visible = True
                        If .mintToTxtFlag = 1 Then
                            ' The To row sits 24 px below From at the same left edge and width,
                            ' and the "～" and name labels are nudged 3 px down to line up with the
                            ' text.
                            mlblKara(i).Location = New Point(.mintPosX + 116, .mintPosY + 27)
                            mtxtTo(i).SetBounds(mtxtFrom(i).Left, .mintPosY + 24, mtxtFrom(i).Width, 20)
                            mtxtTo(i).MaxLength = .mintNnsMaxByte
                            mtxtTo(i).TabIndex = .mintIndex * 2 + 1
                            mtxtTo(i).TabStop = mtxtFrom(i).TabStop
                            mlblNmTo(i).Location = New Point(mtxtTo(i).Right + 8, .mintPosY + 27)
                            mlblKara(i).Visible = True
                            mtxtTo(i).Visible = True
                            mlblNmTo(i).Visible = True
                        End If
                    End If
                End With
            Next
            For i = 1 To 4
                ' Each group's fields are read by name through reflection, so one loop can serve
                ' both checkbox and radio data.
                Dim udt As Object = fnc選択Data(i)
                If CInt(fncField(udt, "mintFlag")) = C_入力可 Then
                    mgbx(i).Text = CStr(fncField(udt, "mstrGbxNm")).Trim
                    ' The Object values from fncField are converted to Integer implicitly when
                    ' they are passed to SetBounds.
                    mgbx(i).SetBounds(fncField(udt, "mintLocationX"), fncField(udt, "mintLocationY"), fncField(udt, "mintSizeWidth"), fncField(udt, "mintSizeHeight"))
                    mgbx(i).Visible = True
                    ' BringToFront keeps a group drawn above any item controls it overlaps.
                    mgbx(i).BringToFront()
                    For j = 1 To 6
                        mbtnOpt(i, j).Text = CStr(fncField(udt, "mstrchkNm" & j)).Trim
                        mbtnOpt(i, j).Location = New Point(fncField(udt, "mintchkNm" & j & "_X"), fncField(udt, "mintchkNm" & j & "_Y"))
                        mbtnOpt(i, j).Visible = CBool(fncField(udt, "mblnchkNm" & j & "Flag"))
                        If TypeOf mbtnOpt(i, j) Is CheckBox Then
                            ' Checked is set before the handler is attached, so loading button j
                            ' does not write back for j itself. For radio groups, checking a later
                            ' button unchecks earlier ones whose handlers are already attached,
                            ' and those write False.
                            CType(mbtnOpt(i, j), CheckBox).Checked = CBool(fncField(udt, "mblnchkNm" & j & "_Chk"))
                            AddHandler CType(mbtnOpt(i, j), CheckBox).CheckedChanged, AddressOf opt_CheckedChanged
                        Else
                            CType(mbtnOpt(i, j), RadioButton).Checked = CBool(fncField(udt, "mblnchkNm" & j & "_Chk"))
                            AddHandler CType(mbtnOpt(i, j), RadioButton).CheckedChanged, AddressOf opt_CheckedChanged
                        End If
                    Next
                End If
            Next
            subInit値()
        End Sub

        Private Sub mFrmプリント範囲_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
            ' Focus only succeeds on a shown form, so the first-field focus happens here rather
            ' than in Load.
            subFirstFocus()
            RaiseEvent Frmプリント範囲_ShownGo()
        End Sub

        '選択群 1,2:チェックボックス 3,4:ラジオボックス
        Private Function fnc選択Data(ByVal i As Integer) As Object
            If i <= 2 Then Return gudtチェックボックス項目Data(i)
            ' Group numbers 3 and 4 map to radio data 1 and 2.
            Return gudtラジオボックス項目Data(i - 2)
        End Function

        Private Function fncField(ByVal udt As Object, ByVal strName As String) As Object
            ' GetField looks the field up by its exact name. A name that does not match returns
            ' Nothing, and calling GetValue on it throws. The value comes back boxed, so this path
            ' only reads.
            Return GetType(udtチェックボックス項目Data).GetField(strName).GetValue(udt)
        End Function

        '選択状態を画面定義データへ書き戻す
        Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim i As Integer
            Dim j As Integer
            For i = 1 To 4
                For j = 1 To 6
                    ' The sender is found by scanning all 24 buttons, which yields its group i and
                    ' position j.
                    If mbtnOpt(i, j) Is sender Then
                        ' Checked is read late-bound because ButtonBase has no Checked property,
                        ' while both CheckBox and RadioButton do.
                        Dim blnChk As Boolean = CBool(CallByName(sender, "Checked", CallType.Get))
                        ' The array element is passed ByRef, so the change lands in the form's
                        ' definition array rather than in a copy.
                        If i <= 2 Then sub選択Set(gudtチェックボックス項目Data(i), j, blnChk) Else sub選択Set(gudtラジオボックス項目Data(i - 2), j, blnChk)
                    End If
                Next
            Next
        End Sub

        Private Sub sub選択Set(ByRef udt As udtチェックボックス項目Data, ByVal j As Integer, ByVal blnChk As Boolean)
            Select Case j
                Case 1 : udt.mblnchkNm1_Chk = blnChk
                Case 2 : udt.mblnchkNm2_Chk = blnChk
                Case 3 : udt.mblnchkNm3_Chk = blnChk
                Case 4 : udt.mblnchkNm4_Chk = blnChk
                Case 5 : udt.mblnchkNm5_Chk = blnChk
                Case 6 : udt.mblnchkNm6_Chk = blnChk
            End Select
        End Sub

        ''' <summary>初期値を入れる（年月・日付はＤＢ日付）</summary>
        Private Sub subInit値()
            Dim i As Integer
            ' mintSYSDATE must be an eight-digit yyyyMMdd value; any other shape, such as 0 before
            ' pfcGetSysdate has run, makes ParseExact throw.
            Dim dtSys As Date = Date.ParseExact(CStr(gobjCommDB.mintSYSDATE), "yyyyMMdd", Nothing)
            For i = 1 To 15
                ' Every box, hidden or not, gets the definition's initial From/To values, and
                ' fncItemOK reuses those same values as the allowed range; for example 1 and 999
                ' display as 1 and 999 and allow 1 to 999.
                mtxtFrom(i).Text = CStr(gudt項目Data(i).mlngInitFrom)
                mtxtTo(i).Text = CStr(gudt項目Data(i).mlngInitTo)
                mlblNmFrom(i).Text = ""
                mlblNmTo(i).Text = ""
            Next
            ' Items 2 and 3 are then overwritten with the database date in slash form, which
            ' fncItemOK accepts.
            txt年月From.Text = dtSys.ToString("yyyy/MM")
            txt日付From.Text = dtSys.ToString("yyyy/MM/dd")
            txt日付To.Text = dtSys.ToString("yyyy/MM/dd")
            mblnERR_On = False
        End Sub

        '表示中で一番先の入力項目へ
        Private Sub subFirstFocus()
            Dim i As Integer
            Dim txtFirst As NnsTextBox.NnsTextBox = Nothing
            For i = 1 To 15
                ' The strict < keeps the lower item number when two visible boxes share a
                ' TabIndex.
                If mtxtFrom(i).Visible AndAlso (txtFirst Is Nothing OrElse mtxtFrom(i).TabIndex < txtFirst.TabIndex) Then txtFirst = mtxtFrom(i)
            Next
            If txtFirst IsNot Nothing Then txtFirst.Focus()
        End Sub

        Private Sub txt_Enter(ByVal sender As Object, ByVal e As EventArgs)
            ' The row's Memo1 text becomes the panel message while the box has focus.
            CntFP.mcntFPstrMsg = gudt項目Data(CInt(CType(sender, Control).Tag)).mstrMemo1.Trim
            CntFP.cntsubFP_Disp(5)
        End Sub

        Private Sub txt_Leave(ByVal sender As Object, ByVal e As EventArgs)
            sub名称表示(CInt(CType(sender, Control).Tag))
        End Sub

        ''' <summary>コードの名称をマスタから表示する（無いコードは空欄）</summary>
        Private Sub sub名称表示(ByVal i As Integer)
            Dim objMaster As clsマスタ = fncMaster(i)
            ' Items without a master keep whatever names were shown before.
            If objMaster Is Nothing Then Exit Sub
            mlblNmFrom(i).Text = fnc名称(objMaster, mtxtFrom(i).Text)
            mlblNmTo(i).Text = fnc名称(objMaster, mtxtTo(i).Text)
        End Sub

        Private Function fnc名称(ByVal objMaster As clsマスタ, ByVal strCode As String) As String
            Dim lngCode As Long
            ' Empty or non-numeric text gives a blank name without a lookup, and a code the master
            ' does not know also gives a blank name.
            If Long.TryParse(strCode, lngCode) = False Then Return ""
            Return If(objMaster.fnc名称_get(lngCode), "")
        End Function

        ''' <summary>表示中の項目を確かめ、最初の誤りへフォーカスとメッセージ。誤りがあれば mblnERR_On</summary>
        Private Sub subInputCheck()
            Dim i As Integer
            mblnERR_On = False
            ' Items are checked in item-number order, not tab order, and checking stops at the
            ' first failure, which keeps that box's focus and message.
            For i = 1 To 15
                If mtxtFrom(i).Visible Then
                    ' Names are refreshed for each visible item that is checked, including the
                    ' items that pass.
                    sub名称表示(i)
                    If fncItemOK(i) = False Then
                        mblnERR_On = True
                        CntFP.mcntFPstrMsg = gudt項目Data(i).mstrMemo1.Trim
                        CntFP.cntsubFP_Disp(5)
                        Exit Sub
                    End If
                End If
            Next
        End Sub

        Private Function fncItemOK(ByVal i As Integer) As Boolean
            Dim lngFrom As Long
            Dim lngTo As Long
            Dim dt As Date
            Select Case i
                Case C_年月
                    ' Only the From box is checked, and both "yyyy/MM" and "yyyyMM" are accepted
                    ' using the current culture, since the provider is Nothing.
                    If Date.TryParseExact(mtxtFrom(i).Text, New String() {"yyyy/MM", "yyyyMM"}, Nothing, Globalization.DateTimeStyles.None, dt) Then Return True
                    mtxtFrom(i).Focus()
                    Return False
                Case C_日付
                    If IsDate(mtxtFrom(i).Text) = False Then
                        mtxtFrom(i).Focus()
                        Return False
                    End If
                    ' A To date equal to From passes, while an earlier To date or an unparsable
                    ' one moves focus to To.
                    If mtxtTo(i).Visible AndAlso (IsDate(mtxtTo(i).Text) = False OrElse CDate(mtxtFrom(i).Text) > CDate(mtxtTo(i).Text)) Then
                        mtxtTo(i).Focus()
                        Return False
                    End If
                    Return True
            End Select
            With gudt項目Data(i)
                ' From must be numeric and lie within the definition's InitFrom to InitTo.
                If Long.TryParse(mtxtFrom(i).Text, lngFrom) = False OrElse lngFrom < .mlngInitFrom OrElse lngFrom > .mlngInitTo Then
                    mtxtFrom(i).Focus()
                    Return False
                End If
                ' To, when shown, must lie between From and InitTo; for example, with limits 1 to
                ' 999, From 50 and To 20 fail on To.
                If mtxtTo(i).Visible AndAlso (Long.TryParse(mtxtTo(i).Text, lngTo) = False OrElse lngTo < lngFrom OrElse lngTo > .mlngInitTo) Then
                    mtxtTo(i).Focus()
                    Return False
                End If
            End With
            Return True
        End Function

        ''' <summary>Fkey(1～24) をパネルの使用可キーにして再表示</summary>
        Public Sub subFkey_Function()
            Dim i As Integer
            For i = 1 To 24
                ' The panel's usable keys are replaced wholesale from Fkey and then redrawn.
                CntFP.mcntFPintF_FUNC(i) = Fkey(i)
            Next
            CntFP.cntsubFP_Disp(1)
        End Sub

        Private Sub mFrmプリント範囲_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            ' Only F1 to F12 are taken. Marking the key handled means the focused box does not act
            ' on it.
            If e.KeyCode >= Keys.F1 AndAlso e.KeyCode <= Keys.F12 Then
                e.Handled = True
                ' Shift adds 12, so Shift+F1 gives 13 (staff change) and plain F12 gives 12 (run).
                CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1 + IIf(e.Shift, 12, 0))
            End If
        End Sub

        Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
            Select Case e
                ' F3 restores the initial values and focus and raises no event.
                Case C_F中止
                    subInit値()
                    subFirstFocus()
                Case C_F担当
                    sub担当者変更()
                Case Else
                    ' Validation runs first so that mblnERR_On is current, and the event is raised
                    ' whether or not an error was found.
                    If e = C_F実行 Then subInputCheck()
                    RaiseEvent Frmプリント範囲_Out(e)
            End Select
        End Sub

        ''' <summary>担当者番号を聞き、担当者マスタにあれば変更する</summary>
        Private Sub sub担当者変更()
            Dim lngCode As Long
            ' InputBox returns "" on cancel or on empty input, and both leave the current staff
            ' unchanged.
            Dim strIn As String = InputBox("担当者番号を入力してください。", Me.Text, Format(glngIni担当者, "0"))
            If strIn = "" Then Exit Sub
            ' A code is accepted only if it is numeric and the staff master returns a name; the
            ' header then shows it as five digits, for example 42 as "00042".
            If Long.TryParse(strIn, lngCode) AndAlso gobjTanto.fnc名称_get(lngCode) IsNot Nothing Then
                glngIni担当者 = lngCode
                CntHP.mcntHP_NAME(8) = Format(lngCode, "00000")
                CntHP.mcntHP_Disp()
                CntFP.mcntFPstrMsg = ""
            ElseIf gobjCommDB.FncGET_MSG(40, 40) Then
                CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
            End If
            CntFP.cntsubFP_Disp(5)
        End Sub
    End Class

End Namespace
