Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <Global.System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>
    Public Class pharmacystore_indentpreparation_aspx
        Inherits Global.PharmacyStore_IndentPreparation

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/IndentPreparation.aspx"
            If (pharmacystore_indentpreparation_aspx.__initialized = False) Then
                pharmacystore_indentpreparation_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies() As String
                ReDim dependencies(1)
                dependencies(0) = "~/PharmacyStore/IndentPreparation.aspx"
                dependencies(1) = "~/PharmacyStore/IndentPreparation.aspx.vb"
                pharmacystore_indentpreparation_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                pharmacystore_indentpreparation_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Indent Preparation"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/listbox.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Dim __ctrl1 As HtmlTitle = Me.__BuildControl__control3()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlLink = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As HtmlLink = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlLink = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As HtmlLink = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__ctrl5)
            Dim __ctrl6 As HtmlLink = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__ctrl6)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 355, True)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 355, 350, True)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 705, 984, True)
            __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("Mode")))
            Me.WriteUTF8ResourceString(__w, 1689, 2597, True)
            __w.Write(Global.System.Web.HttpUtility.JavaScriptStringEncode(Request("Mode")))
            Me.WriteUTF8ResourceString(__w, 4286, 4236, True)
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 8522, 52192, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            __ctrl.AsyncPostBackTimeout = 3600
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "--Select--"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control10()
            __ctrl.Add(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlMedType() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.DdlMedType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DdlMedType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            __ctrl.Width = New Unit(73.0R, UnitType.Percentage)
            Me.__BuildControl__control9(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkSelectAll"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 30px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SelAll")
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Select All")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(60714, 538, True))
            Dim __ctrl1 As HtmlInputCheckBox = Me.__BuildControl__control12()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </th>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </thead>" & vbCrLf & "                            <tbody>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                        <tr>" & vbCrLf & "                            <td style=""width: 90%;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 10%; text-align: center;"">" & vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control14
            Return __ctrl
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("MEDCATDESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkRoWSelect"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 18px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCatCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("MEDCATCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control14()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputCheckBox = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </tbody> </table>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptCategory() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptCategory = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
            __ctrl.ID = "rptCategory"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""divLoadStatus"" class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnmodetype() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnmodetype = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnmodetype"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnloadStockInOutLetOrStore() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.BtnloadStockInOutLetOrStore = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "BtnloadStockInOutLetOrStore"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidReorderLevel() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidReorderLevel = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidReorderLevel"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidABCClass() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidABCClass = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidABCClass"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidMedType() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidMedType = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidMedType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnQtyDecimal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnQtyDecimal = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnQtyDecimal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidrateDecimal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidrateDecimal = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidrateDecimal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnitemcode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnitemcode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnitemcode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnitemname() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnitemname = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnitemname"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnCategoryCodes() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnCategoryCodes = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCategoryCodes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlindentnumber() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.indentnumber = __ctrl
            __ctrl.Name = "indentnumber"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "indentnumber"
            __ctrl.Size = 15
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDatelbl() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.Datelbl = __ctrl
            __ctrl.Name = "Datelbl"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "Datelbl"
            __ctrl.Size = 11
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRemarks() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtRemarks = __ctrl
            __ctrl.Name = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "40")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 19px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOutlet() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtOutlet = __ctrl
            __ctrl.Name = "txtOutlet"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtOutlet"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtoutlethidden() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.txtoutlethidden = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtoutlethidden"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Select"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "P"
            __ctrl.Text = "Pending Outlet Req"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "R"
            __ctrl.Text = "Pending Store Req"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Selected = True
            __ctrl.Value = "S"
            __ctrl.Text = "Specific"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "O"
            __ctrl.Text = "Stock In Outlet"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "T"
            __ctrl.Text = "Stock In Store"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control21()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control22()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control23()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control24()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ListItem = Me.__BuildControl__control25()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ListItem = Me.__BuildControl__control26()
            __ctrl.Add(__ctrl6)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlIndentTypeDdl() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.IndentTypeDdl = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.AutoPostBack = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("name", "IndentTypeDdl")
            CType(__ctrl, IAttributeAccessor).SetAttribute("size", "1")
            __ctrl.ID = "IndentTypeDdl"
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 75%;")
            Me.__BuildControl__control20(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMaxItems() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtMaxItems = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Max. No of Items")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtMaxItems"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 20px;")
            __ctrl.Value = "500"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnOutletChange() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.BtnOutletChange = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "Retrieve"
            __ctrl.ID = "BtnOutletChange"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 115px;" & vbCrLf & "                                            height: 30px; margin: 0px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkPo() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkPo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkPo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 6px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidInSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidInSlno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidInSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidIndentNo() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidIndentNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidIndentNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIndentDataDiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.IndentDataDiv = __ctrl
            __ctrl.ID = "IndentDataDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61252, 403, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControlindentnumber()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61655, 319, True))
            Dim __ctrl2 As HtmlInputText = Me.__BuildControlDatelbl()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(61974, 313, True))
            Dim __ctrl3 As HtmlTextArea = Me.__BuildControltxtRemarks()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62287, 366, True))
            Dim __ctrl4 As HtmlInputText = Me.__BuildControltxtOutlet()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControltxtoutlethidden()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62653, 294, True))
            Dim __ctrl6 As DropDownList = Me.__BuildControlIndentTypeDdl()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(62947, 309, True))
            Dim __ctrl7 As HtmlInputText = Me.__BuildControltxtMaxItems()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63256, 260, True))
            Dim __ctrl8 As HtmlInputButton = Me.__BuildControlBtnOutletChange()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63516, 337, True))
            Dim __ctrl9 As HtmlInputCheckBox = Me.__BuildControlchkPo()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                            "))
            Dim __ctrl10 As HtmlInputHidden = Me.__BuildControlhidInSlno()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControlhidIndentNo()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HiddenField
            Dim __ctrl As HiddenField = New HiddenField()
            Me.hdnMode = __ctrl
            __ctrl.ID = "hdnMode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpnPurchaseDays() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.SpnPurchaseDays = __ctrl
            __ctrl.ID = "SpnPurchaseDays"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivFunctionKeys() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivFunctionKeys = __ctrl
            __ctrl.ID = "DivFunctionKeys"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: black;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(63853, 779, True))
            Dim __ctrl1 As HtmlGenericControl = Me.__BuildControlSpnPurchaseDays()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;Days&nbsp;Purchased&nbsp;and&nbsp;Issued&nbsp;Quantity" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(64632, 3063, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "slnohidden"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return __ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Sl"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: left;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            __ctrl.ID = "txtSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 18%;"">" & vbCrLf & "                                                <label class=""LblStoreItem"">" & vbCrLf & "                                                    ")
            __ctrl.SetStaticString(1, "</label>" & vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control31
            Return __ctrl
        End Function

        Public Sub __DataBind__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("Item"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtItembind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                    display: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return __ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Item"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "TxtItembindhidden"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control33
            Return __ctrl
        End Function

        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Itemcode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hiditname"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            Return __ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Item"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItnSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return __ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("ITN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnReqSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control36
            Return __ctrl
        End Function

        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("ReqSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtQOH"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%;" & vbCrLf & "                                                    text-align: right")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return __ctrl
        End Function

        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("PSTITN_QOH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtlocstockbind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                    text-align: right;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return __ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(If(Not IsDBNull(Container.DataItem("Loc_stock")), FormatNumber(CDbl(Container.DataItem("Loc_stock")), CInt(hdnQtyDecimal.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), ""), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtROLQty"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                    text-align: right;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
            Return __ctrl
        End Function

        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(If(Not IsDBNull(Container.DataItem("ROLQTY")), FormatNumber(CDbl(Container.DataItem("ROLQTY")), CInt(hdnQtyDecimal.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), ""), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtPOQty"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                    text-align: right;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control40
            Return __ctrl
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(If(Not IsDBNull(Container.DataItem("POQty")), FormatNumber(CDbl(Container.DataItem("POQty")), CInt(hdnQtyDecimal.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False), "0"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtQtybind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%; text-align: right")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
            Return __ctrl
        End Function

        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Quantity"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtDatebind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control42
            Return __ctrl
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Me.DateCheck(Container.DataItem("Date")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtUnitbind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
            Return __ctrl
        End Function

        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Unit"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtSupplierbind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control44
            Return __ctrl
        End Function

        Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Supplier"), CultureInfo.CurrentCulture)
            dataBindingExpressionBuilderTarget.Disabled = CBool(If(hdnpramQtnbased.Value = "Y", 1, 0))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtSupplierbindhidden"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control45
            Return __ctrl
        End Function

        Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("supcode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ImageButton1"
            __ctrl.ImageUrl = "../Img/Edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            __ctrl.CommandName = "EditRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ToolTip = "Edit Item"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control46
            Return __ctrl
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.CommandArgument = Convert.ToString(Container.DataItem("Sl"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "HidSaved"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control47
            Return __ctrl
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRemoved"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control48
            Return __ctrl
        End Function

        Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgDelete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                                    cursor: pointer; display: none;")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/Clear.png"
            __ctrl.ToolTip = "Delete Row"
            __ctrl.CommandName = "DeleteRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control49
            Return __ctrl
        End Function

        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.CommandArgument = Convert.ToString(Container.DataItem("Sl"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl2 As HtmlInputText = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As DataBoundLiteralControl = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlInputText = Me.__BuildControl__control32()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control33()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControl__control34()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control36()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl9 As HtmlInputText = Me.__BuildControl__control37()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            " & vbCrLf & "                                            <td style=""width: 8%;"">" & vbCrLf & "                                                "))
            Dim __ctrl10 As HtmlInputText = Me.__BuildControl__control38()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%;"">" & vbCrLf & "                                                "))
            Dim __ctrl11 As HtmlInputText = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%;"">" & vbCrLf & "                                                "))
            Dim __ctrl12 As HtmlInputText = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                "))
            Dim __ctrl13 As HtmlInputText = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl14 As HtmlInputText = Me.__BuildControl__control42()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                "))
            Dim __ctrl15 As HtmlInputText = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 20%;"">" & vbCrLf & "                                                "))
            Dim __ctrl16 As HtmlInputText = Me.__BuildControl__control44()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl17 As HtmlInputHidden = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                "))
            Dim __ctrl18 As ImageButton = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                "))
            Dim __ctrl19 As HtmlInputHidden = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl20 As HtmlInputHidden = Me.__BuildControl__control48()
            __parser.AddParsedSubObject(__ctrl20)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl21 As ImageButton = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl21)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(67695, 437, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "footerslno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtItem"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "TxtItemhidden"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItnSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtfooterQOH"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; text-align: right;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "hdnFootlocStock"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; text-align: right;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtFootROLQty"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; text-align: right;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnFootReqSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtFootPoQTy"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; text-align: right;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtQty"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 87%;" & vbCrLf & "                                                    text-align: right")
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return validateFloatKeyPress(this,event,document.getElementById('hdnQtyDecimal').value)")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('RptAddItems_txtDate','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtUnit"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtSupplier"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            __ctrl.Value = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control63
            Return __ctrl
        End Function

        Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Disabled = CBool(If(hdnpramQtnbased.Value = "Y", 1, 0))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtSupplierhidden"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootItemSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/OK.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            __ctrl.CommandName = "AddRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgAdd"
            __ctrl.ToolTip = "Add Item"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "HidSaved"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRemoved"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/Clear.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            __ctrl.CommandName = "ClearTxt"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "ImageButton4"
            __ctrl.ToolTip = "Clear"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 18%;"">" & vbCrLf & "                                                "))
            Dim __ctrl2 As HtmlInputText = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control53()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control54()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl5 As HtmlInputText = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl6 As HtmlInputText = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl7 As HtmlInputText = Me.__BuildControl__control57()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl9 As HtmlInputText = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                "))
            Dim __ctrl10 As HtmlInputText = Me.__BuildControl__control60()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            Dim __ctrl11 As HtmlInputText = Me.__BuildControl__control61()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                "))
            Dim __ctrl12 As HtmlInputText = Me.__BuildControl__control62()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 25%;"">" & vbCrLf & "                                                "))
            Dim __ctrl13 As HtmlInputText = Me.__BuildControl__control63()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl14 As HtmlInputHidden = Me.__BuildControl__control64()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                "))
            Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control65()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl16 As ImageButton = Me.__BuildControl__control66()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl17 As HtmlInputHidden = Me.__BuildControl__control67()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim __ctrl18 As HtmlInputHidden = Me.__BuildControl__control68()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                "))
            Dim __ctrl19 As ImageButton = Me.__BuildControl__control69()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptAddItems() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.RptAddItems = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control27))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control50))
            __ctrl.ID = "RptAddItems"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_medIssueList() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.div_medIssueList = __ctrl
            __ctrl.ID = "div_medIssueList"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft LGBorder")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;" & vbCrLf & "                                height: 97%; box-sizing: border-box; overflow-y: auto; float: left;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl1 As Repeater = Me.__BuildControlRptAddItems()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBillingGridDiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.BillingGridDiv = __ctrl
            __ctrl.ID = "BillingGridDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim __ctrl1 As HtmlGenericControl = Me.__BuildControldiv_medIssueList()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivEntry() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivEntry = __ctrl
            __ctrl.ID = "DivEntry"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl1 As HtmlInputButton = Me.__BuildControlBtnloadStockInOutLetOrStore()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControlhidReorderLevel()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControlhidABCClass()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControlhidMedType()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControlhdnQtyDecimal()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControlhidrateDecimal()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControlhdnitemcode()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControlhdnitemname()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControlhdnCategoryCodes()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl10 As HtmlGenericControl = Me.__BuildControlIndentDataDiv()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        "))
            Dim __ctrl11 As HiddenField = Me.__BuildControlhdnMode()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl12 As HtmlGenericControl = Me.__BuildControlDivFunctionKeys()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl13 As HtmlGenericControl = Me.__BuildControlBillingGridDiv()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript:NewCal('txtDate','ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
            __ctrl.ID = "txtDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIndentNo() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtIndentNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtIndentNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onfocus", "this.select()")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Select"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "P"
            __ctrl.Text = "Pending Outlet Req"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "R"
            __ctrl.Text = "Pending Store Req"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Selected = True
            __ctrl.Value = "S"
            __ctrl.Text = "Specific"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "O"
            __ctrl.Text = "Stock In Outlet"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "T"
            __ctrl.Text = "Stock In Store"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control71()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control72()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control73()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control74()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As ListItem = Me.__BuildControl__control75()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As ListItem = Me.__BuildControl__control76()
            __ctrl.Add(__ctrl6)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlCmbType() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.CmbType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("name", "CmbType")
            CType(__ctrl, IAttributeAccessor).SetAttribute("size", "1")
            __ctrl.ID = "CmbType"
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 95%;")
            Me.__BuildControl__control70(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnSearch = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "Search [Alt+R]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "R")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.ID = "btnSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control77(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(68132, 2107, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "slnohidden"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control79
            Return __ctrl
        End Function

        Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control80
            Return __ctrl
        End Function

        Public Sub __DataBind__control80(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtItembind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                border: none; background-color: transparent;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control81
            Return __ctrl
        End Function

        Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("IN_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtIndentDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                border: none; background-color: transparent;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control82
            Return __ctrl
        End Function

        Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("date"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtQtybind"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; border: none; background-color: transparent;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control83
            Return __ctrl
        End Function

        Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("OUC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtIncType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control84
            Return __ctrl
        End Function

        Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("INC_TYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtRemark"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control85
            Return __ctrl
        End Function

        Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("INC_REMARK"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtUser"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control86
            Return __ctrl
        End Function

        Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("USC_NAME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidCancelStatus"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control87
            Return __ctrl
        End Function

        Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("INC_CANCEL"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            <div class=""LGShadow"" ")
            __ctrl.SetStaticString(1, ">" & vbCrLf & "                                                Cancelled</div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 5%; text-align: center;"">" & vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control88
            Return __ctrl
        End Function

        Public Sub __DataBind__control88(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("INC_CANCEL") = "Y", "style='background-color: #AAB4DC; border-radius: 5px; padding: 3px;'", "style='display:none;'"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ImageButton1"
            __ctrl.ImageUrl = "../Img/Edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            __ctrl.CommandName = "Edit"
            __ctrl.CssClass = "NewButton"
            __ctrl.ToolTip = "Edit Item"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control89
            Return __ctrl
        End Function

        Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.CommandArgument = Convert.ToString(Container.DataItem("INC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControl__control79()
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As DataBoundLiteralControl = Me.__BuildControl__control80()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As HtmlInputText = Me.__BuildControl__control81()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
            Dim __ctrl4 As HtmlInputText = Me.__BuildControl__control82()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            "))
            Dim __ctrl5 As HtmlInputText = Me.__BuildControl__control83()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            "))
            Dim __ctrl6 As HtmlInputText = Me.__BuildControl__control84()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 30%;"">" & vbCrLf & "                                            "))
            Dim __ctrl7 As HtmlInputText = Me.__BuildControl__control85()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 25%;"">" & vbCrLf & "                                            "))
            Dim __ctrl8 As HtmlInputText = Me.__BuildControl__control86()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 10%;"">" & vbCrLf & "                                            "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControl__control87()
            __parser.AddParsedSubObject(__ctrl9)
            Dim __ctrl10 As DataBoundLiteralControl = Me.__BuildControl__control88()
            __parser.AddParsedSubObject(__ctrl10)
            Dim __ctrl11 As ImageButton = Me.__BuildControl__control89()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptView() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.RptView = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control77))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control78))
            __ctrl.ID = "RptView"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnCancel() As Button
            Dim __ctrl As Button = New Button()
            Me.BtnCancel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "BtnCancel"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Close "
            __ctrl.ToolTip = "Close Window"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; height: 30px; width: 100px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivView() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivView = __ctrl
            __ctrl.ID = "DivView"
            __ctrl.Visible = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 96% !important; border: none;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70239, 368, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControltxtDate()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70607, 261, True))
            Dim __ctrl2 As HtmlInputText = Me.__BuildControltxtIndentNo()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(70868, 258, True))
            Dim __ctrl3 As DropDownList = Me.__BuildControlCmbType()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            Dim __ctrl4 As HtmlInputButton = Me.__BuildControlbtnSearch()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71126, 395, True))
            Dim __ctrl5 As Repeater = Me.__BuildControlRptView()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71521, 292, True))
            Dim __ctrl6 As Button = Me.__BuildControlBtnCancel()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivmaincontents() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divmaincontents = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divmaincontents"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim __ctrl1 As HtmlGenericControl = Me.__BuildControlDivEntry()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim __ctrl2 As HtmlGenericControl = Me.__BuildControlDivView()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblCanctext() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("b")
            Me.lblCanctext = __ctrl
            __ctrl.ID = "lblCanctext"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Reason for cancellation : "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivremarks() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divremarks = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divremarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "divremarks")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 112px;" & vbCrLf & "                    line-height: 28px; display: none; border-style: ridge; background-color: White;" & vbCrLf & "                    width: 500px; overflow: hidden;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""color: Black; margin-left: 15px; margin-right: 10px;"">" & vbCrLf & "                        "))
            Dim __ctrl1 As HtmlGenericControl = Me.__BuildControllblCanctext()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(71813, 269, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkSelectAll"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 6px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "SelAll")
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Select All")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(72082, 995, True))
            Dim __ctrl1 As HtmlInputCheckBox = Me.__BuildControl__control91()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("Select" & vbCrLf & "                                    </th>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </thead>" & vbCrLf & "                            <tbody>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(5, 4)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                ")
            __ctrl.SetStaticString(2, vbCrLf & "                            </td>" & vbCrLf & "                            <td class=""clsPendItem"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(3, vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                ")
            __ctrl.SetStaticString(4, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 10%;"">" & vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control93
            Return __ctrl
        End Function

        Public Sub __DataBind__control93(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("SR_NO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(New Global.GenFunction().GetDateString(CDate(Container.DataItem("DATE")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("ITEM"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(Container.DataItem("SRC_REQUEST"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkRoWSelect"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnSrcSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control95
            Return __ctrl
        End Function

        Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("SRC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnitCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control96
            Return __ctrl
        End Function

        Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("ITEMCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control93()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputCheckBox = Me.__BuildControl__control94()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control95()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control96()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control97(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </tbody> </table>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptPendStoreReq() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptPendStoreReq = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control90))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control92))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control97))
            __ctrl.ID = "rptPendStoreReq"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnNetAmount() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnNetAmount = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNetAmount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnEntryCancel() As Button
            Dim __ctrl As Button = New Button()
            Me.btnEntryCancel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnEntryCancel"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " New[Alt+N] "
            __ctrl.ToolTip = "New"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px; height: 30px;")
            __ctrl.AccessKey = "N"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnView() As Button
            Dim __ctrl As Button = New Button()
            Me.btnView = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnView"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " View[Alt+V] "
            __ctrl.ToolTip = "View"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px; height: 30px;")
            __ctrl.AccessKey = "V"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button = New Button()
            Me.btSave = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton eventSave"
            __ctrl.Text = " Save[Alt+S] "
            __ctrl.ToolTip = "Save [Alt+S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px; height: 30px;")
            __ctrl.UseSubmitBehavior = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnDelete() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.BtnDelete = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "BtnDelete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "L")
            __ctrl.Visible = False
            __ctrl.Value = "Delete [Alt+L]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5px; width: 100px;" & vbCrLf & "                    height: 30px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnTepDelete() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.BtnTepDelete = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "BtnTepDelete"
            __ctrl.Value = "Delete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 5px; width: 100px; display: none; height: 30px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As Button
            Dim __ctrl As Button = New Button()
            Me.btnPrint = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnPrint"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Print[Alt+P] "
            __ctrl.ToolTip = "Print [Alt+P]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px; height: 30px;")
            __ctrl.OnClientClick = "PrintInfo();"
            __ctrl.Visible = False
            __ctrl.AccessKey = "P"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBtnClose() As Button
            Dim __ctrl As Button = New Button()
            Me.BtnClose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "BtnClose"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Close[Alt+O] "
            __ctrl.ToolTip = "Close"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px; height: 30px;")
            __ctrl.AccessKey = "O"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpramQtnbased() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnpramQtnbased = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnpramQtnbased"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPendStorereq() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnPendStorereq = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnPendStorereq"
            __ctrl.Value = "Pend Store"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPendSrcSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnPendSrcSlno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPendSrcSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnItemWiseSelect() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnItemWiseSelect = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnItemWiseSelect"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPendItCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnPendItCode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPendItCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivFooterTools() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divFooterTools = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divFooterTools"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed;" & vbCrLf & "                bottom: -4px; background-color: rgb(240,240,240); width: 100%; padding: 10px;" & vbCrLf & "                box-sizing: border-box; text-align: right;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73077, 476, True))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControlhdnNetAmount()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl2 As Button = Me.__BuildControlbtnEntryCancel()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl3 As Button = Me.__BuildControlbtnView()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl4 As Button = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl5 As HtmlInputButton = Me.__BuildControlBtnDelete()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl6 As HtmlInputButton = Me.__BuildControlBtnTepDelete()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl7 As Button = Me.__BuildControlbtnPrint()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl8 As Button = Me.__BuildControlBtnClose()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControlhdnpramQtnbased()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl10 As HtmlInputButton = Me.__BuildControlbtnPendStorereq()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControlhdnPendSrcSlno()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl12 As HtmlInputHidden = Me.__BuildControlhdnItemWiseSelect()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl13 As HtmlInputHidden = Me.__BuildControlhdnPendItCode()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""SummaryDiv"" class=""SummaryDivStyle"">" & vbCrLf & "                "))
            Dim __ctrl1 As HtmlInputHidden = Me.__BuildControlhdnmodetype()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl2 As HtmlGenericControl = Me.__BuildControldivmaincontents()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl3 As HtmlGenericControl = Me.__BuildControldivremarks()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73553, 430, True))
            Dim __ctrl4 As Repeater = Me.__BuildControlrptPendStoreReq()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <div id=""divStoreConfirm"" style=""display: none;"">" & vbCrLf & "                <div style=""width: 100%;"">" & vbCrLf & "                    <b>Do you want to select Items ?</b>" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "            "))
            Dim __ctrl5 As HtmlGenericControl = Me.__BuildControldivFooterTools()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSave"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "BtnClose"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnPrint"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim __ctrl1 As AsyncPostBackTrigger = Me.__BuildControl__control99()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As AsyncPostBackTrigger = Me.__BuildControl__control100()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As AsyncPostBackTrigger = Me.__BuildControl__control101()
            __ctrl.Add(__ctrl3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
            __ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control98(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl1 As ScriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(73983, 1871, True))
            Dim __ctrl2 As DropDownList = Me.__BuildControlDdlMedType()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </span>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        <div style=""width: 100%;"">" & vbCrLf & "            <div id=""divCategory"" class=""divCategory DatatableWidthparent"" style=""width: 100%;"">" & vbCrLf & "                "))
            Dim __ctrl3 As Repeater = Me.__BuildControlrptCategory()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""DivPopUp"" title=""Details"" style=""margin-top: 9px; color: rgb(55, 77, 97);"">" & vbCrLf & "        <div id=""DivContent1"" style=""width: 100%;"">" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Dim __ctrl4 As UpdateProgress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(75854, 576, True))
            Dim __ctrl5 As UpdatePanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <iframe id=""ItemWiseSearch"" style=""display: none;""></iframe>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_indentpreparation_aspx)
            Me.InitializeCulture()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim __ctrl1 As HtmlHead = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim __ctrl2 As HtmlForm = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(pharmacystore_indentpreparation_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(pharmacystore_indentpreparation_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1092047483
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
