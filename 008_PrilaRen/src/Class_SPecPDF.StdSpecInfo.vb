' Builds the common specification-sheet content for one fan product and returns it as a StdSpec
' for the product-specific description routines to extend. StdSpec_GetInfo reads the product
' record, its test records, an optional design point and several class fields holding curve image
' paths. It fills each section in document order as a title plus newline-separated content, and
' chooses text keys by product type, motor type, model-name suffix and application. A late Select
' on the application value can overwrite sections built earlier, so that step must stay after
' them. The method also writes the logo image to disk and queries the database for an identifier
' used in the export mark.
Partial Public Class Class_SPecPDF
    '============================================================
    '	Name:       StdSpec_GetInfo
    '	Purpose:    获取通用的规格书信息，被其他产品的描述函数中调用
    '	In:         FanData - (类型：ProductAllData)风机元件的完整信息
    '	Out:        N/A
    '           Return: (类型: StdSpec)
    '===========================================================

    Public Function StdSpec_GetInfo(FanData As Class_MZProduct.ProductAllData, Optional DPPara As Class_Function.TechParas = Nothing) As StdSpec
        ' Filled by splitting BaseInfo.AirFlow at '@' further down; both are reset to empty before
        ' that split.
        Dim StrAirflow As String, StrPressure As String
        ' Index over FanData.TestInfoData. Each index produces one full block of the performance
        ' table.
        Dim TestData_Line As Integer

        ' Index over the measurement rows of the current test record in the inner loop.
        Dim ii As Integer

        ' The single result object. Every section below writes into it, and the Application Select
        ' near the end may replace some of what was written first.
        Dim StdSpecData As New StdSpec
        ' These six texts are looked up once up front and used only to assemble the Manufacture
        ' block.
        Dim TitleStr_0278 As String, TitleStr_0273 As String, TitleStr_0274 As String, TitleStr_0275 As String, TitleStr_0276 As String, TitleStr_0277 As String

        TitleStr_0278 = LangConv("Class_SPecPDF", "0278")
        TitleStr_0273 = LangConv("Class_SPecPDF", "0273")
        TitleStr_0274 = LangConv("Class_SPecPDF", "0274")
        TitleStr_0275 = LangConv("Class_SPecPDF", "0275")
        TitleStr_0276 = LangConv("Class_SPecPDF", "0276")
        TitleStr_0277 = LangConv("Class_SPecPDF", "0277")

        '生成和logo图片文件
        StdSpecData.Logo = IO.Path.Combine(Application.StartupPath, "temp", "MZlogo.png")
        ' Using disposes the resource image after it is saved, so only the file path outlives this
        ' block.
        Using logoImg As System.Drawing.Image = My.Resources.MZLogo
            logoImg.Save(StdSpecData.Logo)
        End Using
        StdSpecData.Title = LangConv("Class_SPecPDF", "0262")
        ' ModelName and TypeName are a localized label followed by product data. TypeName can gain
        ' an application suffix in the Application Select near the end.
        StdSpecData.ModelName = LangConv("Class_SPecPDF", "0269") & FanData.ProductInfo.BaseInfo.ProductName
        StdSpecData.TypeName = LangConv("Class_SPecPDF", "0270") & FanData.ProductInfo.BaseInfo.Motortype & " " & FanData.ProductInfo.ProductTypeName

        ' The cover text is one string. Each vbLf starts a new line, and the doubled or empty vbLf
        ' pairs create the blank-line spacing between cover groups.
        StdSpecData.Cover = LangConv("Class_SPecPDF", "0470")
        StdSpecData.Cover &= vbLf & vbLf
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0471") & FanData.ProductInfo.BaseInfo.Motortype & " " & FanData.ProductInfo.ProductTypeName
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0473") & FanData.ProductInfo.BaseInfo.ProductName
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0474") & FanData.ProductInfo.BaseInfo.MotorName
        StdSpecData.Cover &= vbLf & vbLf
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0472")
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0475")
        StdSpecData.Cover &= vbLf
        StdSpecData.Cover &= vbLf
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0476")
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0477")
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0478")
        StdSpecData.Cover &= vbLf & vbLf
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0479")
        StdSpecData.Cover &= vbLf & LangConv("Class_SPecPDF", "0480")

        '备用
        StdSpecData.Photo = FanData.ProductInfo.Photo

        ' The first two titles are followed by a blank line and the last four are stacked on
        ' single lines. The whole block is one newline-separated string.
        StdSpecData.Manufacture = TitleStr_0278 & vbLf & vbLf &
                                TitleStr_0273 & vbLf & vbLf &
                                TitleStr_0274 & vbLf &
                                TitleStr_0275 & vbLf &
                                TitleStr_0276 & vbLf &
                                TitleStr_0277
        StdSpecData.Signature = LangConv("Class_SPecPDF", "0446")
        StdSpecData.Intro_Title = LangConv("Class_SPecPDF", "0279")
        Dim StrFanTypeTitle As String
        ' MotorStruct 2 switches the lead-in title key for every product type below. The same flag
        ' also picks the alternate key for types 8 and 9 later on.
        If FanData.ProductInfo.BaseInfo.MotorStruct = 2 Then
            StrFanTypeTitle = LangConv("Class_SPecPDF", "0280A")
        Else
            StrFanTypeTitle = LangConv("Class_SPecPDF", "0280")
        End If
        ' Picks the product description by ProductType. Types 2, 4, 5, 6, 7, 8 and 9 are handled.
        ' Any other value leaves Intro_Content as StdSpec initialized it. Each branch uses the
        ' same prefix: the title followed by the motor type in parentheses.
        If FanData.ProductInfo.BaseInfo.ProductType = 2 Then    '混流风机系统
            StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0281") '产品描述
        ElseIf FanData.ProductInfo.BaseInfo.ProductType = 4 Then   '轴流风机
            StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0282") '产品描述
        ElseIf FanData.ProductInfo.BaseInfo.ProductType = 5 Then
            ' For type 5 this default text is kept unless the wheel type is CB, which swaps in the
            ' 0283A text. The CX branch writes the same text again.
            StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0283") '产品描述
            If FanData.ProductInfo.BaseInfo.Wheeltype = WheelTypeID.CX Then
                StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0283")
            ElseIf FanData.ProductInfo.BaseInfo.Wheeltype = WheelTypeID.CB Then
                StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0283A")
            End If
        ElseIf FanData.ProductInfo.BaseInfo.ProductType = 6 Then
            ' Type 6 is the only branch that joins two text keys after the prefix.
            StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0284") & LangConv("Class_SPecPDF", "0285") '产品描述
        ElseIf FanData.ProductInfo.BaseInfo.ProductType = 7 Then
            ' For type 7 a CX wheel replaces the default text with 0286A. Other wheels keep 0286.
            StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0286") '产品描述
            If FanData.ProductInfo.BaseInfo.Wheeltype = WheelTypeID.CX Then
                StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0286A")
            End If
        ElseIf FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then
            ' Types 8 and 9 share one text, with MotorStruct 2 selecting the A variant.
            If FanData.ProductInfo.BaseInfo.MotorStruct = 2 Then
                StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0287A") '产品描述
            Else
                StdSpecData.Intro_Content = StrFanTypeTitle & "(" & FanData.ProductInfo.BaseInfo.Motortype & ")" & LangConv("Class_SPecPDF", "0287") '产品描述
            End If
        End If
        StdSpecData.Range_Title = LangConv("Class_SPecPDF", "0288")
        StdSpecData.Range_Content = LangConv("Class_SPecPDF", "0289") '产品描述
        StdSpecData.Env_Title = LangConv("Class_SPecPDF", "0290")
        ' The temperature range is built from the two numbers, with '+' forced before the maximum.
        ' For example, min -25 and max 60 give "-25℃~+60℃" after the label. A negative maximum
        ' would print as "+-5℃".
        StdSpecData.Env_Content = LangConv("Class_SPecPDF", "0291") & FanData.ProductInfo.BaseInfo.AmbTempMin & "℃~+" & FanData.ProductInfo.BaseInfo.AmbTempMax & "℃"
        StdSpecData.Env_Content &= vbLf & LangConv("Class_SPecPDF", "0292") '产品描述
        StdSpecData.Env_Content &= vbLf & LangConv("Class_SPecPDF", "0293")
        StdSpecData.Env_Content &= vbLf & LangConv("Class_SPecPDF", "0294")
        StdSpecData.Env_Content &= vbLf & LangConv("Class_SPecPDF", "0295")
        StdSpecData.Approval_Title = LangConv("Class_SPecPDF", "0296")
        Dim StrApprovalNo As String
        ' Only the first approval line depends on product type. The remaining lines are fixed, and
        ' Application 1 later rebuilds this whole block with a different key list.
        If FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then '柜式风机和斜流柜式风机
            StrApprovalNo = LangConv("Class_SPecPDF", "0297") '产品描述
        Else
            StrApprovalNo = LangConv("Class_SPecPDF", "0298") '产品描述
        End If
        StdSpecData.Approval_Content = StrApprovalNo & vbLf & LangConv("Class_SPecPDF", "0299") '产品描述
        StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0300") '产品描述
        StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0300A") '产品描述
        StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0301") '产品描述
        StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0302") '产品描述
        StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0303") '产品描述
        StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0304") '产品描述
        StdSpecData.Tech_Title = LangConv("Class_SPecPDF", "0312")
        ' Each technical line has the form "label:value unit", and lines are joined with vbLf.
        ' Weight is in kg and size is printed as a diameter in mm.
        StdSpecData.Tech_Content = LangConv("Class_SPecPDF", "0313") & ":" & FanData.ProductInfo.BaseInfo.Weight & " kg" '产品描述
        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0314") & ":" & "φ" & FanData.ProductInfo.BaseInfo.ProductSize & " mm" '产品描述
        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0315") & ":" & FanData.ProductInfo.ImpellerMaterialName '产品描述

        ' Types 8 and 9 use another label and the "Rotation_A" name table to turn the rotation ID
        ' into text. All other types use "Rotation_C". Both append the same trailing text 0317.
        If FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then
            StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0316") & ":" & Class_Function.TypeID2Name(FanData.ProductInfo.BaseInfo.Rotation, "Rotation_A") & LangConv("Class_SPecPDF", "0317") '产品描述
        Else
            StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0318") & ":" & Class_Function.TypeID2Name(FanData.ProductInfo.BaseInfo.Rotation, "Rotation_C") & LangConv("Class_SPecPDF", "0317") '产品描述
        End If

        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0319") & ":" & FanData.ProductInfo.BaseInfo.ProtectionLevel '产品描述
        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0320") & ":" & FanData.ProductInfo.BaseInfo.Insulation '产品描述
        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0321") & ":" & LangConv("Class_SPecPDF", "0322") '产品描述
        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0323") & ":" & FanData.ProductInfo.BaseInfo.OperationMode & LangConv("Class_SPecPDF", "0324") '产品描述
        StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0325") & ":" & LangConv("Class_SPecPDF", "0326") '产品描述
        ' An AC motor gets one fixed control line. Every other motor type gets a controller line
        ' chosen by Controler: 1 and 2 have their own text, and any other value, including 0,
        ' falls to 0332.
        If FanData.ProductInfo.BaseInfo.Motortype = "AC" Then
            StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0327") & ":" & LangConv("Class_SPecPDF", "0328") '产品描述
        Else
            If FanData.ProductInfo.BaseInfo.Controler = 1 Then
                StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0329") & ":" & LangConv("Class_SPecPDF", "0330")
            ElseIf FanData.ProductInfo.BaseInfo.Controler = 2 Then
                StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0329") & ":" & LangConv("Class_SPecPDF", "0331")
            Else
                StdSpecData.Tech_Content &= vbLf & LangConv("Class_SPecPDF", "0329") & ":" & LangConv("Class_SPecPDF", "0332")
            End If
        End If

        StdSpecData.Structure_Title = LangConv("Class_SPecPDF", "0333")


        ' Types 8 and 9 start the structure block with blade count and blade type. All other types
        ' start with inlet type and wheel type. The two Ifs share one test, so the pairs stay
        ' consistent.
        If FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then '柜式风机和斜流柜式风机
            StdSpecData.Structure_Content = LangConv("Class_SPecPDF", "0334") & ":" & FanData.ProductInfo.BaseInfo.BladesCount '产品描述
        Else
            StdSpecData.Structure_Content = LangConv("Class_SPecPDF", "0335") & ":" & FanData.ProductInfo.InletTypeName '产品描述
        End If

        If FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then '柜式风机和斜流柜式风机
            StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0336") & ":" & FanData.ProductInfo.BladeTypeName '产品描述
        Else
            StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0337") & ":" & FanData.ProductInfo.WheelTypeName '产品描述
        End If
        If FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then '柜式风机和斜流柜式风机
            ' SquarePlate is tested before RoundNozzle, so a record with both set to 1 is
            ' described as square plate. With neither set, only the mask type name follows the
            ' label.
            If FanData.ProductInfo.BaseInfo.SquarePlate = 1 Then
                StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0338") & ":" & LangConv("Class_SPecPDF", "0339") & " " & FanData.ProductInfo.MaskTypeName '产品描述
            ElseIf FanData.ProductInfo.BaseInfo.RoundNozzle = 1 Then
                StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0338") & ":" & LangConv("Class_SPecPDF", "0340") & " " & FanData.ProductInfo.MaskTypeName '产品描述
            Else
                StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0338") & ": " & FanData.ProductInfo.MaskTypeName '产品描述
            End If
        Else '柜式和斜流柜式无该参数
            ' For non-cabinet types the chassis line depends on type. Type 5 picks a text by the
            ' Chassis flag, type 7 has its own text, and all others use 0345. The optional parts
            ' below are appended to this same line, separated by spaces.
            If FanData.ProductInfo.BaseInfo.ProductType = 5 Then
                If FanData.ProductInfo.BaseInfo.Chassis = 1 Then
                    StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0341") & ":" & LangConv("Class_SPecPDF", "0342") '产品描述
                Else
                    StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0341") & ":" & LangConv("Class_SPecPDF", "0343") '产品描述 
                End If
            ElseIf FanData.ProductInfo.BaseInfo.ProductType = 7 Then
                StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0341") & ":" & LangConv("Class_SPecPDF", "0344") '产品描述
            Else
                StdSpecData.Structure_Content &= vbLf & LangConv("Class_SPecPDF", "0341") & ":" & LangConv("Class_SPecPDF", "0345") '产品描述
            End If
            ' AirCollector, Bracket and Panel are independent flags equal to 1. Any combination
            ' can appear, always in this order.
            If FanData.ProductInfo.BaseInfo.AirCollector = 1 Then
                StdSpecData.Structure_Content &= " " & LangConv("Class_SPecPDF", "0346") '产品描述
            End If
            If FanData.ProductInfo.BaseInfo.Bracket = 1 Then
                StdSpecData.Structure_Content &= " " & LangConv("Class_SPecPDF", "0347") '产品描述
            End If
            If FanData.ProductInfo.BaseInfo.Panel = 1 Then
                StdSpecData.Structure_Content &= " " & LangConv("Class_SPecPDF", "0348") '产品描述
            End If
        End If

        StdSpecData.TechPara_Title = LangConv("Class_SPecPDF", "0349")
        StdSpecData.TechPara_Content = LangConv("Class_SPecPDF", "0350") & ":" & FanData.ProductInfo.PhaseName
        StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0351") & ":" & FanData.ProductInfo.BaseInfo.Frequency & " Hz" '产品描述
        ' The pole count is listed only for AC motors.
        If FanData.ProductInfo.BaseInfo.Motortype = "AC" Then
            StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0352") & ":" & FanData.ProductInfo.BaseInfo.Pole '产品描述
        End If
        ' The voltage unit is VDC only for "DC". AC, EC and any other motor type are printed with
        ' VAC.
        If FanData.ProductInfo.BaseInfo.Motortype = "DC" Then
            StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0353") & ":" & FanData.ProductInfo.BaseInfo.Voltage & " VDC"  '产品描述
        Else
            StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0353") & ":" & FanData.ProductInfo.BaseInfo.Voltage & " VAC"  '产品描述
        End If
        ' Power, current and speed are printed as stored, with units W, A and r/min appended.
        StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0354") & ":" & FanData.ProductInfo.BaseInfo.Power & " W"  '产品描述
        StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0355") & ":" & FanData.ProductInfo.BaseInfo.Current & " A"  '产品描述
        StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0356") & ":" & FanData.ProductInfo.BaseInfo.Speed & " r/min"  '产品描述

        StrAirflow = "" : StrPressure = ""
        ' AirFlow may hold "flow@pressure". IndexOf is zero-based while Mid is one-based. For
        ' example, "3000@150" gives atPos 4, Mid(s,1,4) is "3000" and Mid(s,6) is "150".
        Dim atPos = FanData.ProductInfo.BaseInfo.AirFlow.IndexOf("@")
        ' A missing '@' (-1), or an '@' in the first position (0), keeps the whole string as the
        ' airflow and shows pressure "0". "@150" would therefore print as airflow "@150".
        If atPos <= 0 Then
            StrAirflow = FanData.ProductInfo.BaseInfo.AirFlow
            StrPressure = "0"
        Else
            StrAirflow = Mid(FanData.ProductInfo.BaseInfo.AirFlow, 1, atPos)
            StrPressure = Mid(FanData.ProductInfo.BaseInfo.AirFlow, atPos + 2)
        End If
        ' Written as "label:flow m³/h (pressure label=valuePa)".
        StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0357") & ":" & StrAirflow & " m³/h (" &
                    LangConv("Class_SPecPDF", "0358") & "=" & StrPressure & "Pa)"
        ' The noise value gets " dB(A)" and a fixed trailing remark.
        StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0359") & ":" & FanData.ProductInfo.BaseInfo.Noise & " dB(A)  " &
            LangConv("Class_SPecPDF", "0360")
        ' The ErP line is left out only when the stored text is exactly "N/A". An empty value
        ' still produces a line.
        If FanData.ProductInfo.BaseInfo.ErP <> "N/A" Then
            StdSpecData.TechPara_Content &= vbLf & LangConv("Class_SPecPDF", "0361") & ":" & FanData.ProductInfo.BaseInfo.ErP
        End If
        '20180309 添加设计点信息，如果有设计点信息则添加，否则省略设计点信息标题栏
        If Not IsNothing(DPPara) Then
            StdSpecData.DPPara_Title = LangConv("Class_SPecPDF", "0435")
            StdSpecData.DPPara_Content = LangConv("Class_SPecPDF", "0436") & ":" & DPPara.AirFlow & " m³/h" '产品描述
            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0437") & ":" & DPPara.StPressure & "|" & DPPara.TotalPressure & " Pa" '产品描述

            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0438") & ":" & DPPara.PowerInput & " W"
            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0439") & ":" & DPPara.Current & " A"
            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0440") & ":" & DPPara.Speed & " rpm"

            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0441") & ":" & DPPara.Eff_S & "|" & DPPara.Eff_T & " %"

            ' The sound line is added only when the inlet A-weighted pressure level is positive.
            ' It shows the power level first and the pressure level second.
            If DPPara.Octave_Lp_In.LA > 0 Then
                StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0442") & ":" & DPPara.Octave_Lw_In.LA & "|" & DPPara.Octave_Lp_In.LA & " dBA"
            End If

            ' The SFP class comes from Class_Function.SFPClassConv, and the raw SFP value is
            ' multiplied by 1000 for display. For example, 0.85 prints as "850 Ws/m³".
            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0444") & ":" & Class_Function.SFPClassConv(DPPara.SFP) & "|" & DPPara.SFP * 1000 & " Ws/m³"
            StdSpecData.DPPara_Content &= vbLf & LangConv("Class_SPecPDF", "0445") & ":" & DPPara.CtrlVoltage & " V"
        End If

        StdSpecData.Performance_Title = LangConv("Class_SPecPDF", "0305")
        StdSpecData.Performance_AirFlowPic_Title = LangConv("Class_SPecPDF", "0306")
        ' The three curve image paths come from class fields and are read as they stand. Whatever
        ' they hold when this is called goes into the spec.
        StdSpecData.Performance_AirFlowPic = _m_AirFlowFile
        StdSpecData.Performance_PowerInputPic_Title = LangConv("Class_SPecPDF", "0307")
        StdSpecData.Performance_PowerInputPic = _m_PowerFile
        ' The efficiency chart title follows product type. Types 2 and 6 use 1133, and types 4, 5
        ' and 7 use 1126. Types 8 and 9 use 1126 only when RoundNozzle is 1, otherwise 1133. Any
        ' other type leaves the title unset.
        Select Case FanData.ProductInfo.BaseInfo.ProductType
            Case 2, 6 '混流，防爆
                StdSpecData.Performance_EffPic_Title = LangConv("Form_Curve", "1133")
            Case 4, 5, 7 '轴流
                StdSpecData.Performance_EffPic_Title = LangConv("Form_Curve", "1126")
            Case 8, 9 '柜式和斜流柜式
                If FanData.ProductInfo.BaseInfo.RoundNozzle = 1 Then
                    StdSpecData.Performance_EffPic_Title = LangConv("Form_Curve", "1126")
                Else
                    StdSpecData.Performance_EffPic_Title = LangConv("Form_Curve", "1133")
                End If
        End Select
        StdSpecData.Performance_EffPic = _m_EffFile

        StdSpecData.TestData_Title = LangConv("Class_SPecPDF", "0309")
        '产品风机性能参数表(包括表格表头)
        StdSpecData.TestData_Content = ""
        ' Each test record adds one block. The block holds the test ID and drive line, the
        ' ambient-condition header and values, then the measurement header, the unit row and one
        ' row per measurement, closed by a blank line. Columns are separated with vbTab.
        For TestData_Line = 0 To FanData.TestInfoData.Length - 1
            ' The test ID opens the block's first line. The motor-dependent cell pair below is
            ' appended to the same line.
            StdSpecData.TestData_Content &= LangConv("Class_SPecPDF", "0364") & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.TestID  '实验编号

            '电容或接法
            If FanData.ProductInfo.BaseInfo.Motortype = "AC" Then
                If FanData.ProductInfo.PhaseCount = 1 Then
                    If _m_fandata.TestInfoData(TestData_Line).TestInfo.Capacitor <> 0 Then
                        StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0427") & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.Capacitor & " uF"
                    Else
                        StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0427") & vbTab & "-"
                    End If
                Else
                    If _m_fandata.TestInfoData(TestData_Line).TestInfo.Connection <> "N/A" Then
                        StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0428") & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.Connection
                    Else
                        StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0428") & vbTab & "-"
                    End If
                End If
            ElseIf FanData.ProductInfo.BaseInfo.Motortype = "EC" Or FanData.ProductInfo.BaseInfo.Motortype = "DC" Then
                If IsNumeric(_m_fandata.TestInfoData(TestData_Line).TestInfo.Connection) Then
                    StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0429") & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.Connection & " VDC"
                Else
                    StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0429") & vbTab & "-"
                End If
            End If

            StdSpecData.TestData_Content &= vbLf & LangConv("Class_SPecPDF", "0365")
            StdSpecData.TestData_Content &= vbLf & LangConv("Class_SPecPDF", "0366") & vbTab & LangConv("Class_SPecPDF", "0367")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0368") & vbTab & LangConv("Class_SPecPDF", "0369")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0370") & vbTab & LangConv("Class_SPecPDF", "0371")

            StdSpecData.TestData_Content &= vbLf & FanData.TestInfoData(TestData_Line).TestInfo.OutletSize & "mm" & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.OutletArea & "㎡"
            StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestInfo.Temperature & "℃" & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.Humidity & "%"
            StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestInfo.BaroPressure & "kPa" & vbTab & FanData.TestInfoData(TestData_Line).TestInfo.Density & "kg/m³"

            StdSpecData.TestData_Content &= vbLf & vbLf & LangConv("Class_SPecPDF", "0372")
            StdSpecData.TestData_Content &= vbLf & LangConv("Class_SPecPDF", "0373") & vbTab & LangConv("Class_SPecPDF", "0374")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0375") & vbTab & LangConv("Class_SPecPDF", "0376")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0377") & vbTab & LangConv("Class_SPecPDF", "0378")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0379") & vbTab & LangConv("Class_SPecPDF", "0380")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0381") & vbTab & LangConv("Class_SPecPDF", "0382")
            StdSpecData.TestData_Content &= vbTab & LangConv("Class_SPecPDF", "0383")
            StdSpecData.TestData_Content &= vbLf & "V" & vbTab & "Hz"
            StdSpecData.TestData_Content &= vbTab & "r/min" & vbTab & "W"
            StdSpecData.TestData_Content &= vbTab & "A" & vbTab & "m³/h"
            StdSpecData.TestData_Content &= vbTab & "Pa" & vbTab & "Pa"
            StdSpecData.TestData_Content &= vbTab & "Pa" & vbTab & "Pa"
            StdSpecData.TestData_Content &= vbTab & "mm"

            '测试数据
            For ii = 0 To FanData.TestInfoData(TestData_Line).TestData.Length - 1
                StdSpecData.TestData_Content &= vbLf & FanData.TestInfoData(TestData_Line).TestData(ii).Voltage & vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).Frequency
                StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).Speed & vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).Power
                StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).Current & vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).AirFlow
                StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).StPressure & vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).DnPressure
                StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).TotalPressure & vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).PressureDifference
                StdSpecData.TestData_Content &= vbTab & FanData.TestInfoData(TestData_Line).TestData(ii).NozzleSize
            Next
            ' Two line feeds end the last row and leave a blank line before the next test block.
            StdSpecData.TestData_Content &= vbLf & vbLf
        Next

        StdSpecData.Drawing_Title = LangConv("Class_SPecPDF", "0310")
        StdSpecData.Drawing_Pic = FanData.ProductInfo.Drawing

        StdSpecData.Connection_Title = LangConv("Class_SPecPDF", "0311")
        ' Only the language code "CH" uses the Wiring image. Every other language uses Wiring_EN.
        If g_language = "CH" Then
            StdSpecData.Connection_Pic = FanData.ProductInfo.Wiring
        Else
            StdSpecData.Connection_Pic = FanData.ProductInfo.Wiring_EN
        End If

        '添加电气原理图
        StdSpecData.Schema_Title = LangConv("Class_SPecPDF", "0433")
        StdSpecData.Schema_Pic = FanData.ProductInfo.Schematic

        '增加接口说明
        If (FanData.ProductInfo.BaseInfo.Motortype = "EC") Then
            StdSpecData.Interface_Title = LangConv("Class_SPecPDF", "0447")
            StdSpecData.Interface_Content = LangConv("Class_SPecPDF", "0448") & vbTab & LangConv("Class_SPecPDF", "0449")
            If FanData.ProductInfo.PhaseCount = 1 Then
                StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0450")
            Else
                StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0452")
            End If
            StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0459")
            '如果型号后缀中包含R，则添加RS485接口
            If InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "R") > 0 Then
                StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0453")
                StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0454")
                StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0455")
            End If

            ' The terminal options are read only for names with exactly two hyphens, that is three
            ' segments. Other names get only the generic 0460 line before the common tail.
            If Split(FanData.ProductInfo.BaseInfo.ProductName, "-").Length = 3 Then 'LLC 型号
                '如果型号中包含F，则添加多功能端子
                If InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "F") > 0 Then
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0456A")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0457")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0458A")
                ElseIf InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "E") > 0 Then
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0456A")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0457")
                ElseIf InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "G") > 0 Then
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0457")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0458A")
                ElseIf InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "K") > 0 Then '内置PID
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0456")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0457")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0458")
                ElseIf InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "J") > 0 Then '内置PID
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0456")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0457")
                ElseIf InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "L") > 0 Then '内置PID
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0457")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0458")
                End If

                '如果型号中包含H且功率大于2.5KW则添加辅助端子
                If (InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "H") > 0) AndAlso ((FanData.ProductInfo.BaseInfo.Power > 2500)) Then
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0463")
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0464")
                End If

                ' A T in the suffix replaces the 0460 line with 0466, so only one of the two ever
                ' appears.
                If InStr(Split(StrReverse(FanData.ProductInfo.BaseInfo.ProductName), "-")(0), "T") > 0 Then '含有排烟阀常开常闭信号时，不再分配开关输入
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0466")    '排烟阀常开常闭反馈信号
                Else
                    StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0460")
                End If
            Else
                StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0460")
            End If

            ' These three lines close every EC interface list, whatever the model name.
            StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0461")
            StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0462")
            StdSpecData.Interface_Content &= vbLf & LangConv("Class_SPecPDF", "0455A")
        End If


        StdSpecData.NamePlate_Title = LangConv("Class_SPecPDF", "0434")
        StdSpecData.NamePlate_Pic = FanData.ProductInfo.NamePlate

        StdSpecData.Notice_Title = LangConv("Class_SPecPDF", "0384")
        StdSpecData.Notice_Content = LangConv("Class_SPecPDF", "0385")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0386")
        ' The extra notice appears only for AC motors whose phase lookup returns 3. Because And
        ' does not short-circuit, GetPowerPhase_ByID is called for every motor type.
        If FanData.ProductInfo.BaseInfo.Motortype = "AC" And g_MZFan.GetPowerPhase_ByID(FanData.ProductInfo.BaseInfo.Phase) = 3 Then
            StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0386A")
        End If
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0387")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0388")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0389")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0390")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0391")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0392")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0393")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0394")
        StdSpecData.Notice_Content &= vbLf & LangConv("Class_SPecPDF", "0395")

        StdSpecData.Life_Title = LangConv("Class_SPecPDF", "0396")
        StdSpecData.Life_Content = LangConv("Class_SPecPDF", "0397")
        StdSpecData.Life_Content &= vbLf & LangConv("Class_SPecPDF", "0398")
        StdSpecData.Life_Content &= vbLf & LangConv("Class_SPecPDF", "0399")

        ' Application 1 overrides results built earlier. It adds an application name to TypeName
        ' and replaces the intro, range and approval texts. The new approval list drops 0300A and
        ' 0303 and inserts 0485 to 0488. Values 0, 2, 3, 4 and any other keep the general texts,
        ' so this Select must stay after those sections.
        Select Case FanData.ProductInfo.BaseInfo.Application
            Case 0
            Case 1
                StdSpecData.TypeName &= " (" & g_MZFan.GetTypeName_ByID("AppType", FanData.ProductInfo.BaseInfo.Application, g_language) & ")"
                StdSpecData.Intro_Content = LangConv("Class_SPecPDF", "0483")
                StdSpecData.Range_Content = LangConv("Class_SPecPDF", "0484")
                If FanData.ProductInfo.BaseInfo.ProductType = 8 Or FanData.ProductInfo.BaseInfo.ProductType = 9 Then '柜式风机和斜流柜式风机
                    StrApprovalNo = LangConv("Class_SPecPDF", "0297") '产品描述
                Else
                    StrApprovalNo = LangConv("Class_SPecPDF", "0298") '产品描述
                End If
                StdSpecData.Approval_Content = StrApprovalNo & vbLf & LangConv("Class_SPecPDF", "0299") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0300") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0301") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0302") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0485") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0486") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0487") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0488") '产品描述
                StdSpecData.Approval_Content &= vbLf & LangConv("Class_SPecPDF", "0304") '产品描述
            Case 2
            Case 3
            Case 4
        End Select

        ' Each footer is two localized lines joined by vbLf.
        StdSpecData.Footer1 = LangConv("Class_SPecPDF", "0263") & vbLf & LangConv("Class_SPecPDF", "0264")
        StdSpecData.Footer2 = LangConv("Class_SPecPDF", "0265") & vbLf & LangConv("Class_SPecPDF", "0266")
        StdSpecData.Footer3 = LangConv("Class_SPecPDF", "0267") & vbLf & LangConv("Class_SPecPDF", "0268")


        '清空自定义页面的参数
        StdSpecData.Define1_Title = ""
        ' All five custom page slots are reset to an empty title and content with insert position
        ' 0. Callers that want custom pages must set them after this method returns.
        StdSpecData.Define1_Content = ""
        StdSpecData.Define1_InsertPos = 0
        StdSpecData.Define2_Title = ""
        StdSpecData.Define2_Content = ""
        StdSpecData.Define2_InsertPos = 0
        StdSpecData.Define3_Title = ""
        StdSpecData.Define3_Content = ""
        StdSpecData.Define3_InsertPos = 0
        StdSpecData.Define4_Title = ""
        StdSpecData.Define4_Content = ""
        StdSpecData.Define4_InsertPos = 0
        StdSpecData.Define5_Title = ""
        StdSpecData.Define5_Content = ""
        StdSpecData.Define5_InsertPos = 0

        'add on 20180611 增加修改记录标题
        StdSpecData.ChangeRecord_Title = LangConv("Class_SPecPDF", "0481")
        ' The change-record section is only a fixed title and fixed content here.
        StdSpecData.ChangeRecord_Content = LangConv("Class_SPecPDF", "0482")

        '20180904 在规格书的最后一页添加数据标识
        Dim strOutput As New System.Text.StringBuilder(4000)
        ' Both builders are handed to EXEC_CMD. Only strOutput is read afterwards, so any error
        ' text is ignored and an empty result leaves the serial number blank.
        Dim strOutErr As New Text.StringBuilder(4000)
        Class_MZProduct.EXEC_CMD(GetData, "select [value] from DBINFO where NAME='DB_ID'", strOutput, strOutErr)
        ' The mark combines the current time as "yyyy-MM-dd HH:mm", the running application's
        ' product name and version, and the DB_ID value read from DBINFO just above.
        StdSpecData.ExportMark = Format(Now, "yyyy-MM-dd HH:mm") & " Exported from " & My.Application.Info.ProductName & "(V" & My.Application.Info.Version.ToString & ") DB serialNo=" & strOutput.ToString

        ' Sections never assigned on this call, such as the design point, efficiency title or
        ' interface text, are returned with StdSpec's initial values.
        Return StdSpecData

    End Function


End Class
