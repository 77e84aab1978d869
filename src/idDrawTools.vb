' Provides four commands for the active AutoCAD document: two draw projection lines at right
' angles to a chosen base line, one builds a legend table of selected block references with their
' counts, and one builds an area table of selected regions. The commands combine the COM interface
' reached through ThisDrawing (picking entities, polar points, adding lines) with the managed
' Editor and Database (selection, point prompts, transactions). Both projection commands draw a
' 10-unit temporary line from each source point along the perpendicular. They intersect it with
' the base line, extended both ways, and then move the line's ends so it finishes on the base
' line. The table commands first collect the selected objects into sorted label strings, then
' parse those strings back into cells inside a transaction nested within the one that read the
' objects. Every command runs under On Error Resume Next, so a failing statement is skipped
' instead of ending the command.
Imports System.Reflection
Imports System.Math
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Colors
Imports System.Text
Module idDrawTools

    ''' <summary>
    ''' These three re-read the active document on every access, as ThisDrawing does.
    ''' </summary>
    Private ReadOnly Property idDocument As Document
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        End Get
    End Property
    Private ReadOnly Property idEditor As Editor
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
        End Get
    End Property
    Private ReadOnly Property idDatabase As Database
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        End Get
    End Property

    ''' <summary>
    ''' Gives the COM document that the projection commands use for GetEntity, GetString, PolarPoint
    ''' and ModelSpace.AddLine; the table commands use the managed Editor and Database instead.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    '---- 開始定義方法程式 ----'

    '###############################################################################################
    '----- 投影線自動延伸到與基準線（polyline、line、arc、circle、ellipse、point）相交的地方
    Public Sub idDrawProjection()
        ' Draws one projection line per picked point, each at right angles to a chosen base line
        ' and ending on it, until a point prompt returns anything but OK. Errors do not halt the
        ' command, so a failed pick is detected through Err.Number below.
        On Error Resume Next

        Dim acadOb1 As AcadEntity
        Dim acadOb2 As AcadLine
        Dim acadOb3 As AcadLine
        ' varInter holds whichever array PolarPoint or IntersectWith returned last; only its first
        ' two elements are read.
        Dim varInter As Object
        Dim point0(2) As Double
        Dim point1(2) As Double
        Dim dblAngle As Double
        ' varLength stays Object so the same answer can be compared with "" and also multiplied as
        ' a number through late binding.
        Dim varLength As Object

        '(1) 選擇投影【基準線】
        Dim sPickStatus
        ' Repeats until an AcadLine is picked or the user cancels.
        Do
            acadOb1 = Nothing
            sPickStatus = Nothing
            ThisDrawing.Utility.GetEntity(acadOb1, sPickStatus, vbCrLf & "請選擇投影【基準線】:")
            ' GetEntity raises an error on a missed pick or a cancel, which shows up here as a
            ' nonzero Err.Number; it is cleared so the next pass starts clean.
            If Err.Number Then
                Err.Clear()
                ' vbYesNo plus vbOKCancel is 4 + 1 = 5, the Retry/Cancel button set, so Retry goes
                ' round the loop again and only Cancel leaves the command.
                If MsgBox("請選擇正確的投影【基準線】！", vbCritical + vbYesNo + vbOKCancel, "draleLia室內設計師") = vbCancel Then Exit Sub
            ElseIf TypeOf (acadOb1) Is AcadLine Then
                acadOb2 = acadOb1
                ' The projection direction is the base line's angle turned a quarter turn
                ' counterclockwise; e.g. a base line drawn left to right has angle 0, so
                ' projections run at π/2, straight up.
                dblAngle = acadOb2.Angle + Math.PI / 2
                ' Passing 0 disallows spaces, so pressing space ends the input. An empty answer
                ' means each projection starts at its source point, while a number fixes the
                ' length measured out from the base line.
                varLength = ThisDrawing.Utility.GetString(0, vbCrLf & "請輸入投影線長度（不設投影線長度請輸入空白鍵）：")
                ' Any non-empty answer that is not numeric ends the command before any point is
                ' asked for.
                If varLength <> "" AndAlso Not IsNumeric(varLength) Then MsgBox("投影線長度必須是數字！", vbCritical, "draleLia室內設計師") : Exit Sub
                Exit Do
            Else
                If MsgBox("請選擇正確的投影【基準線】！", vbCritical + vbYesNo + vbOKCancel, "draleLia室內設計師") = vbCancel Then Exit Sub
            End If
        Loop

        '(2) 以滑鼠點選要投影的點
        Dim pPtOptsI As PromptPointOptions = New PromptPointOptions("請選取投影點（按 ESC鍵 結束指令）")
        Dim pPtResI As PromptPointResult
        Do
            ' ESC, or any other non-OK result, leaves the loop and so ends the command.
            pPtResI = idEditor.GetPoint(pPtOptsI)
            If pPtResI.Status = PromptStatus.OK Then
                idEditor.WriteMessage(vbCrLf & "你選取的投影點" & pPtResI.Value.ToString() & ChrW(&H3000))
                Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                    ' Only X and Y are copied; the third element is never set and stays 0, so
                    ' projections lie in the XY plane.
                    Point0(0) = pPtResI.Value.Coordinate(0)
                    Point0(1) = pPtResI.Value.Coordinate(1)
                    ' A 10-unit stub from the picked point along the projection direction supplies
                    ' a line to intersect; its length does not matter because both objects are
                    ' extended in the intersection.
                    varInter = ThisDrawing.Utility.PolarPoint(Point0, dblAngle, 10)
                    Point1(0) = varInter(0)
                    Point1(1) = varInter(1)

                    acadOb3 = ThisDrawing.ModelSpace.AddLine(Point0, Point1)
                    ' acExtendBoth treats the base line and the stub as infinite lines, so the
                    ' foot of the perpendicular is found even when the point lies beyond the base
                    ' line's ends. Example: base (0,0)-(100,0), pick (30,50), stub
                    ' (30,50)-(30,60), intersection (30,0).
                    varInter = acadOb2.IntersectWith(acadOb3, AcExtendOption.acExtendBoth)
                    ' With a length L the start moves to the intersection plus L along the
                    ' projection direction; in the example, L = 20 gives (30,20)-(30,0). The side
                    ' is fixed by the direction, not by the side the picked point was on.
                    If varLength <> "" Then
                        Point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                        Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                        acadOb3.StartPoint = Point0
                        Point1(0) = varInter(0) : Point1(1) = varInter(1)
                        acadOb3.EndPoint = Point1
                        acadOb3.Update()
                    Else
                        ' Without a length only the end moves, so the line runs from the picked
                        ' point to the base line, (30,50)-(30,0) in the example.
                        Point1(0) = varInter(0) : Point1(1) = varInter(1)
                        acadOb3.EndPoint = Point1
                        acadOb3.Update()
                    End If
                    p2Trans.Commit()
                End Using
            Else
                Exit Do
            End If
        Loop

    End Sub
    '###############################################################################################
    '----- 選取的投影線自動延伸到與基準線（polyline、line、arc、circle、ellipse、point）相交的地方
    Public Sub idDrawProjectionSelection()
        ' Uses the same base-line prompt as idDrawProjection, but takes its source points from one
        ' selection of six entity types. Each type is handled in its own transaction pass over the
        ' whole selection, and each source point gets a projection built as in idDrawProjection.
        On Error Resume Next

        Dim acadOb1 As AcadEntity
        Dim acadOb2 As AcadLine
        Dim acadOb3 As AcadLine
        Dim varInter As Object
        Dim point0(2) As Double
        Dim point1(2) As Double
        Dim dblAngle As Double
        Dim varLength As Object

        '(1) 選擇投影【基準線】
        Dim sPickStatus
        Do
            acadOb1 = Nothing
            sPickStatus = Nothing
            ThisDrawing.Utility.GetEntity(acadOb1, sPickStatus, vbCrLf & "請選擇投影【基準線】:")
            If Err.Number Then
                Err.Clear()
                If MsgBox("請選擇正確的投影【基準線】！", vbCritical + vbYesNo + vbOKCancel, "draleLia室內設計師") = vbCancel Then Exit Sub
            ElseIf TypeOf (acadOb1) Is AcadLine Then
                acadOb2 = acadOb1
                dblAngle = acadOb2.Angle + Math.PI / 2
                ' The single length answer applies to every projection drawn from the selection.
                varLength = ThisDrawing.Utility.GetString(0, vbCrLf & "請輸入投影線長度（不設投影線長度請輸入空白鍵）：")
                If varLength <> "" AndAlso Not IsNumeric(varLength) Then MsgBox("投影線長度必須是數字！", vbCritical, "draleLia室內設計師") : Exit Sub
                Exit Do
            Else
                If MsgBox("請選擇正確的投影【基準線】！", vbCritical + vbYesNo + vbOKCancel, "draleLia室內設計師") = vbCancel Then Exit Sub
            End If
        Loop

        '(2) 選取要投影的圖素
        Dim oFTypes(7) As TypedValue
        ' The <or … or> pair makes the filter accept an entity matching any one of the six listed
        ' DXF names.
        oFTypes.SetValue(New TypedValue(DxfCode.Operator, "<or"), 0)
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "LWPolyLine"), 1)
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "Line"), 2)
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "Arc"), 3)
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "Circle"), 4)
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "Ellipse"), 5)
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "Point"), 6)
        oFTypes.SetValue(New TypedValue(DxfCode.Operator, "or>"), 7)
        Dim selFilter As SelectionFilter = New SelectionFilter(oFTypes)
        Dim selOptions As PromptSelectionOptions = New PromptSelectionOptions()
        selOptions.MessageForAdding = "請選取圖面上要投影的圖元 "

        ' Only one selection is made; all six passes below read the same id list.
        Dim selRes As PromptSelectionResult = idEditor.GetSelection(selOptions, selFilter)

        '(3)
        Dim sset As SelectionSet = selRes.Value
        ' The ids are read before the status check. If the selection failed, Value is Nothing, the
        ' error from this call is passed over, and the Else branch below reports that nothing was
        ' selected.
        Dim aobjIds As ObjectId() = sset.GetObjectIds()
        If selRes.Status = PromptStatus.OK Then

            ' (3.A) 【聚合線】投影
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                ' Each pass walks every selected id but handles only ids whose runtime class name
                ' matches exactly, so each entity is projected in one pass.
                For Each objId As ObjectId In aobjIds
                    If objId.ObjectClass.Name = "AcDbPolyline" Then
                        Dim aPline As Polyline = p2Trans.GetObject(objId, OpenMode.ForRead)
                        ' The COM Coordinates of a lightweight polyline are a flat array holding X
                        ' and Y for each vertex in turn.
                        Dim coords As Object = aPline.AcadObject.Coordinates
                        Dim px, py As Double

                        ' For n vertices the array holds 2n values with UBound 2n − 1, so i runs
                        ' from 0 to n − 1; e.g. 3 vertices give six values and i = 0, 1, 2, one
                        ' projection per vertex. Only vertices are projected.
                        For i As Double = LBound(coords) To (UBound(coords) - 1) / 2
                            px = coords(i * 2) : py = coords(i * 2 + 1)
                            ' The CStr results turn back into Double on assignment because the
                            ' point arrays are typed Double.
                            point0(0) = CStr(px) : point0(1) = CStr(py)
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            point1(0) = varInter(0) : point1(1) = varInter(1)
                            Dim pLine = ThisDrawing.ModelSpace.AddLine(point0, point1)
                            varInter = acadOb2.IntersectWith(pLine, AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = point0
                                point1(0) = varInter(0) : point1(1) = varInter(1)
                                pLine.EndPoint = point1
                                pLine.Update()
                            Else
                                point1(0) = varInter(0) : point1(1) = varInter(1)
                                pLine.EndPoint = point1
                                pLine.Update()
                            End If
                        Next
                    End If
                Next

                p2Trans.Commit()
            End Using

            ' (3.B) 【線】投影
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                    For Each objId As ObjectId In aobjIds
                        If objId.ObjectClass.Name = "AcDbLine" Then
                            Dim aLine As Line = p2Trans.GetObject(objId, OpenMode.ForRead)
                            ' Both endpoints are projected, so every selected line yields two
                            ' projection lines.
                            Dim startPt As Object = aLine.StartPoint, endPt As Object = aLine.EndPoint

                            point0(0) = startPt(0) : point0(1) = startPt(1)
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            Dim pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = point0
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If

                            ' All elements written for the start-point projection are overwritten
                            ' here, so nothing from it carries into the end-point projection.
                            point0(0) = endPt(0) : point0(1) = endPt(1)
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = point0
                                Point1(0) = varInter(0)
                                Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If

                        End If
                    Next

                    p2Trans.Commit()
                End Using

            ' (3.C) 【弧】投影
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                    For Each objId As ObjectId In aobjIds
                        If objId.ObjectClass.Name = "AcDbArc" Then
                            Dim anArc As Arc = p2Trans.GetObject(objId, OpenMode.ForRead)
                            ' For an arc only its two endpoints are projected, not the points of
                            ' the curve between them.
                            Dim startPt As Object = anArc.StartPoint, endPt As Object = anArc.EndPoint

                            point0(0) = startPt(0) : point0(1) = startPt(1)
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            Dim pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = point0
                                Point1(0) = varInter(0)
                                Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If

                            point0(0) = endPt(0) : point0(1) = endPt(1)
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                Point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = Point0
                                Point1(0) = varInter(0)
                                Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If

                        End If

                    Next

                    P2Trans.Commit()
                End Using

            ' (3.D) 【圓】投影
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                    For Each objId As ObjectId In aobjIds
                        If objId.ObjectClass.Name = "AcDbCircle" Then
                            Dim aCircle As Circle = p2Trans.GetObject(objId, OpenMode.ForRead)
                            ' center stays Object so its X and Y are read by index through late
                            ' binding, as with the line and arc endpoints.
                            Dim center As Object = aCircle.Center, rad As Double = aCircle.Radius

                            ' (sin a, −cos a) is the unit vector along the base line, so these two
                            ' points are the circle's extremes along it and their projections are
                            ' tangent to the circle. Example: horizontal base, a = π/2, center
                            ' (0,0), radius 5: points (5,0) and (−5,0).
                            point0(0) = center(0) + (rad * Math.Sin(dblAngle)) : point0(1) = center(1) - (rad * Math.Cos(dblAngle))
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            Dim cLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(cLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                Point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                cLine.StartPoint = Point0
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                cLine.EndPoint = Point1
                                cLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                cLine.EndPoint = Point1
                                cLine.Update()
                            End If

                            point0(0) = center(0) - (rad * Math.Sin(dblAngle)) : point0(1) = center(1) + (rad * Math.Cos(dblAngle))
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            cLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(cLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                cLine.StartPoint = point0
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                cLine.EndPoint = Point1
                                cLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                cLine.EndPoint = Point1
                                cLine.Update()
                            End If

                        End If

                    Next

                    p2Trans.Commit()
                End Using

            ' (3.E) 【橢圓】投影
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                    For Each objId As ObjectId In aobjIds
                        If objId.ObjectClass.Name = "AcDbEllipse" Then
                            Dim anEllipse As Ellipse = p2Trans.GetObject(objId, OpenMode.ForRead)
                            Dim center As Object = anEllipse.Center

                            ' The two extremes of the ellipse along the base line direction, taken
                            ' from its major and minor axis vectors.
                            Dim mjAxis As Vector3d = anEllipse.MajorAxis, mnAxis As Vector3d = anEllipse.MinorAxis
                            ' A point at parameter t is center + major·cos t + minor·sin t. Along
                            ' d = (sin a, −cos a) its offset is (major·d)cos t + (minor·d)sin t,
                            ' which is largest at t = Atan2(minor·d, major·d). Example: major
                            ' (40,0), minor (0,20), horizontal base: d = (1,0), t = 0.
                            Dim tExt As Double = Math.Atan2(mnAxis.X * Math.Sin(dblAngle) - mnAxis.Y * Math.Cos(dblAngle), mjAxis.X * Math.Sin(dblAngle) - mjAxis.Y * Math.Cos(dblAngle))
                            ' In that example the offset is (40,0), so the first projection starts
                            ' from center + (40,0).
                            Dim offX As Double = mjAxis.X * Math.Cos(tExt) + mnAxis.X * Math.Sin(tExt), offY As Double = mjAxis.Y * Math.Cos(tExt) + mnAxis.Y * Math.Sin(tExt)
                            point0(0) = center(0) + offX : point0(1) = center(1) + offY
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            Dim pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = Point0
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If

                            ' Negating the offset gives the opposite extreme, center − (40,0) in
                            ' the example.
                            point0(0) = center(0) - offX : point0(1) = center(1) - offY
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = point0
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If
                        End If

                    Next

                P2Trans.Commit()
                End Using

            ' (3.F) 【點】投影
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                    For Each objId As ObjectId In aobjIds
                        If objId.ObjectClass.Name = "AcDbPoint" Then
                            Dim aPoint As DBPoint = p2Trans.GetObject(objId, OpenMode.ForRead)
                            ' The point's position is read through its COM Coordinates, X and Y
                            ' first.
                            Dim coords As Object = aPoint.AcadObject.Coordinates

                            point0(0) = coords(0) : point0(1) = coords(1)
                            varInter = ThisDrawing.Utility.PolarPoint(point0, dblAngle, 10)
                            Point1(0) = varInter(0) : Point1(1) = varInter(1)
                            Dim pLine = ThisDrawing.ModelSpace.AddLine(point0, Point1)
                            varInter = acadOb2.IntersectWith(pLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)
                            If varLength <> "" Then
                                point0(0) = varInter(0) + Math.Cos(dblAngle) * varLength
                                Point0(1) = varInter(1) + Math.Sin(dblAngle) * varLength
                                pLine.StartPoint = point0
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            Else
                                Point1(0) = varInter(0) : Point1(1) = varInter(1)
                                pLine.EndPoint = Point1
                                pLine.Update()
                            End If
                        End If
                    Next

                    p2Trans.Commit()
                End Using
            GC.Collect()
        Else
            ' Reached for any selection status other than OK, such as a cancelled prompt.
            MsgBox("沒有選取到任何可供投影的【聚合線、線、弧、圓、橢圓、點】。", vbInformation, "draleLia室內設計師")
        End If

    End Sub

    '###############################################################################################
    '----- 自動依照圖面上所使用的【圖塊】，繪製圖例說明
    Public Sub idTableBlockIcon()
        ' Builds a legend table of the selected block references. References are keyed by block
        ' name and layer, identical keys are counted, and each distinct key becomes one row with
        ' an icon cell, the name and the count. The table is placed at a picked point in model
        ' space.
        On Error Resume Next

        ' A drawing's block table always holds the model space and paper space records, so a count
        ' of 2 is taken to mean that no other block definitions exist.
        If ThisDrawing.Blocks.Count = 2 Then
            MsgBox("圖面中沒有任何【圖塊】。", vbInformation, "draleLia室內設計師")
        Else
            '(1) 選取要建立圖例說明的【圖塊】
            Dim oFTypes(0) As TypedValue
            oFTypes.SetValue(New TypedValue(DxfCode.Start, "INSERT"), 0)
            Dim selFilter As SelectionFilter = New SelectionFilter(oFTypes)
            Dim selOptions As PromptSelectionOptions = New PromptSelectionOptions()
            selOptions.MessageForAdding = "請選取圖面上要建立圖例說明的圖塊"

            Dim selRes As PromptSelectionResult = idEditor.GetSelection(selOptions, selFilter)

            Dim sset As SelectionSet = selRes.Value

            '(2) 將選取的【圖塊】名稱、圖層組成字串存入陣列
            If selRes.Status = PromptStatus.OK Then
                Dim Ti, TiPtr, Tj, Tk As Integer
                Dim TjcountPtr As Object
                ' All five arrays start empty, with upper bound −1, and grow by ReDim Preserve one
                ' slot at a time.
                Dim Tempstr = New String(-1) {}
                Dim BL_CompoNote = New String(-1) {}
                Dim BL_Layer = New String(-1) {}
                Dim BL_CompoBlock = New String(-1) {}
                Dim TiConfirm = New String(-1) {}
                Ti = 0
                Dim aobjIds As ObjectId() = sset.GetObjectIds()

                Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()
                    '（2.A）將選取的【圖塊】名稱加上「<」加所在圖層組成字串存入陣列
                    For Each objId As ObjectId In aobjIds
                        ' Only objects whose runtime class is exactly AcDbBlockReference are
                        ' collected; other classes that pass the INSERT filter are skipped.
                        If objId.ObjectClass.Name = "AcDbBlockReference" Then
                            Dim acadOb As BlockReference = p2Trans.GetObject(objId, OpenMode.ForRead)
                            Dim blkName As String = acadOb.Name
                            ' A dynamic block reference can point at an anonymous variant, so the
                            ' name is taken from its dynamic definition, and all references of one
                            ' dynamic block on one layer count together whatever their state.
                            If acadOb.IsDynamicBlock Then blkName = CType(p2Trans.GetObject(acadOb.DynamicBlockTableRecord, OpenMode.ForRead), BlockTableRecord).Name
                            ReDim Preserve Tempstr(Ti)
                            ' Tempstr keeps the keys in selection order to drive the count, and
                            ' BL_CompoNote is a second copy that the count consumes.
                            Tempstr(Ti) = blkName & "<" & acadOb.Layer
                            ReDim Preserve BL_CompoNote(Ti)
                            BL_CompoNote(Ti) = blkName & "<" & acadOb.Layer
                            ReDim Preserve BL_Layer(Ti)
                            BL_Layer(Ti) = acadOb.Layer
                            Ti = Ti + 1
                        End If
                    Next
                    '（2.B）統計各相同名稱、圖層的【圖塊】數量
                    TiPtr = 0 : Tj = 0
                    ' BL_CompoBlock and TiConfirm run in parallel: slot Tj holds a key and how
                    ' many selected references share it.
                    ReDim Preserve BL_CompoBlock(Tj)
                    ReDim Preserve TiConfirm(Tj)
                    TiConfirm(0) = 0
                    ' Each key in turn is compared with every remaining copy, and matches are
                    ' counted into slot Tj. Example: keys A<L, B<L, A<L give slot 0 = A<L with 2
                    ' and slot 1 = B<L with 1. Slot 2 stays empty because the third key's copies
                    ' were already consumed, and a trailing empty slot 3 follows.
                    For Ti = LBound(Tempstr) To UBound(Tempstr)
                        TjcountPtr = Tempstr(TiPtr)
                        For Tk = LBound(BL_CompoNote) To UBound(BL_CompoNote)
                            If TjcountPtr = BL_CompoNote(Tk) Then
                                BL_CompoBlock(Tj) = TjcountPtr
                                TiConfirm(Tj) = TiConfirm(Tj) + 1
                                ' A counted entry is overwritten with 0 so it cannot match again.
                                ' Real keys always contain "<", so this value never equals a key.
                                BL_CompoNote(Tk) = 0
                            End If
                        Next
                        Tj = Tj + 1
                        TiPtr = TiPtr + 1
                        ReDim Preserve BL_CompoBlock(Tj)
                        ReDim Preserve TiConfirm(Tj)
                        TiConfirm(Tj) = 0
                    Next
                    '（2.C）將各不同名稱的圖塊存入陣列
                    Dim BLstyle() As String = Nothing
                    ' Ti3 is the next free BLstyle index; Ti2 advances in step with Ti.
                    Dim Ti1 As Integer = 1, Ti2 As Integer = -1, Ti3 As Integer = 0
                    For Ti = LBound(BL_CompoBlock) To UBound(BL_CompoBlock)
                        Ti2 = Ti2 + 1
                        ' Only filled slots become labels, e.g. "Chair<Furniture〔3〕". Slots left
                        ' empty by repeated keys are skipped here, and so is the trailing slot
                        ' added after the last key.
                        If BL_CompoBlock(Ti2) <> "" Then
                            ReDim Preserve BLstyle(Ti3)
                            BLstyle(Ti3) = BL_CompoBlock(Ti2) & "〔" & TiConfirm(Ti2) & "〕"
                            Ti3 = Ti3 + 1
                            Ti1 = Ti1 + 1
                        End If
                    Next
                    ' Labels are sorted as whole strings, so row order follows the block name
                    ' first, then the layer and count text.
                    Array.Sort(BLstyle)

                    ' (3) 將圖例說明繪成表格
                    Dim BTotal As Integer
                    ' One data row per distinct label.
                    BTotal = BLstyle.Length
                    Dim Ppoint As PromptPointResult
                    Ppoint = idEditor.GetPoint(vbLf & "請點選表格插入點")
                    If Ppoint.Status = PromptStatus.OK Then

                        ' (3.A) 設定、插入表格
                        Using p3Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                            ' This transaction is nested inside p2Trans, so the table it adds
                            ' becomes permanent only once p2Trans is also committed.
                            Dim bt2 = TryCast(p3Trans.GetObject(idDatabase.BlockTableId, OpenMode.ForRead), BlockTable)
                            Dim btr2 = TryCast(p3Trans.GetObject(bt2(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                            Dim TStyleTb = TryCast(p3Trans.GetObject(idDatabase.TextStyleTableId, OpenMode.ForRead), TextStyleTable)
                            ' The table exists only in memory until AppendEntity adds it to model
                            ' space below.
                            Using aTable As Table = New Table()
                                aTable.TableStyle = idDatabase.Tablestyle
                                aTable.Position = Ppoint.Value
                                ' A title row, a header row, then BTotal data rows; e.g. two
                                ' labels give a 4 × 5 table.
                                aTable.SetSize(BTotal + 2, 5)
                                aTable.SetRowHeight(50)
                                aTable.SetColumnWidth(120)
                                ' The title goes in cell (0,0) and the column headers in row 1.
                                aTable.Cells(0, 0).TextString = "設 備 圖 例 說 明"
                                aTable.Cells(0, 0).TextHeight = 15
                                aTable.Cells(0, 0).Alignment = CellAlignment.MiddleCenter
                                aTable.Cells(0, 0).TextStyleId = TStyleTb.Item("Standard")
                                aTable.Cells(1, 0).TextString = "序號"
                                aTable.Cells(1, 1).TextString = "設備圖示"
                                aTable.Cells(1, 2).TextString = "設備名稱"
                                aTable.Cells(1, 3).TextString = "數量"
                                aTable.Cells(1, 4).TextString = "備註"
                                For Ti = 0 To 4
                                    aTable.Cells(1, Ti).TextHeight = 12
                                    aTable.Cells(1, Ti).Alignment = CellAlignment.MiddleCenter
                                    aTable.Cells(1, Ti).TextStyleId = TStyleTb.Item("Standard")
                                Next
                                ' Ti1 is the table row, starting at 2 below the title and header.
                                ' The serial number written is Ti1 − 1, so the first data row is
                                ' numbered 1.
                                Ti1 = 2 : Ti2 = 0
                                For Ti = LBound(BLstyle) To UBound(BLstyle)
                                    ' (3.B) 依序將各不同名稱及數量的圖塊填入表格內
                                    aTable.Cells(Ti1, 0).TextString = Ti1 - 1
                                    ' The block name is everything before the first "<" in the
                                    ' label. It is looked up in the block table so the cell shows
                                    ' that block's icon.
                                    aTable.Cells(Ti1, 1).BlockTableRecordId = bt2.Item(Left(BLstyle(Ti), InStr(BLstyle(Ti), "<") - 1))
                                    ' The same name slice as the icon cell, written as text.
                                    aTable.Cells(Ti1, 2).TextString = Left(BLstyle(Ti), InStr(BLstyle(Ti), "<") - 1)
                                    ' The count is the text from the first 〔 onward with both
                                    ' bracket characters trimmed, e.g. 〔12〕 gives 12.
                                    aTable.Cells(Ti1, 3).TextString = Mid(BLstyle(Ti), InStr(BLstyle(Ti), "〔")).Trim("〔", "〕")
                                    aTable.Cells(Ti1, 4).TextString = ""
                                    For Tk = 0 To 4
                                        aTable.Cells(Ti1, Tk).TextHeight = 12
                                        aTable.Cells(Ti1, Tk).Alignment = CellAlignment.MiddleCenter
                                        aTable.Cells(Ti1, Tk).TextStyleId = TStyleTb.Item("Standard")
                                    Next
                                    Ti1 = Ti1 + 1
                                Next
                                ' Layout is generated once all cells are filled and before the
                                ' table is added to model space.
                                aTable.GenerateLayout()

                                ' AddNewlyCreatedDBObject registers the new table with the
                                ' transaction so its commit or abort applies to it.
                                btr2.AppendEntity(aTable)
                                p3Trans.AddNewlyCreatedDBObject(aTable, True)
                            End Using
                            p3Trans.Commit()
                        End Using

                        idEditor.WriteMessage("表格建立完成。")
                    End If
                    ' The outer commit runs whether or not a table was placed; the nested commit
                    ' above takes effect only through it.
                    p2Trans.Commit()
                End Using
                GC.Collect()
            Else
                ' Reached for any selection status other than OK.
                MsgBox("沒有選取到任何【圖塊】。", vbInformation, "draleLia室內設計師")
                idEditor.WriteMessage("無建立表格。")
            End If
        End If

    End Sub

    '###############################################################################################
    '----- 自動依照圖面上所使用的【面域】，繪製面積表格
    Public Sub idTableRegionArea()
        ' Builds an area table of the selected regions. Each region becomes one row, numbered and
        ' named from its layer name, with its area divided by two fixed factors for the two area
        ' columns. Rows are placed in sorted order at a picked point in model space.
        On Error Resume Next

        '(1) 選取要建立面積表格的【面域】
        Dim oFTypes(0) As TypedValue
        oFTypes.SetValue(New TypedValue(DxfCode.Start, "ReGion"), 0)
        Dim selFilter As SelectionFilter = New SelectionFilter(oFTypes)
        Dim selOptions As PromptSelectionOptions = New PromptSelectionOptions()
        selOptions.MessageForAdding = "請選取圖面上要建立面積表格的【面域】"

        Dim selRes As PromptSelectionResult = idEditor.GetSelection(selOptions, selFilter)

        Dim sset As SelectionSet = selRes.Value

        '(2) 將選取的【面域】面積大小及所在圖層存入陣列
        If selRes.Status = PromptStatus.OK Then
            Dim Ti As Integer = 0
            Dim Tempstr As String() = New String(-1) {}
            Dim aobjIds As ObjectId() = sset.GetObjectIds()

            ' (2.A) 將選取的【面域】面積大小及所在圖層存入陣列
            Using p2Trans As Transaction = idDatabase.TransactionManager.StartTransaction()
                For Each objId As ObjectId In aobjIds
                    ' Uses the same exact class-name test as the block legend.
                    If objId.ObjectClass.Name = "AcDbRegion" Then
                        Dim acadOb As Region = p2Trans.GetObject(objId, OpenMode.ForRead)
                        ReDim Preserve Tempstr(Ti)
                        ' The key is the layer name from its fifth character on, then @ and the
                        ' area; e.g. layer abcd01-Hall with area 648000 gives 01-Hall@648000.
                        Tempstr(Ti) = Mid(acadOb.Layer, 5) & "@" & acadOb.Area
                        Ti = Ti + 1
                    End If
                Next
                '（2.B）依序排列存入的字串
                Array.Sort(Tempstr)

                ' (3) 將【面域】面積大小繪成表格
                Dim BTotal As Integer
                ' The keys were sorted as strings, so rows follow the layer text character by
                ' character; e.g. 10-A comes before 2-B.
                BTotal = Tempstr.Length
                Dim Ppoint As PromptPointResult
                Ppoint = idEditor.GetPoint(vbLf & "請點選表格插入點")
                If Ppoint.Status = PromptStatus.OK Then

                    ' (3.A) 設定、插入表格
                    Using p3Trans As Transaction = idDatabase.TransactionManager.StartTransaction()

                        ' Nested in p2Trans, so the table is kept only once p2Trans is committed
                        ' too.
                        Dim bt2 = TryCast(p3Trans.GetObject(idDatabase.BlockTableId, OpenMode.ForRead), BlockTable)
                        Dim btr2 = TryCast(p3Trans.GetObject(bt2(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                        Dim TStyleTb = TryCast(p3Trans.GetObject(idDatabase.TextStyleTableId, OpenMode.ForRead), TextStyleTable)

                        Using aTable As Table = New Table()
                            aTable.TableStyle = idDatabase.Tablestyle
                            aTable.Position = Ppoint.Value
                            ' A title row, a header row, then one row per selected region.
                            aTable.SetSize(BTotal + 2, 5)
                            aTable.SetRowHeight(50)
                            aTable.SetColumnWidth(120)
                            aTable.Cells(0, 0).TextString = "平 面 區 域 面 積 說 明"
                            aTable.Cells(0, 0).TextHeight = 15
                            aTable.Cells(0, 0).TextStyleId = TStyleTb.Item("Standard")
                            aTable.Cells(0, 0).Alignment = CellAlignment.MiddleCenter
                            aTable.Cells(1, 0).TextString = "區域編號"
                            aTable.Cells(1, 1).TextString = "區域名稱"
                            aTable.Cells(1, 2).TextString = "面積（坪）"
                            aTable.Cells(1, 3).TextString = "面積（公尺）"
                            aTable.Cells(1, 4).TextString = "備註"

                            For Ti = 0 To 4
                                aTable.Cells(1, Ti).TextHeight = 12
                                aTable.Cells(1, Ti).TextStyleId = TStyleTb.Item("Standard")
                                aTable.Cells(1, Ti).Alignment = CellAlignment.MiddleCenter
                            Next

                            Dim tstring1 As String, tstring0 As String

                            Dim Ti0 As Integer = 0
                            Dim Ti1 As Integer = 2
                            Dim Ti2 As Integer = 0
                            For Ti0 = LBound(Tempstr) To UBound(Tempstr)
                                tstring1 = Tempstr(Ti0)
                                ' tstring0 is the layer part before @, e.g. 01-Hall. The next two
                                ' cells split it at its first -, giving 01 as the number and Hall
                                ' as the name.
                                tstring0 = Left(tstring1, InStr(tstring1, "@") - 1)

                                ' (3.B) 依序將各【面域】面積大小填入表格內
                                aTable.Cells(Ti1, 0).TextString = Left(tstring0, InStr(tstring0, "-") - 1)
                                aTable.Cells(Ti1, 1).TextString = Mid(tstring0, InStr(tstring0, "-") + 1)
                                ' The area text after @ is parsed back and divided by 32400;
                                ' 648000 gives 20.00. TriState.True keeps the leading zero on
                                ' values below 1, e.g. 0.50.
                                aTable.Cells(Ti1, 2).TextString = FormatNumber(CDbl(Mid(tstring1, InStr(tstring1, "@") + 1)) / 32400, 2, TriState.True)
                                ' The same area divided by 10000; 648000 gives 64.80.
                                aTable.Cells(Ti1, 3).TextString = FormatNumber(CDbl(Mid(tstring1, InStr(tstring1, "@") + 1)) / 10000, 2, TriState.True)
                                aTable.Cells(Ti1, 4).TextString = ""
                                For Ti = 0 To 4
                                    aTable.Cells(Ti1, Ti).TextHeight = 12
                                    aTable.Cells(Ti1, Ti).TextStyleId = TStyleTb.Item("Standard")
                                    aTable.Cells(Ti1, Ti).Alignment = CellAlignment.MiddleCenter
                                Next
                                Ti1 = Ti1 + 1
                            Next
                            aTable.GenerateLayout()

                            btr2.AppendEntity(aTable)
                            p3Trans.AddNewlyCreatedDBObject(aTable, True)
                        End Using
                        p3Trans.Commit()
                    End Using

                    idEditor.WriteMessage("表格建立完成。")
                End If
                ' The outer commit, through which the nested table commit above takes effect.
                p2Trans.Commit()
            End Using
            GC.Collect()
        Else
            ' Reached for any selection status other than OK.
            MsgBox("沒有選取到任何【面域】。", vbInformation, "draleLia室內設計師")
            idEditor.WriteMessage("無建立表格。")
        End If

    End Sub

End Module
