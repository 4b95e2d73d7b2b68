' Builds the rows that list this report's search conditions. Sub検索条件格納 walks items 1 to 23 of
' gFrmプリント範囲.gudt項目Data. For each item whose flag or visibility test passes, it appends one row to
' the caller's DataTable. Each row holds the item's POSY, its name with asterisks removed, and the
' From and To text of that item's text boxes. Items 1, 6, 7, 8 and 19 can also add a fixed "自由選択"
' row when their flag is 10 or 11. Every value is read from the form at call time, and intJ grows
' by exactly the number of rows appended.
Partial Public Class RptMT2731_Out
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' dtbTitle must already have POSY, NAME, FROM, TO and TOFLAG columns, because assigning to a
    ''' column name the table lacks throws. Rows are appended in item order 1 to 23, not sorted by
    ''' POSY, so any ordering by position is left to whoever reads the table. intJ is never reset
    ''' here. A caller that passes 3 and gets four rows added sees 7 afterward.
    ''' </summary>
    Private Sub Sub検索条件格納(ByRef dtbTitle As DataTable, ByRef intJ As Integer)

        Dim intI As Integer
        ' One DataRow variable is reused. Each branch calls NewRow before filling it, so the same
        ' row object is never added twice.
        Dim drow As DataRow


        ' Indices 1 to 23 of gudt項目Data are read, so that array must reach at least index 23.
        ' Index 0 is never read here.
        For intI = 1 To 23

            ' Members that start with a dot resolve against gFrmプリント範囲. The explicit
            ' gFrmプリント範囲.txt... references inside the block read the same form object.
            With gFrmプリント範囲

                ' There is no Case Else, so an index without its own Case would add no row and
                ' leave intJ unchanged.
                Select Case intI

                    Case 1

                        ' Item 1 is the only item that skips the mintFlag check when gintIni処理店舗
                        ' is anything but 99999, so a row is added even with flag 0. Example: flag
                        ' 0 and gintIni処理店舗 5 give one row, with FROM taken from txt店舗From and TO
                        ' left unset.
                        If .gudt項目Data(intI).mintFlag = 1 _
                            Or gintIni処理店舗 <> 99999 Then

                            ' The counter rises before the row is built and added. If NewRow or
                            ' Rows.Add throws, the caller's intJ already counts a row that is not
                            ' in the table.
                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            ' Replace removes every asterisk in mstrName, not just a leading one,
                            ' so "A*B*" is stored as "AB".
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt店舗From.Text
                            ' TO and TOFLAG are filled only when gintIni処理店舗 equals 99999.
                            ' Otherwise those columns keep the default value of a new row, which
                            ' is DBNull unless the column defines a DefaultValue.
                            If gintIni処理店舗 = 99999 Then
                                drow("TO") = gFrmプリント範囲.txt店舗To.Text
                                drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag
                            End If

                            dtbTitle.Rows.Add(drow)

                        End If

                        ' This block is separate from the one above, not an Else. With gintIni処理店舗
                        ' other than 99999 and flag 10 or 11, item 1 adds two rows and intJ rises by
                        ' two.
                        If .gudt項目Data(intI).mintFlag = 10 _
                         Or .gudt項目Data(intI).mintFlag = 11 Then

                            ' Flags 10 and 11 take this same branch, and nothing here tells them
                            ' apart.
                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            ' This row carries fixed values instead of form input: FROM is the
                            ' literal "自由選択", TO is an empty string and TOFLAG is 0. It therefore
                            ' reads nothing from txt店舗From or txt店舗To.
                            drow("FROM") = "自由選択"
                            drow("TO") = ""
                            drow("TOFLAG") = 0

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 2

                        ' Item 2 is decided by whether lbl年月 is visible, not by mintFlag. A flag
                        ' of 1 with the label hidden adds nothing, and a flag of 0 with it shown
                        ' still adds a row.
                        If gFrmプリント範囲.lbl年月.Visible = True Then
                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt年月From.Text
                            drow("TO") = gFrmプリント範囲.txt年月To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)
                        End If

                    Case 3

                        ' Item 3 needs flag 1, like most items, but how much of its row gets
                        ' filled depends on another control (see below).
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt日付From.Text
                            ' FROM is always filled, but TO and TOFLAG are filled only while
                            ' txt日付To is visible. With it hidden the row holds a single date, and
                            ' TO stays at the column default.
                            If gFrmプリント範囲.txt日付To.Visible = True Then
                                drow("TO") = gFrmプリント範囲.txt日付To.Text
                                drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag
                            End If

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 4

                        ' Items 4 and 5 follow the plain pattern: a row only for flag 1, copying
                        ' both From and To plus the item's mintToTxtFlag. Any other flag,
                        ' including 10 or 11, adds nothing for them.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt大分類From.Text
                            drow("TO") = gFrmプリント範囲.txt大分類To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag


                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 5

                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt分類From.Text
                            drow("TO") = gFrmプリント範囲.txt分類To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 6

                        ' Item 6 has two independent checks. Flag 1 copies the typed 部門 range, and
                        ' flag 10 or 11 adds the fixed row.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt部門From.Text
                            drow("TO") = gFrmプリント範囲.txt部門To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)
                        End If

                        ' A single mintFlag value cannot be 1 and also 10 or 11, so item 6 adds at
                        ' most one row: either the typed range or the "自由選択" row.
                        If .gudt項目Data(intI).mintFlag = 10 _
                         Or .gudt項目Data(intI).mintFlag = 11 Then

                            ' As with item 1, the counter is raised before the fixed row is
                            ' created, so it stays in step with the rows added only when Add
                            ' succeeds.
                            intJ += 1
                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = "自由選択"
                            drow("TO") = ""
                            drow("TOFLAG") = 0

                            dtbTitle.Rows.Add(drow)
                        End If

                    Case 7

                        ' Items 7 and 8 repeat item 6's two-branch shape with their own text
                        ' boxes. For example, item 7 with flag 11 adds only the "自由選択" row and
                        ' reads neither txt仕入先From nor txt仕入先To.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt仕入先From.Text
                            drow("TO") = gFrmプリント範囲.txt仕入先To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                        If .gudt項目Data(intI).mintFlag = 10 _
                         Or .gudt項目Data(intI).mintFlag = 11 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = "自由選択"
                            drow("TO") = ""
                            drow("TOFLAG") = 0

                            dtbTitle.Rows.Add(drow)
                        End If

                    Case 8

                        ' Item 8 reads txtメーカーFrom and txtメーカーTo for flag 1, and falls back to the
                        ' fixed row for flag 10 or 11.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txtメーカーFrom.Text
                            drow("TO") = gFrmプリント範囲.txtメーカーTo.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                        If .gudt項目Data(intI).mintFlag = 10 _
                         Or .gudt項目Data(intI).mintFlag = 11 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = "自由選択"
                            drow("TO") = ""
                            drow("TOFLAG") = 0

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 9

                        ' Items 9 to 18 and 20 to 23 have only the flag-1 branch. A flag of 10 or
                        ' 11 on these items produces no row, unlike items 1, 6, 7, 8 and 19.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt商品From.Text
                            drow("TO") = gFrmプリント範囲.txt商品To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 10

                        ' Item 10 copies the 得意先 range. The stored TOFLAG comes from the item's
                        ' mintToTxtFlag, not from anything on the text boxes.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1
                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt得意先From.Text
                            drow("TO") = gFrmプリント範囲.txt得意先To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 11

                        ' Each item copies the text exactly as typed. Nothing is trimmed or
                        ' checked, so an empty From box yields an empty FROM string rather than
                        ' DBNull.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt担当者From.Text
                            drow("TO") = gFrmプリント範囲.txt担当者To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 12

                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txtクラスFrom.Text
                            drow("TO") = gFrmプリント範囲.txtクラスTo.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 13

                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt委託From.Text
                            drow("TO") = gFrmプリント範囲.txt委託To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 14

                        ' For item 14, as for every flag-1 branch, TO is copied even when the To
                        ' box is empty, so TOFLAG is the only per-item value that goes beyond the
                        ' raw text.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txtレポートFrom.Text
                            drow("TO") = gFrmプリント範囲.txtレポートTo.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 15

                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txtレジFrom.Text
                            drow("TO") = gFrmプリント範囲.txtレジTo.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 16

                        ' Item 16 reads txt品番TO. Visual Basic identifiers ignore case, so this
                        ' names the same control whatever casing the designer used.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt品番From.Text
                            drow("TO") = gFrmプリント範囲.txt品番TO.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If


                    Case 17

                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txtカラーFrom.Text
                            drow("TO") = gFrmプリント範囲.txtカラーTo.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 18

                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txtサイズFrom.Text
                            drow("TO") = gFrmプリント範囲.txtサイズTo.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 19

                        ' Item 19 is the last item with the "自由選択" branch.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt季節From.Text
                            drow("TO") = gFrmプリント範囲.txt季節To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                        ' Like items 6 to 8, item 19 adds at most one row, because flag 1 and
                        ' flags 10 or 11 exclude each other.
                        If .gudt項目Data(intI).mintFlag = 10 _
                            Or .gudt項目Data(intI).mintFlag = 11 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = "自由選択"
                            drow("TO") = ""
                            drow("TOFLAG") = 0

                            dtbTitle.Rows.Add(drow)
                        End If
                    Case 20
                        ' Items 20 to 23 each read their own pair of date boxes (txt年月日, txt年月日２,
                        ' txt年月日３, txt年月日４). Each flagged item adds its own row, so setting all
                        ' four adds four rows and raises intJ by four.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt年月日From.Text
                            drow("TO") = gFrmプリント範囲.txt年月日To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                    Case 21
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt年月日２From.Text
                            drow("TO") = gFrmプリント範囲.txt年月日２To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If
                    Case 22
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt年月日３From.Text
                            drow("TO") = gFrmプリント範囲.txt年月日３To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If
                    Case 23
                        ' Item 23 is the last index the loop visits. A new item needs both a
                        ' larger loop bound and its own Case, since a raised bound alone adds no
                        ' row.
                        If .gudt項目Data(intI).mintFlag = 1 Then

                            intJ += 1

                            drow = dtbTitle.NewRow()
                            drow("POSY") = .gudt項目Data(intI).mintPosY
                            drow("NAME") = Replace(.gudt項目Data(intI).mstrName, "*", "")
                            drow("FROM") = gFrmプリント範囲.txt年月日４From.Text
                            drow("TO") = gFrmプリント範囲.txt年月日４To.Text
                            drow("TOFLAG") = .gudt項目Data(intI).mintToTxtFlag

                            dtbTitle.Rows.Add(drow)

                        End If

                End Select

            End With
        Next


    End Sub
End Class
