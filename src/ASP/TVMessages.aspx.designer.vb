Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class tv_tvmessages_aspx
        Inherits Global.TV_TVMessages

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/TV/TVMessages.aspx"
            If Not tv_tvmessages_aspx.__initialized Then
                tv_tvmessages_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/TV/TVMessages.aspx"
                dependencies(1) = "~/TV/TVMessages.aspx.vb"
                tv_tvmessages_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                tv_tvmessages_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""divNormalMessage"" style=""top: 40px;"">" & vbCrLf & "                            Processing.. Please Wait..." & vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlinfodiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.infodiv = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "cssNoContent")
            __ctrl.ID = "infodiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 219px; display: none")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    No Data Found " & vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivNoContent() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivNoContent = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivNoContent"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            __ctrl.Visible = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 23px; left: 0px; text-align: center; background-color: #795656; color: white; font-size: 14px; font-weight: bolder; padding-top: 21px; margin-top: 33px; width: 91%; margin-left: 4%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            No data Found" & vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnTsnSlNo() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnTsnSlNo = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnTsnSlNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnperiodfrom() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnperiodfrom = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnperiodfrom"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnperiodto() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnperiodto = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnperiodto"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDailyDisplayFrom() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnDailyDisplayFrom = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDailyDisplayFrom"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDailyDisplayto() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnDailyDisplayto = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDailyDisplayto"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1595, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "slnohidden"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control6
            Return __ctrl
        End Function

        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 30%;"" title="" ")
            __ctrl.SetStaticString(3, "   "">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">&nbsp;&nbsp; ")
            __ctrl.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">&nbsp;&nbsp;  ")
            __ctrl.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""width: 4%; text-align: center;"">" & vbCrLf & "                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control7
            Return __ctrl
        End Function

        Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(CDate(Container.DataItem("TSD_EDDATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Message"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(IIf(Not IsDBNull(Container.DataItem("Message")), Me.TrimString(Container.DataItem("Message"), 80), ""), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, Convert.ToString(Container.DataItem("DisplayType"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(IIf(Container.DataItem("TSC_STATUS") = "Y", "Yes", "No"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnedit"
            __ctrl.ImageUrl = "../Img/edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 6px;height:16px;width:16px")
            __ctrl.CommandName = "Edit"
            __ctrl.CssClass = "NewButton"
            __ctrl.ToolTip = "Edit"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control8
            Return __ctrl
        End Function

        Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("TSN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnDelete"
            __ctrl.ImageUrl = "../Img/Clear.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 6px;height:16px;width:16px")
            __ctrl.CommandName = "Delete"
            __ctrl.CssClass = "NewButton"
            __ctrl.ToolTip = "Delete"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control9
            Return __ctrl
        End Function

        Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("TSN_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As Control)
            Dim slnoHidden As HtmlInputHidden
            Dim rowLiteral As DataBoundLiteralControl
            Dim editButton As ImageButton
            Dim deleteButton As ImageButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr bgcolor=""#f0efef"" id=""lstrow"">" & vbCrLf & "                                            <td style=""width: 5%;"">" & vbCrLf & "                                                "))
            slnoHidden = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(slnoHidden)
            rowLiteral = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(rowLiteral)
            editButton = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(editButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                "))
            deleteButton = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(deleteButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptView() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.RptView = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "RptView"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivViewMsgs() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivViewMsgs = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivViewMsgs"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ContentDiv LGBorder")
            __ctrl.Visible = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 00px;")
            Dim repeaterView As Repeater
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""MaindivDisplay"">" & vbCrLf & "                                "))
            repeaterView = Me.__BuildControlRptView()
            __parser.AddParsedSubObject(repeaterView)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivBackground() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divBackground = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Visible = False
            __ctrl.ID = "divBackground"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BackGroundDiv")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "TT"
            __ctrl.Text = "Text"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "VD"
            __ctrl.Text = "Video"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbMsgType() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbMsgType = __ctrl
            __ctrl.ID = "cmbMsgType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Dim textItem As ListItem = Me.__BuildControl__control11()
            Dim videoItem As ListItem
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(textItem)
            videoItem = Me.__BuildControl__control12()
            __parser.AddParsedSubObject(videoItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkMsgActive() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkMsgActive = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkMsgActive"
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "F"
            __ctrl.Text = "File"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "L"
            __ctrl.Text = "Link"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbType() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbType = __ctrl
            __ctrl.ID = "cmbType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Dim fileItem As ListItem = Me.__BuildControl__control13()
            Dim linkItem As ListItem
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(fileItem)
            linkItem = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(linkItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMsg() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtMsg = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.ID = "txtMsg"
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "1000")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtLink() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtLink = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 88%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory NoVal")
            __ctrl.ID = "txtLink"
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnUplFile() As Button
            Dim __ctrl As Button = New Button()
            Me.btnUplFile = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnUplFile"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: auto;")
            __ctrl.Text = "Upload "
            __ctrl.TabIndex = CShort(5)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblfilename() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.lblfilename = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "lblfilename"
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhifilepath() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hifilepath = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hifilepath"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "T"
            __ctrl.Text = "TIMEBASED"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "P"
            __ctrl.Text = "PERIOD WITH TIME"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbScheduleType() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            Me.cmbScheduleType = __ctrl
            __ctrl.ID = "cmbScheduleType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Dim timeBasedItem As ListItem = Me.__BuildControl__control15()
            Dim periodItem As ListItem
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(timeBasedItem)
            periodItem = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(periodItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDailyDisplayFrom() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDailyDisplayFrom = __ctrl
            __ctrl.Name = "txtDailyDisplayFrom"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtDailyDisplayFrom"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDailyDisplayTo() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDailyDisplayTo = __ctrl
            __ctrl.Name = "txtDailyDisplayTo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtDailyDisplayTo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPeriodFrom() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPeriodFrom = __ctrl
            __ctrl.Name = "txtPeriodFrom"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtPeriodFrom"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPeriodTo() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtPeriodTo = __ctrl
            __ctrl.Name = "txtPeriodTo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtPeriodTo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "AC"
            __ctrl.Text = "ALL CLINICS"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "SC"
            __ctrl.Text = "SPECIFIC CLINICS"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "SD"
            __ctrl.Text = "SPECIFIC DISPLAYS"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCmbDisplayedIn() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            Me.CmbDisplayedIn = __ctrl
            __ctrl.ID = "CmbDisplayedIn"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            Dim allClinicsItem As ListItem = Me.__BuildControl__control17()
            Dim specificClinicsItem As ListItem
            Dim specificDisplaysItem As ListItem
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(allClinicsItem)
            specificClinicsItem = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(specificClinicsItem)
            specificDisplaysItem = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(specificDisplaysItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLSTMultiClinic() As CheckBoxList
            Dim __ctrl As CheckBoxList = New CheckBoxList()
            Me.LSTMultiClinic = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "CommonTable"
            __ctrl.CellPadding = 0
            __ctrl.CellSpacing = 0
            __ctrl.RepeatColumns = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%; margin-top: 2px; margin-left: 2%;")
            __ctrl.ID = "LSTMultiClinic"
            __ctrl.TabIndex = CShort(5)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlClinic() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.ddlClinic = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 207px;")
            __ctrl.ID = "ddlClinic"
            __ctrl.AutoPostBack = True
            __ctrl.TabIndex = CShort(5)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCHKSpecificDisplay() As CheckBoxList
            Dim __ctrl As CheckBoxList = New CheckBoxList()
            Me.CHKSpecificDisplay = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.CssClass = "CommonTable"
            __ctrl.CellPadding = 0
            __ctrl.CellSpacing = 0
            __ctrl.RepeatColumns = 3
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%; margin-top: 2px; margin-left: 7%;")
            __ctrl.ID = "CHKSpecificDisplay"
            __ctrl.TabIndex = CShort(5)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As Button
            Dim __ctrl As Button = New Button()
            Me.btnClose = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnClose"
            __ctrl.CssClass = "NewButton FooterButton FooterButtonInner"
            __ctrl.Text = "Close [Alt+O]"
            __ctrl.ToolTip = "Close"
            __ctrl.TabIndex = CShort(7)
            __ctrl.AccessKey = "O"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBTNClear() As Button
            Dim __ctrl As Button = New Button()
            Me.BTNClear = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "BTNClear"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Clear"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 60px; display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivMsgsEntry() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divMsgsEntry = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Visible = False
            __ctrl.ID = "divMsgsEntry"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder MsgEntryDiv")
            Dim msgTypeSelect As HtmlSelect
            Dim dailyFromText As HtmlInputText
            Dim dailyToText As HtmlInputText
            Dim periodFromText As HtmlInputText
            Dim periodToText As HtmlInputText
            Dim displayedInSelect As HtmlSelect
            Dim multiClinicList As CheckBoxList
            Dim clinicList As DropDownList
            Dim specificDisplayList As CheckBoxList
            Dim closeButton As Button
            Dim clearButton As Button
            Dim activeCheckBox As HtmlInputCheckBox
            Dim typeSelect As HtmlSelect
            Dim messageText As HtmlTextArea
            Dim linkText As HtmlTextArea
            Dim uploadButton As Button
            Dim fileNameText As HtmlInputText
            Dim filePathHidden As HtmlInputHidden
            Dim scheduleTypeSelect As HtmlSelect
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1595, 506, True))
            msgTypeSelect = Me.__BuildControlcmbMsgType()
            __parser.AddParsedSubObject(msgTypeSelect)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            activeCheckBox = Me.__BuildControlchkMsgActive()
            __parser.AddParsedSubObject(activeCheckBox)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2101, 414, True))
            typeSelect = Me.__BuildControlcmbType()
            __parser.AddParsedSubObject(typeSelect)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2515, 330, True))
            messageText = Me.__BuildControltxtMsg()
            __parser.AddParsedSubObject(messageText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2845, 327, True))
            linkText = Me.__BuildControltxtLink()
            __parser.AddParsedSubObject(linkText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3172, 425, True))
            uploadButton = Me.__BuildControlbtnUplFile()
            __parser.AddParsedSubObject(uploadButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                            "))
            fileNameText = Me.__BuildControllblfilename()
            __parser.AddParsedSubObject(fileNameText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            filePathHidden = Me.__BuildControlhifilepath()
            __parser.AddParsedSubObject(filePathHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3597, 356, True))
            scheduleTypeSelect = Me.__BuildControlcmbScheduleType()
            __parser.AddParsedSubObject(scheduleTypeSelect)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3953, 382, True))
            dailyFromText = Me.__BuildControltxtDailyDisplayFrom()
            __parser.AddParsedSubObject(dailyFromText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>To &nbsp;&nbsp;" & vbCrLf & "                                         "))
            dailyToText = Me.__BuildControltxtDailyDisplayTo()
            __parser.AddParsedSubObject(dailyToText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4335, 362, True))
            periodFromText = Me.__BuildControltxtPeriodFrom()
            __parser.AddParsedSubObject(periodFromText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>To &nbsp;&nbsp;" & vbCrLf & "                                        "))
            periodToText = Me.__BuildControltxtPeriodTo()
            __parser.AddParsedSubObject(periodToText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4697, 309, True))
            displayedInSelect = Me.__BuildControlCmbDisplayedIn()
            __parser.AddParsedSubObject(displayedInSelect)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5006, 387, True))
            multiClinicList = Me.__BuildControlLSTMultiClinic()
            __parser.AddParsedSubObject(multiClinicList)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5393, 465, True))
            clinicList = Me.__BuildControlddlClinic()
            __parser.AddParsedSubObject(clinicList)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5858, 373, True))
            specificDisplayList = Me.__BuildControlCHKSpecificDisplay()
            __parser.AddParsedSubObject(specificDisplayList)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6231, 280, True))
            closeButton = Me.__BuildControlbtnClose()
            __parser.AddParsedSubObject(closeButton)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6511, 288, True))
            clearButton = Me.__BuildControlBTNClear()
            __parser.AddParsedSubObject(clearButton)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & vbCrLf & "                            " & vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnSlno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnfilename() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnfilename = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnfilename"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnHoCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnHoCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnHoCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnslnos() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnslnos = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnslnos"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtndelete() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btndelete = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btndelete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button = New Button()
            Me.btSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton FooterButton FooterButtonInner"
            __ctrl.Text = "Save[Alt+S]"
            __ctrl.ToolTip = "Save"
            __ctrl.TabIndex = CShort(6)
            __ctrl.AccessKey = "S"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            __ctrl.UseSubmitBehavior = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim noContentDiv As HtmlGenericControl
            Dim slnoHidden As HtmlInputHidden
            Dim fileNameHidden As HtmlInputHidden
            Dim hoCodeHidden As HtmlInputHidden
            Dim slnosHidden As HtmlInputHidden
            Dim deleteButton As HtmlInputButton
            Dim saveButton As Button
            Dim tsnSlNoHidden As HtmlInputHidden
            Dim periodFromHidden As HtmlInputHidden
            Dim periodToHidden As HtmlInputHidden
            Dim dailyFromHidden As HtmlInputHidden
            Dim dailyToHidden As HtmlInputHidden
            Dim viewMsgsDiv As HtmlGenericControl
            Dim backgroundDiv As HtmlGenericControl
            Dim msgsEntryDiv As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            noContentDiv = Me.__BuildControlDivNoContent()
            __parser.AddParsedSubObject(noContentDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
            tsnSlNoHidden = Me.__BuildControlhdnTsnSlNo()
            __parser.AddParsedSubObject(tsnSlNoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            periodFromHidden = Me.__BuildControlhdnperiodfrom()
            __parser.AddParsedSubObject(periodFromHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            periodToHidden = Me.__BuildControlhdnperiodto()
            __parser.AddParsedSubObject(periodToHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            dailyFromHidden = Me.__BuildControlhdnDailyDisplayFrom()
            __parser.AddParsedSubObject(dailyFromHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            dailyToHidden = Me.__BuildControlhdnDailyDisplayto()
            __parser.AddParsedSubObject(dailyToHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
            viewMsgsDiv = Me.__BuildControlDivViewMsgs()
            __parser.AddParsedSubObject(viewMsgsDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                        "))
            backgroundDiv = Me.__BuildControldivBackground()
            __parser.AddParsedSubObject(backgroundDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
            msgsEntryDiv = Me.__BuildControldivMsgsEntry()
            __parser.AddParsedSubObject(msgsEntryDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        " & vbCrLf & vbCrLf & "                        "))
            slnoHidden = Me.__BuildControlhdnSlno()
            __parser.AddParsedSubObject(slnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            fileNameHidden = Me.__BuildControlhdnfilename()
            __parser.AddParsedSubObject(fileNameHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            hoCodeHidden = Me.__BuildControlhdnHoCode()
            __parser.AddParsedSubObject(hoCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            slnosHidden = Me.__BuildControlhdnslnos()
            __parser.AddParsedSubObject(slnosHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            deleteButton = Me.__BuildControlbtndelete()
            __parser.AddParsedSubObject(deleteButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        <div id=""divcancel"" style=""display: none; font-size: 14px;"">" & vbCrLf & "                            Are you sure you want to delete this message?" & vbCrLf & "                        </div>" & vbCrLf & "                           "))
            saveButton = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(saveButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnAddMessage() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            Me.btnAddMessage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnAddMessage"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; width: 16px; border: none;")
            __ctrl.ImageUrl = "img/add.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            __ctrl.TabIndex = CShort(4)
            __ctrl.AccessKey = "N"
            __ctrl.ToolTip = "New Message"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivAddMessage() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divAddMessage = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divAddMessage"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Add Message")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TVButton NewButton FooterButton")
            Dim addMessageButton As ImageButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            addMessageButton = Me.__BuildControlbtnAddMessage()
            __parser.AddParsedSubObject(addMessageButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As Control)
            Dim addMessageDiv As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            addMessageDiv = Me.__BuildControldivAddMessage()
            __parser.AddParsedSubObject(addMessageDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluplFooter() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.uplFooter = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
            __ctrl.ID = "uplFooter"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim loadMessageProgress As UpdateProgress
            Dim infoDivControl As HtmlGenericControl
            Dim mainPanel As UpdatePanel
            Dim footerPanel As UpdatePanel
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            scriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(scriptManager)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        <div id=""divSummary"" class=""SummaryInfo LGBorder"">" & vbCrLf & "            <div id=""divErrorMessage"" style=""display: none;"">" & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            <div>" & vbCrLf & "                "))
            loadMessageProgress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(loadMessageProgress)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                "))
            infoDivControl = Me.__BuildControlinfodiv()
            __parser.AddParsedSubObject(infoDivControl)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            mainPanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(mainPanel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "        <div id=""divFooterTools"" class=""FooterTools LGBorder"">" & vbCrLf & "            "))
            footerPanel = Me.__BuildControluplFooter()
            __parser.AddParsedSubObject(footerPanel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "                             " & vbCrLf & "        <iframe id=""frame1"" style=""width: 600px; height: 500px; border: 0px; display: none""></iframe>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As tv_tvmessages_aspx)
            __ctrl.EnableEventValidation = False
            Me.InitializeCulture()
            Dim form As HtmlForm
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6799, 16844, True))
            form = Me.__BuildControlform1()
            __parser.AddParsedSubObject(form)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(tv_tvmessages_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(tv_tvmessages_aspx.__fileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -276776126
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
