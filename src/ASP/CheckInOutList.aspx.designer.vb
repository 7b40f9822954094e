Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class mrd_checkinoutlist_aspx
        Inherits Global.MRD_CheckInOutList

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/MRD/CheckInOutList.aspx"
            If Not mrd_checkinoutlist_aspx.__initialized Then
                mrd_checkinoutlist_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/MRD/CheckInOutList.aspx"
                dependencies(1) = "~/MRD/CheckInOutList.aspx.vb"
                mrd_checkinoutlist_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                mrd_checkinoutlist_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Me.Head1 = ctrl
            ctrl.ID = "Head1"
            Dim emrStyleLink As HtmlLink = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(emrStyleLink)
            Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control3()
            parser.AddParsedSubObject(jqueryUiLink)
            Dim patientRecordLink As HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(patientRecordLink)
            Dim nsStyleLink As HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(nsStyleLink)
            Dim dateTimePickerLink As HtmlLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(dateTimePickerLink)
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
            Return ctrl
        End Function

        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 512, True)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 512, 3250, True)
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 3762, 348, True)
            __w.Write(DateTime.Now.AddMinutes(15).ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 4110, 8050, True)
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 12160, 368, True)
            __w.Write(DateTime.Now.AddMinutes(15).ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 12528, 973, True)
            __w.Write(DateTime.Now.AddMinutes(15).ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 13501, 3573, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            ctrl.EnablePartialRendering = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.updateProgress1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblhelpdesk() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblhelpdesk = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: crimson;float: right;margin-right: 44px;")
            ctrl.ID = "lblhelpdesk"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblptno() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblptno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblptno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 0px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Patient ID" & vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtptno() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtptno = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtptno"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtptno"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 54%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChkDate() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.ChkDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.Name = "ChkDate"
            ctrl.ID = "ChkDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "datesearch")
            ctrl.Checked = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 4px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllbldate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lbldate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbldate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 5px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            From Date" & vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReqFrom() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtReqFrom = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtReqFrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReqFrom"
            ctrl.MaxLength = 15
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy hh:mm tt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 25%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Label1"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 5px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            To Date" & vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReqTo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtReqTo = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtReqTo"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReqTo"
            ctrl.MaxLength = 15
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy hh:mm tt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width:  25%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddldoctor() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            Me.ddldoctor = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ddldoctor"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "doc")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 73%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As Button
            Dim ctrl As Button = New Button()
            Me.btnShow = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnShow"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Show [Alt+H]"
            ctrl.AccessKey = "h"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 0px; width: 100px; margin-top: 2px;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnClear = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:100px;margin-top: 2px")
            ctrl.Value = "Clear [Alt+C]"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnslno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnslno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnslno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnptid() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnptid = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnptid"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControloptChartout() As HtmlInputRadioButton
            Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
            Me.optChartout = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            ctrl.ID = "optChartout"
            ctrl.Name = "optop"
            ctrl.Checked = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControloptChkin() As HtmlInputRadioButton
            Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
            Me.optChkin = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            ctrl.ID = "optChkin"
            ctrl.Name = "optop"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 25px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControloptChkout() As HtmlInputRadioButton
            Dim ctrl As HtmlInputRadioButton = New HtmlInputRadioButton()
            Me.optChkout = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "radio")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            ctrl.ID = "optChkout"
            ctrl.Name = "optop"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 25px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "optcheckinhead"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 124px; display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim headSelect As HtmlSelect
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17074, 2078, True))
            headSelect = Me.__BuildControl__control11()
            parser.AddParsedSubObject(headSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19152, 649, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr class=""RwData"">" & vbCrLf & "                                            <td class=""tblRwIndx"" style=""width: 3%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 12%; text-align: left"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""font-size: 12px; width: 8%;"">" & vbCrLf & "                                                <b>")
            ctrl.SetStaticString(3, " </b>" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control13
            Return ctrl
        End Function

        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(CDate(item.DataItem("REQDATE")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(item.DataItem("PTNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnptno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return ctrl
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("PTNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(10, 9)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""font-size: 12px; width: 15%;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                                <b>")
            ctrl.SetStaticString(1, "</b>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 7%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                                ")
            ctrl.SetStaticString(6, vbCrLf & "                                                ")
            ctrl.SetStaticString(7, vbCrLf & "                                            </td>" & vbCrLf & "                                            " & vbCrLf & vbCrLf & "                                            <td style=""width: 10%; text-align: left;white-space:normal;word-break: break-word;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(8, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 3%; text-align: left"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(9, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: left; width: 8%;"">" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control15
            Return ctrl
        End Function

        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PTNAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, Convert.ToString(IIf(item.DataItem("PTTYPE") = "VI", "<img src='../Img/vip.png' alt='' title='VIP patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(item.DataItem("PTTYPE") = "VV", "<img src='../Img/vvip.png' alt='' title='VVIP patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(item.DataItem("emergency") = "Y", "<img src='../Img/Emergency.png' alt='' title='Emergency' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(IIf(item.DataItem("BK_SLNO").ToString() <> "", "<img src='../Img/Appointment.png' alt='' title='Appointment' style='padding: 0px;cursor: pointer;width:16px;'>", "<img src='../Img/visit.png' alt='' title='Direct Visit' style='padding: 0px;cursor: pointer;'>"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(IIf(item.DataItem("CHC_TYPE") = "N", "<img src='../Img/newpatient.png' alt='' title='New Patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, Convert.ToString(IIf(item.DataItem("PTC_SCANNED") = "N", "", "<img src='../Img/Attach.png' alt='' title=' Scanned File' style='padding: 0px;cursor: default;width:18px;'  />"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, Convert.ToString(item.DataItem("SESION"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, Convert.ToString(IIf(item.DataItem("CMC_CHECKINSLNO") = "0", "", "<img  id='trackchart' class='track NewButton' src='../Img/trackchart.png' title='Click to Track Chart' style='cursor: pointer; margin-right:5px;    margin-top: 0px;padding: 2px;' />"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chartout")
            ctrl.ID = "ChkMark"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "0"
            ctrl.Text = "Select"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "A"
            ctrl.Text = "Admission"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "C"
            ctrl.Text = "Casualty"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "D"
            ctrl.Text = "Doctor"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "H"
            ctrl.Text = "Help Desk"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "M"
            ctrl.Text = "MRD"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "Optto"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkinto")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:98%;")
            Dim selectItem As ListItem = Me.__BuildControl__control18()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Dim admissionItem As ListItem = Me.__BuildControl__control19()
            parser.AddParsedSubObject(admissionItem)
            Dim casualtyItem As ListItem = Me.__BuildControl__control20()
            parser.AddParsedSubObject(casualtyItem)
            Dim doctorItem As ListItem = Me.__BuildControl__control21()
            parser.AddParsedSubObject(doctorItem)
            Dim helpDeskItem As ListItem = Me.__BuildControl__control22()
            parser.AddParsedSubObject(helpDeskItem)
            Dim recordsItem As ListItem = Me.__BuildControl__control23()
            parser.AddParsedSubObject(recordsItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "optcheckinto"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 150px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "remark")
            ctrl.ID = "txtchartoutremark"
            ctrl.MaxLength = 75
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & vbCrLf & "                                            <td class=""hide"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control26
            Return ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.DataItem("SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnernslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndocode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("docode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnvisitno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("vsc_slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnchctype"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CHC_TYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnchdoutdate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("REQDATE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnvisitdate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("VSD_DATE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrefno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
            Return ctrl
        End Function

        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_CHECKINSLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control13()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStart)
            Dim ptnoHidden As HtmlInputHidden = Me.__BuildControl__control14()
            parser.AddParsedSubObject(ptnoHidden)
            Dim rowDetails As DataBoundLiteralControl = Me.__BuildControl__control15()
            parser.AddParsedSubObject(rowDetails)
            Dim markCheck As HtmlInputCheckBox = Me.__BuildControl__control16()
            parser.AddParsedSubObject(markCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: left"">" & vbCrLf & "                                                "))
            Dim toSelect As HtmlSelect = Me.__BuildControl__control17()
            parser.AddParsedSubObject(toSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: left"">" & vbCrLf & "                                                "))
            Dim checkinToSelect As HtmlSelect = Me.__BuildControl__control24()
            parser.AddParsedSubObject(checkinToSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 5%; text-align: left"">" & vbCrLf & "                                                "))
            Dim remarkText As HtmlInputText = Me.__BuildControl__control25()
            parser.AddParsedSubObject(remarkText)
            Dim slnoLiteral As DataBoundLiteralControl = Me.__BuildControl__control26()
            parser.AddParsedSubObject(slnoLiteral)
            Dim ernSlnoHidden As HtmlInputHidden = Me.__BuildControl__control27()
            parser.AddParsedSubObject(ernSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim doctorCodeHidden As HtmlInputHidden = Me.__BuildControl__control28()
            parser.AddParsedSubObject(doctorCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim visitNoHidden As HtmlInputHidden = Me.__BuildControl__control29()
            parser.AddParsedSubObject(visitNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim chcTypeHidden As HtmlInputHidden = Me.__BuildControl__control30()
            parser.AddParsedSubObject(chcTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim outDateHidden As HtmlInputHidden = Me.__BuildControl__control31()
            parser.AddParsedSubObject(outDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim visitDateHidden As HtmlInputHidden = Me.__BuildControl__control32()
            parser.AddParsedSubObject(visitDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim refNoHidden As HtmlInputHidden = Me.__BuildControl__control33()
            parser.AddParsedSubObject(refNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptrpatientlist() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.Rptrpatientlist = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34))
            ctrl.ID = "Rptrpatientlist"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19801, 2199, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr class=""RwData"">" & vbCrLf & "                                            <td class=""tblRwIndx"" style=""width: 3%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control37
            Return ctrl
        End Function

        Public Sub __DataBind__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(CDate(item.DataItem("INOUTDATE")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(item.DataItem("PTNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnptno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return ctrl
        End Function

        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("PTNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(6, 5)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 3%;"">" & vbCrLf & "                                                <img id=""trackchart"" class=""track"" src=""../Img/trackchart.png"" title=""Click to Track Chart"" style=""cursor: pointer; margin-right: 5px;"" />" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: left; width: 10%;"">" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control39
            Return ctrl
        End Function

        Public Sub __DataBind__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, Convert.ToString(IIf(item.DataItem("PTTYPE") = "VI", "<img src='../Img/vip.png' alt='' title='VIP patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(item.DataItem("PTTYPE") = "VV", "<img src='../Img/vvip.png' alt='' title='VVIP patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(item.DataItem("emergency") = "Y", "<img src='../Img/Emergency.png' alt='' title='Emergency' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(IIf(item.DataItem("CHC_TYPE") = "N", "<img src='../Img/newpatient.png' alt='' title='New Registration' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chartout")
            ctrl.ID = "ChkMark"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = ""
            ctrl.Text = "Select"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "B"
            ctrl.Text = "Billing"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "D"
            ctrl.Text = "Doctor"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "G"
            ctrl.Text = "General"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "P"
            ctrl.Text = "Pharmacy"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "Opttype"
            Dim selectItem As ListItem = Me.__BuildControl__control42()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Dim billingItem As ListItem = Me.__BuildControl__control43()
            parser.AddParsedSubObject(billingItem)
            Dim doctorItem As ListItem = Me.__BuildControl__control44()
            parser.AddParsedSubObject(doctorItem)
            Dim generalItem As ListItem = Me.__BuildControl__control45()
            parser.AddParsedSubObject(generalItem)
            Dim pharmacyItem As ListItem = Me.__BuildControl__control46()
            parser.AddParsedSubObject(pharmacyItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As ListItem
            Dim ctrl As ListItem = New ListItem()
            ctrl.Value = "0"
            ctrl.Text = "Select"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "optcheckinto"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px;")
            Dim selectItem As ListItem = Me.__BuildControl__control48()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(selectItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "remark")
            ctrl.ID = "txtchartoutremark"
            ctrl.MaxLength = 75
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & vbCrLf & vbCrLf & "                                            <td class=""hide"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control50
            Return ctrl
        End Function

        Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.DataItem("CMC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncmcslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control51
            Return ctrl
        End Function

        Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndocode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("do_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnvisitno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control53
            Return ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("vsc_slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrefno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control54
            Return ctrl
        End Function

        Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_CHECKINSLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncmctype"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control55
            Return ctrl
        End Function

        Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_TYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control37()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStart)
            Dim ptnoHidden As HtmlInputHidden = Me.__BuildControl__control38()
            parser.AddParsedSubObject(ptnoHidden)
            Dim rowDetails As DataBoundLiteralControl = Me.__BuildControl__control39()
            parser.AddParsedSubObject(rowDetails)
            Dim markCheck As HtmlInputCheckBox = Me.__BuildControl__control40()
            parser.AddParsedSubObject(markCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & vbCrLf & "                                                "))
            Dim typeSelect As HtmlSelect = Me.__BuildControl__control41()
            parser.AddParsedSubObject(typeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 20%;"">" & vbCrLf & vbCrLf & "                                                "))
            Dim checkinToSelect As HtmlSelect = Me.__BuildControl__control47()
            parser.AddParsedSubObject(checkinToSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 18%;"">" & vbCrLf & "                                                "))
            Dim remarkText As HtmlInputText = Me.__BuildControl__control49()
            parser.AddParsedSubObject(remarkText)
            Dim slnoLiteral As DataBoundLiteralControl = Me.__BuildControl__control50()
            parser.AddParsedSubObject(slnoLiteral)
            Dim cmcSlnoHidden As HtmlInputHidden = Me.__BuildControl__control51()
            parser.AddParsedSubObject(cmcSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim doctorCodeHidden As HtmlInputHidden = Me.__BuildControl__control52()
            parser.AddParsedSubObject(doctorCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim visitNoHidden As HtmlInputHidden = Me.__BuildControl__control53()
            parser.AddParsedSubObject(visitNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim refNoHidden As HtmlInputHidden = Me.__BuildControl__control54()
            parser.AddParsedSubObject(refNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim cmcTypeHidden As HtmlInputHidden = Me.__BuildControl__control55()
            parser.AddParsedSubObject(cmcTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRepeaterchkinlist() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.Repeaterchkinlist = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control35))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control56))
            ctrl.ID = "Repeaterchkinlist"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "optcheckinhead"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 140px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim headSelect As HtmlSelect
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22000, 1858, True))
            headSelect = Me.__BuildControl__control58()
            parser.AddParsedSubObject(headSelect)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23858, 561, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr class=""RwData"">" & vbCrLf & "                                            <td class=""tblRwIndx"" style=""width: 3%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control60
            Return ctrl
        End Function

        Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(CDate(item.DataItem("INOUTDATE")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(item.DataItem("PTNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnptno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control61
            Return ctrl
        End Function

        Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("PTNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                         " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(6, vbCrLf & "                                         " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 2%;"">" & vbCrLf & "                                                <img id=""trackchart"" class=""track"" src=""../Img/trackchart.png"" title=""Click to Track Chart""" & vbCrLf & "                                                    style=""cursor: pointer; margin-right: 19px;"" />" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: left; width: 10%;"">" & vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control62
            Return ctrl
        End Function

        Public Sub __DataBind__control62(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, Convert.ToString(IIf(item.DataItem("PTTYPE") = "VI", "<img src='../Img/vip.png' alt='' title='VIP patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(item.DataItem("PTTYPE") = "VV", "<img src='../Img/vvip.png' alt='' title='VVIP patient' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(item.DataItem("emergency") = "Y", "<img src='../Img/Emergency.png' alt='' title='Emergency' style='padding: 0px;cursor: pointer;'>", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(item.DataItem("CHECKOUTTYPE"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(item.DataItem("docoutlet"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chartout")
            ctrl.ID = "ChkMark"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As HtmlSelect
            Dim ctrl As HtmlSelect = New HtmlSelect()
            ctrl.TemplateControl = Me
            ctrl.ID = "optcheckinto"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "opt")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "remark")
            ctrl.ID = "txtchartoutremark"
            ctrl.MaxLength = 75
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & vbCrLf & vbCrLf & "                                            <td class=""hide"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control66
            Return ctrl
        End Function

        Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.DataItem("CMC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncmcslno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control67
            Return ctrl
        End Function

        Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdndocode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control68
            Return ctrl
        End Function

        Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("do_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnvisitno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control69
            Return ctrl
        End Function

        Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("vsc_slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnrefno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control70
            Return ctrl
        End Function

        Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_CHECKINSLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncmctype"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control71
            Return ctrl
        End Function

        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(item.DataItem("CMC_TYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control60()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStart)
            Dim ptnoHidden As HtmlInputHidden = Me.__BuildControl__control61()
            parser.AddParsedSubObject(ptnoHidden)
            Dim rowDetails As DataBoundLiteralControl = Me.__BuildControl__control62()
            parser.AddParsedSubObject(rowDetails)
            Dim markCheck As HtmlInputCheckBox = Me.__BuildControl__control63()
            parser.AddParsedSubObject(markCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 20%;"">" & vbCrLf & vbCrLf & "                                                "))
            Dim checkinToSelect As HtmlSelect = Me.__BuildControl__control64()
            parser.AddParsedSubObject(checkinToSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 15%;"">" & vbCrLf & "                                                "))
            Dim remarkText As HtmlInputText = Me.__BuildControl__control65()
            parser.AddParsedSubObject(remarkText)
            Dim slnoLiteral As DataBoundLiteralControl = Me.__BuildControl__control66()
            parser.AddParsedSubObject(slnoLiteral)
            Dim cmcSlnoHidden As HtmlInputHidden = Me.__BuildControl__control67()
            parser.AddParsedSubObject(cmcSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim doctorCodeHidden As HtmlInputHidden = Me.__BuildControl__control68()
            parser.AddParsedSubObject(doctorCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim visitNoHidden As HtmlInputHidden = Me.__BuildControl__control69()
            parser.AddParsedSubObject(visitNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim refNoHidden As HtmlInputHidden = Me.__BuildControl__control70()
            parser.AddParsedSubObject(refNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim cmcTypeHidden As HtmlInputHidden = Me.__BuildControl__control71()
            parser.AddParsedSubObject(cmcTypeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptrcheckout() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.Rptrcheckout = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control59))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control72))
            ctrl.ID = "Rptrcheckout"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControliFrameGraphPage() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
            Me.iFrameGraphPage = ctrl
            ctrl.ID = "iFrameGraphPage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivchartmove() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divchartmove = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divchartmove"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; position: absolute; top: 10%; left: 10%; width: 77%; height: 90%; background-color: rgb(240, 240, 240);")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow overlay")
            Dim graphFrame As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24419, 750, True))
            graphFrame = Me.__BuildControliFrameGraphPage()
            parser.AddParsedSubObject(graphFrame)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim patientListRepeater As Repeater
            Dim checkinListRepeater As Repeater
            Dim checkoutRepeater As Repeater
            Dim chartMoveDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div id=""DivPatLst"" style=""width: 100%;box-sizing:border-box;margin-top:1px;"" class=""LGBorder"">" & vbCrLf & "                                "))
            patientListRepeater = Me.__BuildControlRptrpatientlist()
            parser.AddParsedSubObject(patientListRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            checkinListRepeater = Me.__BuildControlRepeaterchkinlist()
            parser.AddParsedSubObject(checkinListRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            checkoutRepeater = Me.__BuildControlRptrcheckout()
            parser.AddParsedSubObject(checkoutRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & vbCrLf & "                            "))
            chartMoveDiv = Me.__BuildControldivchartmove()
            parser.AddParsedSubObject(chartMoveDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            </div>" & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim ptnoLabel As HtmlGenericControl
            Dim clearButton As HtmlInputButton
            Dim slnoHidden As HtmlInputHidden
            Dim ptidHidden As HtmlInputHidden
            Dim chartoutOption As HtmlInputRadioButton
            Dim chkinOption As HtmlInputRadioButton
            Dim chkoutOption As HtmlInputRadioButton
            Dim listPanel As UpdatePanel
            Dim ptnoText As HtmlInputText
            Dim dateCheck As HtmlInputCheckBox
            Dim fromLabel As HtmlGenericControl
            Dim fromText As HtmlInputText
            Dim toLabel As HtmlGenericControl
            Dim toText As HtmlInputText
            Dim doctorSelect As HtmlSelect
            Dim showButton As Button
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25169, 390, True))
            ptnoLabel = Me.__BuildControllblptno()
            parser.AddParsedSubObject(ptnoLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ptnoText = Me.__BuildControltxtptno()
            parser.AddParsedSubObject(ptnoText)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25559, 257, True))
            dateCheck = Me.__BuildControlChkDate()
            parser.AddParsedSubObject(dateCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <label id=""lblDatechk""  style=""margin-left: 2px; font-weight: bold; cursor: pointer;"">" & vbCrLf & "                                            Date wise</label>" & vbCrLf & vbCrLf & "                                        "))
            fromLabel = Me.__BuildControllbldate()
            parser.AddParsedSubObject(fromLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            fromText = Me.__BuildControltxtReqFrom()
            parser.AddParsedSubObject(fromText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            toLabel = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(toLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            toText = Me.__BuildControltxtReqTo()
            parser.AddParsedSubObject(toText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    </div>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width:15%;"">" & vbCrLf & "                                    <label><b>Doctor</b></label>" & vbCrLf & "                                    "))
            doctorSelect = Me.__BuildControlddldoctor()
            parser.AddParsedSubObject(doctorSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""vertical-align: middle;width:3%;"">" & vbCrLf & vbCrLf & "                                    "))
            showButton = Me.__BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width:3%;"">"))
            clearButton = Me.__BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            slnoHidden = Me.__BuildControlhdnslno()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ptidHidden = Me.__BuildControlhdnptid()
            parser.AddParsedSubObject(ptidHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td width=""1%"" style=""text-align: center; display: none;"">" & vbCrLf & "                                    "))
            chartoutOption = Me.__BuildControloptChartout()
            parser.AddParsedSubObject(chartoutOption)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25816, 262, True))
            chkinOption = Me.__BuildControloptChkin()
            parser.AddParsedSubObject(chkinOption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <label id=""lblchkin"" for=""optAprv"" style=""font-weight: bold; cursor: pointer;"">" & vbCrLf & "                                        Checked-In List</label>" & vbCrLf & "                                    "))
            chkoutOption = Me.__BuildControloptChkout()
            parser.AddParsedSubObject(chkoutOption)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26078, 409, True))
            listPanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(listPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               " & vbCrLf & "                " & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnShow"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnSave"
            ctrl.EventName = "Click"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnload"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btnchkoutlet"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As AsyncPostBackTrigger
            Dim ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ctrl.ControlID = "btngrph"
            ctrl.EventName = "ServerClick"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim showTrigger As AsyncPostBackTrigger = Me.__BuildControl__control74()
            __ctrl.Add(showTrigger)
            Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control75()
            __ctrl.Add(saveTrigger)
            Dim loadTrigger As AsyncPostBackTrigger = Me.__BuildControl__control76()
            __ctrl.Add(loadTrigger)
            Dim checkoutOutletTrigger As AsyncPostBackTrigger = Me.__BuildControl__control77()
            __ctrl.Add(checkoutOutletTrigger)
            Dim graphTrigger As AsyncPostBackTrigger = Me.__BuildControl__control78()
            __ctrl.Add(graphTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel2 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            ctrl.ID = "UpdatePanel2"
            Me.__BuildControl__control73(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControliFrameGraphPage1() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
            Me.iFrameGraphPage1 = ctrl
            ctrl.ID = "iFrameGraphPage1"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "frame")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 99%; min-width: 99%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As Button = New Button()
            Me.btnSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.Text = "Save [Alt+S]"
            ctrl.CssClass = "NewButton eventSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px;" & vbCrLf & "                       width: 100px;")
            ctrl.UseSubmitBehavior = False
            ctrl.TabIndex = 10
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnchkouttype() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnchkouttype = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnchkouttype"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnload() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnload = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnload"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnchkoutlet() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnchkoutlet = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnchkoutlet"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtngrph() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btngrph = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btngrph"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnseldoc() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnseldoc = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnseldoc"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcheckinoutlist() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.checkinoutlist = ctrl
            ctrl.ID = "checkinoutlist"
            Dim scriptManagerCtrl As ScriptManager
            Dim graphButton As HtmlInputButton
            Dim selDocHidden As HtmlInputHidden
            Dim progressCtrl As UpdateProgress
            Dim helpDeskLabel As HtmlGenericControl
            Dim mainPanel As UpdatePanel
            Dim graphFrame As HtmlGenericControl
            Dim saveButton As Button
            Dim checkoutTypeHidden As HtmlInputHidden
            Dim loadButton As HtmlInputButton
            Dim checkoutOutletButton As HtmlInputButton
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            scriptManagerCtrl = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            progressCtrl = Me.__BuildControlupdateProgress1()
            parser.AddParsedSubObject(progressCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            Chart Out List For Check-In" & vbCrLf & "        "))
            helpDeskLabel = Me.__BuildControllblhelpdesk()
            parser.AddParsedSubObject(helpDeskLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26487, 627, True))
            mainPanel = Me.__BuildControlUpdatePanel2()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""CallingPage"" style=""display: none"">" & vbCrLf & "        "))
            graphFrame = Me.__BuildControliFrameGraphPage1()
            parser.AddParsedSubObject(graphFrame)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27114, 3573, True))
            saveButton = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30687, 357, True))
            checkoutTypeHidden = Me.__BuildControlhdnchkouttype()
            parser.AddParsedSubObject(checkoutTypeHidden)
            parser.AddParsedSubObject(New LiteralControl("                 " & vbCrLf & "                    "))
            loadButton = Me.__BuildControlbtnload()
            parser.AddParsedSubObject(loadButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            checkoutOutletButton = Me.__BuildControlbtnchkoutlet()
            parser.AddParsedSubObject(checkoutOutletButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            graphButton = Me.__BuildControlbtngrph()
            parser.AddParsedSubObject(graphButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            selDocHidden = Me.__BuildControlhdnseldoc()
            parser.AddParsedSubObject(selDocHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & vbCrLf & "                </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As mrd_checkinoutlist_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlcheckinoutlist()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(mrd_checkinoutlist_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(mrd_checkinoutlist_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1821409888
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
