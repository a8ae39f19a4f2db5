Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class ip_birthentrysearch_aspx
        Inherits Global.IP_BirthEntrySearch
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/IP/BirthEntrySearch.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/IP/BirthEntrySearch.aspx"
                dependencies(1) = "~/IP/BirthEntrySearch.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Content = "width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0"
            meta.Name = "viewport"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Birth Entry Search"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim title As HtmlTitle
            Dim link1, link2, link3, link4 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(meta)
            title = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control5()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control6()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control7()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control8()
            parser.AddParsedSubObject(link4)
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return head
        End Function

        Private Sub __Render__control2(writer As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(writer)
            parameterContainer.Controls(1).RenderControl(writer)
            parameterContainer.Controls(2).RenderControl(writer)
            parameterContainer.Controls(3).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 0, 349, True)
            parameterContainer.Controls(4).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 349, 296, True)
            parameterContainer.Controls(5).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 645, 1929, True)
            writer.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(writer, 2574, 923, True)
            writer.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Module")))
            Me.WriteUTF8ResourceString(writer, 3497, 3751, True)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivRightCloseButton11() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivRightCloseButton11 = div
            div.ID = "DivRightCloseButton11"
            DirectCast(div, IAttributeAccessor).SetAttribute("style", "position: fixed; top: 0px; right: 4px; width: 15px; height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "            "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltitile() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            titile = div
            div.ID = "titile"
            DirectCast(div, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            Dim closeButton As HtmlGenericControl
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Birth Entry" & vbCrLf & vbCrLf & "                    "))
            closeButton = __BuildControlDivRightCloseButton11()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchFromdate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSearchFromdate = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            DirectCast(input, IAttributeAccessor).SetAttribute("placeHolder", "dd/MM/yyyy")
            input.ID = "txtSearchFromdate"
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchToDate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSearchToDate = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 70px;")
            DirectCast(input, IAttributeAccessor).SetAttribute("placeHolder", "dd/MM/yyyy")
            input.ID = "txtSearchToDate"
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchPatientID() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSearchPatientID = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtSearchPatientID"
            input.MaxLength = 10
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchPatientName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSearchPatientName = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtSearchPatientName"
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearchBirthEntry() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnSearchBirthEntry = button
            DirectCast(button, IAttributeAccessor).SetAttribute("type", "button")
            DirectCast(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(button, IAttributeAccessor).SetAttribute("title", "click to search")
            button.ID = "btnSearchBirthEntry"
            DirectCast(button, IAttributeAccessor).SetAttribute("accesskey", "R")
            button.Value = "Search [Alt+R]"
            DirectCast(button, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClearSearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnClearSearch = button
            DirectCast(button, IAttributeAccessor).SetAttribute("type", "button")
            DirectCast(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(button, IAttributeAccessor).SetAttribute("title", "Click to clear")
            button.ID = "btnClearSearch"
            DirectCast(button, IAttributeAccessor).SetAttribute("accesskey", "C")
            button.Value = "Clear [Alt+C]"
            DirectCast(button, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7248, 909, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As Label
            Dim label As New Label()
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lblbrddate"
            AddHandler label.DataBinding, AddressOf __DataBinding__control12
            Return label
        End Function

        Public Sub __DataBinding__control12(sender As Object, e As EventArgs)
            Dim label As Label = DirectCast(sender, Label)
            Dim container As RepeaterItem = DirectCast(label.BindingContainer, RepeaterItem)
            label.Text = Convert.ToString(container.DataItem("BRD_DATE"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control13
            Return literal
        End Function

        Public Sub __DataBind__control13(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidIPOPSTatus"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control14
            Return hidden
        End Function

        Public Sub __DataBinding__control14(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(IIf(IsDBNull(container.DataItem("ip_no")), "OP", "IP"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidIpNO"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
            Return hidden
        End Function

        Public Sub __DataBinding__control15(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            Dim container As RepeaterItem = DirectCast(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(IIf(IsDBNull(container.DataItem("ip_no")), "", container.DataItem("ip_no")), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            literal.SetStaticString(2, vbCrLf & "                                            ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control16
            Return literal
        End Function

        Public Sub __DataBind__control16(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = DirectCast(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("BRC_HUSBAND"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdBrslNo"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(sender As Object, e As EventArgs)
            Dim hidden As HiddenField = DirectCast(sender, HiddenField)
            Dim container As RepeaterItem = DirectCast(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(container.DataItem("BR_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(container As Control)
            Dim dateLabel As Label
            Dim patientNoLiteral As DataBoundLiteralControl
            Dim statusHidden, ipNoHidden As HtmlInputHidden
            Dim namesLiteral As DataBoundLiteralControl
            Dim serialHidden As HiddenField
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            " & vbCrLf & "                                            "))
            dateLabel = __BuildControl__control12()
            parser.AddParsedSubObject(dateLabel)
            patientNoLiteral = __BuildControl__control13()
            parser.AddParsedSubObject(patientNoLiteral)
            statusHidden = __BuildControl__control14()
            parser.AddParsedSubObject(statusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ipNoHidden = __BuildControl__control15()
            parser.AddParsedSubObject(ipNoHidden)
            namesLiteral = __BuildControl__control16()
            parser.AddParsedSubObject(namesLiteral)
            serialHidden = __BuildControl__control17()
            parser.AddParsedSubObject(serialHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptBirthSearch() As Repeater
            Dim rpt As New Repeater()
            rptBirthSearch = rpt
            rpt.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            rpt.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            rpt.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18))
            rpt.ID = "rptBirthSearch"
            Return rpt
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldvMain() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            dvMain = div
            div.TemplateControl = Me
            div.ID = "dvMain"
            DirectCast(div, IAttributeAccessor).SetAttribute("style", "width: 100%; padding: 3px;box-sizing:border-box;margin-top:36px;height:553px")
            DirectCast(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim fromDate, toDate, patientId, patientName As HtmlInputText
            Dim searchButton, clearButton As HtmlInputButton
            Dim rpt As Repeater
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8157, 340, True))
            fromDate = __BuildControltxtSearchFromdate()
            parser.AddParsedSubObject(fromDate)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                    <td>To</td>" & vbCrLf & "                                    <td>"))
            toDate = __BuildControltxtSearchToDate()
            parser.AddParsedSubObject(toDate)
            parser.AddParsedSubObject(New LiteralControl("</td>  " & vbCrLf & "                                    <td>Patient ID</td>                               " & vbCrLf & "                                    <td>"))
            patientId = __BuildControltxtSearchPatientID()
            parser.AddParsedSubObject(patientId)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                    <td>Patient Name</td>" & vbCrLf & "                                    <td> "))
            patientName = __BuildControltxtSearchPatientName()
            parser.AddParsedSubObject(patientName)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                    <td> "))
            searchButton = __BuildControlbtnSearchBirthEntry()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                    <td>"))
            clearButton = __BuildControlbtnClearSearch()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8497, 292, True))
            rpt = __BuildControlrptBirthSearch()
            parser.AddParsedSubObject(rpt)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(container As Control)
            Dim mainDiv As HtmlGenericControl
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
            mainDiv = __BuildControldvMain()
            parser.AddParsedSubObject(mainDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            panel.ID = "UpdatePanel1"
            panel.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim titleDiv As HtmlGenericControl
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div>" & vbCrLf & "            "))
            titleDiv = __BuildControltitile()
            parser.AddParsedSubObject(titleDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "            "))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(page As ip_birthentrysearch_aspx)
            InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1428018036
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
