' Fills in the visible text of the `Form_DLLTEST` window, its caption, its OK button and many
' labels, by asking `Class_LanguageString.LangConv` for a translated string under the section name
' `"Form_DLLTEST"`. The labels come in groups, one group per interface the form shows. Each group
' reuses the same small set of keys: 1203 and 1204 for the two header labels, 1206 for inputs,
' 1207 for the main output, 1207A for the ErrInfo output and 1208 for the return-code label. Where
' a label names a parameter, its fixed English name is appended after the translated word. The
' assignments do not depend on each other's results, so their order does not matter, but every
' control field must already exist when the method runs.
Partial Public Class Form_DLLTEST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each assignment replaces the control's Text, so calling this again, for example after the
    ''' language changes, rewrites every caption rather than appending a second "(...)" suffix. It
    ''' touches only Text and no layout, so a longer translation has to fit the space the designer
    ''' gave each label. Because it dereferences every control field, running it while any of them
    ''' is still Nothing would throw a NullReferenceException.
    ''' </summary>
    Private Sub SetLanStr()

        ' Every lookup in this method passes the same section name and an empty third argument, so
        ' only the key selects the string. The form caption uses key 1201.
        Me.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1201", "")

        Me.Button_OK.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1202", "") '确定

        ' The Version group has no input label. Its output label uses key 1205, not the 1207/1207A
        ' pair that every later group uses, and it gets no parameter-name suffix.
        Me.Label_IF_Version.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Version.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_Rtn_Version.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1205", "") '输出参数

        ' Each interface group starts with the same two keys, 1203 and 1204. Its labels are told
        ' apart only by their control names, not by their text.
        Me.Label_IF_SetPath.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_SetPath.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' The parameter name is a literal appended to the translation and is never translated. If
        ' the lookup for key 1206 returned "Input", this label would read "Input(DBPathName):".
        Me.Label_IN_SetPath.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(DBPathName):" '输入参数
        ' SetPath has only one output label, the ErrInfo label, so it uses key 1207A and there is
        ' no 1207 label in this group.
        Me.Label_Out_SetPath.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数
        Me.Label_RCode_SetPath.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        ' This six-label layout (two headers, Language input, TypeList output, ErrInfo output,
        ' return code) repeats unchanged for BladeType, Inlet, Mask, Phase, Material and Wheel. A
        ' new group of the same shape can copy these lines and change only the control names.
        Me.Label_IF_ProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_ProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_ProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_ProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_ProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        ' Key 1208 labels the return code in every group that has one, from SetPath down to
        ' FanGrid.
        Me.Label_RCode_ProductType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        ' Same keys and suffixes as the ProductType group. Only the control names differ.
        Me.Label_IF_BladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_BladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_BladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_BladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_BladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_BladeType.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_Inlet.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Inlet.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_Inlet.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_Inlet.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_Inlet.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_Inlet.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        ' Mask follows the same key and suffix pattern as the groups above it.
        Me.Label_IF_Mask.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Mask.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_Mask.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_Mask.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_Mask.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_Mask.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_Phase.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Phase.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_Phase.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_Phase.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_Phase.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_Phase.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_Material.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Material.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_Material.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_Material.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_Material.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_Material.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        ' Wheel is the last of the groups that take "(Language)" as input and return "(TypeList)".
        Me.Label_IF_Wheel.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Wheel.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_In_Wheel.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(Language):" '输入参数
        Me.Label_Out1_Wheel.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TypeList):" '输出参数1
        Me.Label_Out2_Wheel.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_Wheel.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        ' GPList has no input label at all. Its first output is suffixed "(Result)" rather than
        ' "(TypeList)".
        Me.Label_IF_GPList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_GPList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        Me.Label_Out1_GPList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(Result):" '输出参数1
        Me.Label_Out2_GPList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_GPList.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' Both inputs use key 1206, so the two labels share a translated word. Only the
        ' "(ProductName):" and "(FieldList):" suffixes tell them apart.
        Me.Label_In1_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(ProductName):" '输入参数1
        Me.Label_In2_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(FieldList):" '输入参数2
        Me.Label_Out1_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(ProductInfo):" '输出参数1
        Me.Label_Out2_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_GProductInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_GTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_GTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' GTestInfo takes "(ProductName)" like GProductInfo but has one input label. Its output is
        ' "(TestInfo)".
        Me.Label_In_GTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(ProductName):" '输入参数1
        Me.Label_Out1_GTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TestInfo):" '输出参数1
        Me.Label_Out2_GTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_GTestInfo.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_GTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_GTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' GTestInfoByID gives the same "(TestInfo)" output as GTestInfo but from a "(TestID)"
        ' input.
        Me.Label_In_GTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(TestID):" '输入参数
        Me.Label_Out1_GTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TestInfo):" '输出参数1
        Me.Label_Out2_GTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_GTestInfoByID.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_GPTESTDATA.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_GPTESTDATA.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' GPTESTDATA also takes "(TestID)" but returns "(TestData)".
        Me.Label_In_GPTESTDATA.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(TestID):" '输入参数
        Me.Label_Out1_GPTESTDATA.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(TestData):" '输出参数1
        Me.Label_Out2_GPTESTDATA.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_GPTESTDATA.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_GTData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_GTData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' GTData pairs a "(ProductName)" input with a "(Result)" output, the same output suffix
        ' GPList uses.
        Me.Label_In_GTData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(ProductName):" '输入参数
        Me.Label_Out1_GTData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(Result):" '输出参数1
        Me.Label_Out2_GTData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_GTData.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_SProduct.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_SProduct.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' SProduct takes a single "(RequestString)" input and returns "(ProductList)".
        Me.Label_In_SProduct.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(RequestString):" '输入参数
        Me.Label_Out1_SProduct.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(ProductList):" '输出参数1
        Me.Label_Out2_SProduct.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_SProduct.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' Graph is the second group with two inputs. As in GProductInfo, both use key 1206 and
        ' differ only by suffix.
        Me.Label_In1_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(ProductName):" '输入参数1
        Me.Label_In2_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(GraphType):" '输入参数2
        Me.Label_Out1_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(GraphPathName):" '输出参数1
        Me.Label_Out2_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        Me.Label_RCode_Graph.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值

        Me.Label_IF_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1203", "") '接口名称
        Me.Label_EXE_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1204", "") '实现函数
        ' FanGrid's input and first output use the IN1/OUT1 control names. They still follow the
        ' 1206/1207 key pattern, with "(RequestString)" in and "(ResultString)" out.
        Me.Label_IN1_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1206", "") & "(RequestString):" '输入参数1
        Me.Label_OUT1_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207", "") & "(ResultString):" '输出参数1
        Me.Label_Out2_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1207A", "") & "(ErrInfo):" '输出参数2
        ' The FanGrid return-code label closes the last group. A new interface group added here
        ' needs its own controls in the designer before this method can set them.
        Me.Label_RCode_FanGrid.Text = Class_LanguageString.LangConv("Form_DLLTEST", "1208", "") '返回值
    End Sub

End Class
