' Each parameterless Sub opens one library drawing from a fixed folder on drive C as a document in
' the running AutoCAD session, reaching the application through ThisDrawing. The subs share no
' state and can be called in any order. Each is a single Documents.Open call whose returned
' Document is discarded. Nothing checks that the file exists and no error is trapped, so a missing
' or unreadable drawing raises the Open error to whatever invoked the sub.
Partial Module idMainEditDCPlan
    ''' <summary>
    ''' Opens the office-equipment drawing. Like every sub here, it needs a current drawing behind
    ''' ThisDrawing, because the application object is reached through it.
    ''' </summary>
    Sub idEditDCPA83()
        ' The full path is a literal repeated in every sub, so moving the library folder means
        ' editing each Open call. The prefix before the underscore, here Q, is part of the file
        ' name and must match the file on disk exactly.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_辦公設備.dwg")
    End Sub
    Sub idEditDCPA84()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_電腦設備.dwg")
    End Sub
    Sub idEditDCPA85()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_活動隔屏.dwg")
    End Sub
    Sub idEditDCPA86()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_辦公傢俱.dwg")
    End Sub
    Sub idEditDCPA87()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_飾品.dwg")
    End Sub
    Sub idEditDCPA88()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_藝品.dwg")
    End Sub
    Sub idEditDCPA89()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_字畫.dwg")
    End Sub
    Sub idEditDCPA90()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_器材.dwg")
    End Sub
    Sub idEditDCPA91()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_電器.dwg")
    End Sub
    Sub idEditDCPA92()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_雜項.dwg")
    End Sub
    ''' <summary>
    ''' From here the A_ prefix begins: flowers, trees, people, animals, cars, signs and patterns,
    ''' one drawing per sub.
    ''' </summary>
    Sub idEditDCPA93()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_花卉.dwg")
    End Sub
    Sub idEditDCPA94()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_樹木.dwg")
    End Sub
    Sub idEditDCPA95()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_人物.dwg")
    End Sub
    Sub idEditDCPA96()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_動物.dwg")
    End Sub
    Sub idEditDCPA97()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_汽車.dwg")
    End Sub
    Sub idEditDCPA98()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_標誌.dwg")
    End Sub
    Sub idEditDCPA99()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_圖案.dwg")
    End Sub
    ''' <summary>
    ''' The numbers in the sub names do not follow file order: idEditDCPA20 and idEditDCPA21 come
    ''' between 100 and 101, so find a sub by its path rather than by its number.
    ''' </summary>
    Sub idEditDCPA100()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_門檻.dwg")
    End Sub
    ''' <summary>
    ''' Opens the 0_ platform drawing. The next sub opens the 0_ steps drawing, and both carry
    ''' numbers far lower than their neighbours.
    ''' </summary>
    Sub idEditDCPA20()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_平台.dwg")
    End Sub
    Sub idEditDCPA21()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_台階.dwg")
    End Sub
    Sub idEditDCPA101()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg")
    End Sub
    Sub idEditDCPA102()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D3_地材外框圖案.dwg")
    End Sub
    Sub idEditDCPA103()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D3_地材細部圖案.dwg")
    End Sub
    ''' <summary>
    ''' The E_ run, through idEditDCPA124, opens bathroom drawings: fixtures, shower partitions,
    ''' cabinets, shelves, equipment, appliances and hardware.
    ''' </summary>
    Sub idEditDCPA111()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_馬桶.dwg")
    End Sub
    Sub idEditDCPA112()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_臉盆.dwg")
    End Sub
    Sub idEditDCPA113()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_浴缸.dwg")
    End Sub
    Sub idEditDCPA114()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_淋浴全高隔間.dwg")
    End Sub
    Sub idEditDCPA115()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_淋浴中高隔間.dwg")
    End Sub
    Sub idEditDCPA116()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴高櫃.dwg")
    End Sub
    Sub idEditDCPA117()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴高吊櫃.dwg")
    End Sub
    Sub idEditDCPA118()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴中吊櫃.dwg")
    End Sub
    Sub idEditDCPA119()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴低吊櫃.dwg")
    End Sub
    Sub idEditDCPA120()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴矮櫃.dwg")
    End Sub
    Sub idEditDCPA121()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴層板.dwg")
    End Sub
    Sub idEditDCPA122()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴設備.dwg")
    End Sub
    Sub idEditDCPA123()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴電器.dwg")
    End Sub
    Sub idEditDCPA124()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴五金.dwg")
    End Sub
    ''' <summary>
    ''' The F_ run repeats the E_ cabinet set for kitchen items, from tall cabinets through
    ''' hardware, ending at idEditDCPA133.
    ''' </summary>
    Sub idEditDCPA125()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具高櫃.dwg")
    End Sub
    Sub idEditDCPA126()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具高吊櫃.dwg")
    End Sub
    Sub idEditDCPA127()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具中吊櫃.dwg")
    End Sub
    Sub idEditDCPA128()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具低吊櫃.dwg")
    End Sub
    Sub idEditDCPA129()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具矮櫃.dwg")
    End Sub
    Sub idEditDCPA130()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具層板.dwg")
    End Sub
    Sub idEditDCPA131()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具設備.dwg")
    End Sub
    Sub idEditDCPA132()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具電器.dwg")
    End Sub
    Sub idEditDCPA133()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具五金.dwg")
    End Sub
    ''' <summary>
    ''' The G_ run opens lighting drawings, from wall, desk and floor lamps to concealed fittings
    ''' and plan fixtures.
    ''' </summary>
    Sub idEditDCPA134()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_壁燈.dwg")
    End Sub
    Sub idEditDCPA135()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_檯燈.dwg")
    End Sub
    Sub idEditDCPA136()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_落地燈.dwg")
    End Sub
    Sub idEditDCPA137()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_地板燈.dwg")
    End Sub
    Sub idEditDCPA138()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_庭園燈.dwg")
    End Sub
    Sub idEditDCPA139()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_水底燈.dwg")
    End Sub
    Sub idEditDCPA140()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_隱藏牆燈.dwg")
    End Sub
    Sub idEditDCPA141()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_隱藏地燈.dwg")
    End Sub
    Sub idEditDCPA142()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_平面燈具.dwg")
    End Sub
    ''' <summary>
    ''' The last four subs each open one plan-services drawing under a single-letter prefix, H
    ''' through K: power, water supply, air conditioning and fire protection.
    ''' </summary>
    Sub idEditDCPA143()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_平面電力設備.dwg")
    End Sub
    Sub idEditDCPA144()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_平面給水設備.dwg")
    End Sub
    Sub idEditDCPA145()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_平面空調設備.dwg")
    End Sub
    Sub idEditDCPA146()
        ' The Document returned by Open is dropped here, so a caller that needs the opened drawing
        ' must find it through the Documents collection.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_平面消防設備.dwg")
    End Sub
End Module
