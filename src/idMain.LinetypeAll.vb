Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMain

    ''' <summary>
    ''' Makes sure the open drawing has every linetype listed below, loading each one it lacks from
    ''' the shared acadiso.lin, then shows a completion message. Each block works on its own: it
    ''' clears xyz, scans the whole Linetypes collection for one exact name, and loads that name
    ''' only when nothing matched.
    ''' </summary>
    Public Sub idLinetypeAll()
        ' From here on, any error is skipped and execution continues with the next statement. A
        ' failed lookup or load never stops the routine, so later blocks still run and the closing
        ' message is still shown.
        On Error Resume Next
        ' The one index i serves every block. Each For statement sets it back to 0, so no block
        ' depends on where the previous loop left off.
        Dim i As Integer
        ' xyz works only as a found flag. An empty string means no match yet, and any stored name
        ' means the linetype exists. Starting it at "" lets the first block test it without a
        ' separate reset.
        Dim xyz As String = ""
        ' Indexes run from 0 to Count - 1. The bound is read when each loop starts, so a linetype
        ' loaded by an earlier block is already counted here. If the collection is empty, the loop
        ' body never runs and the load below goes ahead.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' A match needs the whole name to equal the literal under the project's string
            ' comparison, so a name with extra spaces or other characters counts as missing.
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                ' The scan does not stop at the first match. Any match leaves xyz non-empty, and
                ' that is all the test below checks.
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        ' Loading a name the drawing already holds raises a duplicate-name error in AutoCAD, so
        ' the load runs only when the scan found no match.
        If xyz = "" Then
            ' The name given here must match both the name searched for above and a definition in
            ' the .lin file. If the file has no such definition, the error is skipped under On
            ' Error Resume Next and the drawing stays without that linetype.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' xyz must be cleared before every search. Otherwise the name found by the previous block
        ' would stay in xyz, and the next missing linetype would never be loaded.
        xyz = ""
        ' For example, with 5 linetypes and no HIDDEN, the first block scans indexes 0 to 4 and
        ' loads HIDDEN. This loop then scans 0 to 5, so the new entry is part of the search for
        ' CENTER.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ' Every Load in this routine names the same absolute path. Moving acadiso.lin or its
            ' folder means changing each call. If the file is missing, every attempted load fails
            ' and leaves Err set for the closing message.
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' DIVIDE and DIVIDE2 need separate blocks because the match is on the whole name, not a
        ' prefix. Finding DIVIDE says nothing about DIVIDE2.
        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' From here on the names are in Chinese, as is the folder in the path. The source file
            ' must be saved in an encoding that keeps these characters, or the comparisons and
            ' loads will use altered strings.
            If ThisDrawing.Linetypes.Item(i).Name = "單切控制線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ' Only blocks whose name is absent reach Load. On a drawing that already has every
            ' listed linetype, the .lin file is never opened.
            ThisDrawing.Linetypes.Load("單切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "雙切控制線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("雙切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "三切控制線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("三切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "四切控制線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("四切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "衛浴排氣管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("衛浴排氣管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "廚具排煙管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("廚具排煙管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "電線管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("電線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "冷水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("冷水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "熱水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("熱水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "排水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("排水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "污水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("污水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "通氣管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("通氣管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "瓦斯管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("瓦斯管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "空調軟管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("空調軟管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "冷煤送入管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("冷煤送入管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' To add a linetype, copy a whole block including the xyz reset, and use the same name in
        ' both the comparison and the Load call. If they differ, for example searching for one
        ' name and loading another that the drawing already has, the Load fails as a duplicate and
        ' the closing message reports a failure.
        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "冷煤回出管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("冷煤回出管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "冰水送入管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("冰水送入管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "冰水回出管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("冰水回出管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "空氣送入管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("空氣送入管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "空氣回出管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("空氣回出管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "空調排水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("空調排水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "消防給水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("消防給水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "自動灑水管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("自動灑水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "火警系統管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("火警系統管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' No block reads anything another block leaves behind except the collection itself. Their
        ' order only changes the order in which loads happen, and removing one block only stops
        ' that one linetype from being checked.
        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "廣播系統管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("廣播系統管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "緊急照明管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("緊急照明管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "排煙吸氣管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("排煙吸氣管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "空氣供給管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("空氣供給管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "資訊線管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("資訊線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "保全線管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("保全線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "視聽線管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("視聽線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "指標線管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("指標線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "招牌線管" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("招牌線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀衛浴管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀衛浴管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀廚具管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀廚具管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀燈具管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀燈具管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀電力管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀電力管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀給水管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀給水管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀空調管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀空調管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀消防管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀消防管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀資訊管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀資訊管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀保全管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀保全管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀視聽管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀視聽管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀指標管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀指標管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀招牌管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("景觀招牌管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "其它管線" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "建築地界" Then
                xyz = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If xyz = "" Then
            ThisDrawing.Linetypes.Load("建築地界", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        xyz = ""
        ' This runs after every block whatever happened in them, because errors are resumed. Err
        ' keeps the last skipped error, so the completion message is shown only when none occurred.
        If Err.Number <> 0 Then
            ' Any single skipped error in the routine is enough to take this branch, whether it
            ' came from a load or from a lookup. The message does not say which linetype failed,
            ' and the ones that did load stay in the drawing.
            MsgBox("部分線型載入失敗，請檢查 acadiso.lin。", MsgBoxStyle.Exclamation, "draleLia室內設計師")
        Else
            ' This branch also covers a drawing that already held every listed linetype, where no
            ' Load ran at all.
            MsgBox("全部線型已載入完成。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If

    End Sub

End Module
