' Builds the whole control tree of the discharge analysis page on top of its code-behind base
' class. The tree is a head with a title and stylesheets, then a server form that holds a script
' manager and an update panel. The panel's template lays out patient labels, date boxes, hidden
' fields and a save button. FrameworkInitialize starts construction: it points the page at a
' shared string resource and calls __BuildControlTree. That method nests the builders head, form,
' update panel and template, and each builder returns a control that its caller adds through
' IParserAccessor. Static markup comes from inline literals or from slices of that resource, and
' the slice offsets and lengths tile it end to end. Each builder that names a control also stores
' it in the matching inherited field, so server code reaches the markup through those fields.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class for ~/MRD/MRDDischargeAnalysisType.aspx; it inherits MRD_MRDDischargeAnalysisType
    ''' and declares none of the control fields it assigns, so the handlers and fields come from the
    ''' base, and this class adds only markup construction and page settings.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class mrd_mrddischargeanalysistype_aspx
        Inherits Global.MRD_MRDDischargeAnalysisType

        ''' <summary>
        ''' Shared by all instances of the page type, so the resource read and dependency wrapping
        ''' in the constructor run only on the first construction in the application domain; later
        ''' instances reuse the two cached objects below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource; CreateResourceBasedLiteralControl cuts static HTML
        ''' blocks out of it by offset and length once FrameworkInitialize has set it as the
        ''' resource pointer.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the .aspx and its code file, built once and registered on every instance
        ''' in FrameworkInitialize through AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets per-instance state on every construction, fills the two shared fields only when
        ''' __initialized is still False, and then sets the script timeout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Set on every instance and outside the once-only block, because it belongs to this
            ' object rather than to the shared cache.
            Me.AppRelativeVirtualPath = "~/MRD/MRDDischargeAnalysisType.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 1 gives an array of exactly two slots, indexes 0 and 1, one
                ' for the markup file and one for its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/MRD/MRDDischargeAnalysisType.aspx"
                dependencies(1) = "~/MRD/MRDDischargeAnalysisType.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both shared fields hold their values, so later constructions skip
                ' the block and find the cache already filled.
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds: 30,000,000 s is about 347 days, far beyond the
            ' 110-second default. It is assigned on every construction, not only the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False stops the framework from binding methods such as Page_Load by name, so base-class
        ''' handlers run only when they are attached explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the &lt;title&gt;; the caption is added as a parsed literal child, so it renders
        ''' between the title tags.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Discharge Analysis"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds a stylesheet &lt;link&gt;. HtmlLink exposes only Href as a property, so rel and
        ''' type are written as raw attributes through IAttributeAccessor. The leading ../ climbs
        ''' one level above the MRD folder named in the page path.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Same pattern as the first stylesheet link, for the patient record styles.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Same stylesheet pattern again; the four links built by control4 to control7 are added to
        ''' the head back to back.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Stylesheet link for the jQuery UI theme used by widgets on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Date-time picker stylesheet; unlike the other four links, the head adds it only after
        ''' the first resource block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles &lt;head&gt; in document order: the title, four stylesheet links, a resource
        ''' block, the picker stylesheet, and a second resource block. When two rules have equal
        ''' specificity, the stylesheet that comes later wins, so reordering these calls can change
        ''' how the page looks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            Dim styleLink As HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(styleLink)
            Dim recordLink As HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(recordLink)
            Dim stationLink As HtmlLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(stationLink)
            Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(jqueryUiLink)
            ' Slice from offset 0 with length 434 ends at 434, exactly where the next slice
            ' begins; the final True marks the text as ASCII only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 434, True))
            Dim pickerLink As HtmlLink = Me.__BuildControl__control8()
            parser.AddParsedSubObject(pickerLink)
            ' 434 + 12012 = 12446, the offset at which the update panel's template takes its first
            ' slice, so the resource is used as one unbroken run across builders.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(434, 12012, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the ScriptManager and stores it in ScriptManager1; the form adds it before
        ''' UpdatePanel1, since an update panel needs a script manager already on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty display div: only whitespace is parsed into it, so anything it shows must be set
        ''' later through the divLbl_pId field or by its client ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_pId = ctrl
            ' TemplateControl ties the div to this page directly; builders below that skip this
            ' line get the page through Control.TemplateControl once their parent is in the tree.
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_pId"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            ' The literal only keeps the markup's indentation; setting InnerText or InnerHtml on
            ' the field replaces it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same empty display div pattern as divLbl_pId, reachable as divLbl_IpNo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_IpNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_IpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same empty div pattern; the template places it under the Discharged Doctor caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_DocName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_DocName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_DocName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same empty div pattern; the template places it under the Admitted Doctor caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_AdmitDoctor() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_AdmitDoctor = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_AdmitDoctor"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same empty div pattern, placed last in the left column under Room Type.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_RoomType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_RoomType"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden input with no initial value; whatever value it holds when the form is submitted
        ''' is posted back and readable through hdnServerDate.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnServerDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnServerDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnServerDate"
            Return ctrl
        End Function

        ''' <summary>
        ''' Same empty div pattern, the first labelled div in the right column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_PatientName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_PatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_AdmitDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_NursingStation = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_NursingStation"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Room div with an inline width of 20% and no side padding. Together with the Bed caption
        ''' at 7% and the bed div at 23.2%, the three take 50.2% of the enclosing column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Room() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.Div_Room = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Div_Room"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 20%; padding-left: 0px; padding-right: 0px")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Bed number div, built right after the Bed caption, with a 23.2% width and no side
        ''' padding.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLbl_BedNo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_BedNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 23.2%; padding-left: 0px; padding-right: 0px")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption div with fixed text and no ID or field, so server code can reach it only by
        ''' walking the control tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Discharge Date" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Read-only text box: the browser blocks typing, but the value still posts back;
        ''' autocomplete=off stops the browser from offering earlier entries. No TemplateControl is
        ''' set here, so the page is taken from its parent div.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_DischargeDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txt_DischargeDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_DischargeDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; margin-left:5%; font-weight:bold;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Borderless wrapper at 58% width that holds the discharge date box between two whitespace
        ''' literals.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;width: 58%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim dischargeDateText As HtmlInputText = Me.__BuildControltxt_DischargeDate()
            parser.AddParsedSubObject(dischargeDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' An HtmlGenericControl with tag label renders a plain &lt;label&gt; element, not a Label
        ''' web control. It starts with whitespace only, and server code changes it through
        ''' lblAdmitedDays.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblAdmitedDays() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Me.lblAdmitedDays = ctrl
            ctrl.ID = "lblAdmitedDays"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px; color: #076BAD;margin-top:0px")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Full-width wrapper for the admitted-days label; the template puts it in the right-hand
        ''' 45% block beside the discharge date.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim admittedDaysLabel As HtmlGenericControl = Me.__BuildControllblAdmitedDays()
            parser.AddParsedSubObject(admittedDaysLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Fixed caption for the actual release date row; it has no ID, like the other unnamed
        ''' captions.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Actual Release Date" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Read-only like the discharge date box, but with a fixed 200px width instead of a
        ''' percentage.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReleasedate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtReleasedate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReleasedate"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px")
            Return ctrl
        End Function

        ''' <summary>
        ''' Borderless wrapper around the release date box, built the same way as the discharge date
        ''' wrapper but without a width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim releaseDateText As HtmlInputText = Me.__BuildControltxtReleasedate()
            parser.AddParsedSubObject(releaseDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Unlike the other captions, this one has an ID and a field, so server code can change or
        ''' hide the Reason of Discharge caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivlbl_Discharge() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divlbl_Discharge = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            ctrl.ID = "divlbl_Discharge"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Reason of Discharge" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Read-only reason box; it sets TemplateControl itself, while the other three text boxes
        ''' leave it unset.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_discType() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txt_discType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_discType"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 200px")
            Return ctrl
        End Function

        ''' <summary>
        ''' First of four hidden inputs that sit together after the reason box. All start empty
        ''' here, and each posts its current value back with the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHidDischargeDate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidDischargeDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "HidDischargeDate"
            ctrl.Name = "HidDischargeDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Second hidden input of the group, built the same way as HidDischargeDate.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHidDischargeTime() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidDischargeTime = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "HidDischargeTime"
            ctrl.Name = "HidDischargeTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Third hidden input of the group, same pattern.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHidMaxTime() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HidMaxTime = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "HidMaxTime"
            ctrl.Name = "HidMaxTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Last hidden input of the group; it is the final control before the reason div closes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidactualreleasedate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidactualreleasedate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hidactualreleasedate"
            ctrl.Name = "hidactualreleasedate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Fixed caption for the analysis type row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt1")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Discharge Analysis Type" & vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The only text box built here without readonly, so it is the one the user can type into.
        ''' Mandatory is just a CSS class on the element, and the class by itself does not make the
        ''' value required on the server.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxt_disAnlysType() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txt_disAnlysType = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txt_disAnlysType"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 198px")
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden companion placed right after the analysis type box in the same div; it is empty
        ''' unless code sets it, and it posts back with the box.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDiscStatus() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnDiscStatus = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDiscStatus"
            Return ctrl
        End Function

        ''' <summary>
        ''' Second hidden companion of the analysis type box, built with the same pattern as
        ''' hdnDiscStatus.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDiscAnlysCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnDiscAnlysCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDiscAnlysCode"
            Return ctrl
        End Function

        ''' <summary>
        ''' Groups the analysis type box and its two hidden companions in one borderless div, in
        ''' that order, with whitespace literals between them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim analysisTypeText As HtmlInputText = Me.__BuildControltxt_disAnlysType()
            parser.AddParsedSubObject(analysisTypeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim discStatusHidden As HtmlInputHidden = Me.__BuildControlhdnDiscStatus()
            parser.AddParsedSubObject(discStatusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim analysisCodeHidden As HtmlInputHidden = Me.__BuildControlhdnDiscAnlysCode()
            parser.AddParsedSubObject(analysisCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden input that renders with the value ReqDis; unless client script changes it, the
        ''' same value comes back on every postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtChangeEvent() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.txtChangeEvent = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtChangeEvent"
            ctrl.ID = "txtChangeEvent"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = "ReqDis"
            Return ctrl
        End Function

        ''' <summary>
        ''' Save button. AccessKey s matches the Alt+S hint in its text, and the inline Style fixes
        ''' its size on top of the NewButton class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As New Button()
            Me.btSave = ctrl
            ctrl.TemplateControl = Me
            ' Applies any stylesheet-theme skin for Button before the explicit properties below
            ' are set, so those explicit values override the skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AccessKey = "s"
            CType(ctrl, IAttributeAccessor).SetAttribute("name", "SaveButton")
            ctrl.CssClass = "NewButton"
            ctrl.ID = "btSave"
            ctrl.Text = "Save[Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height:30px; padding: 5px; width: 100px;")
            ' False renders an input of type button that posts back through the framework's
            ' postback script instead of a native submit; the click still raises the server Click
            ' event.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the update panel's content container when the panel instantiates its template, so
        ''' every field assigned below stays Nothing until then. Content runs in this order: a
        ''' resource block, left-column patient labels, right-column labels, the date rows, the
        ''' reason row with four hidden fields, the analysis type row, then the change-event field
        ''' and save button between more resource blocks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Offset 12446 continues where the head's last slice ended (434 + 12012); 12446 + 391
            ' = 12837 is where the next slice in this template begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12446, 391, True))
            Dim pIdDiv As HtmlGenericControl = Me.__BuildControldivLbl_pId()
            parser.AddParsedSubObject(pIdDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Ip No." & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim ipNoDiv As HtmlGenericControl = Me.__BuildControldivLbl_IpNo()
            parser.AddParsedSubObject(ipNoDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Discharged Doctor" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim docNameDiv As HtmlGenericControl = Me.__BuildControldivLbl_DocName()
            parser.AddParsedSubObject(docNameDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Admitted Doctor" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim admitDoctorDiv As HtmlGenericControl = Me.__BuildControldivLbl_AdmitDoctor()
            parser.AddParsedSubObject(admitDoctorDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Room Type" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim roomTypeDiv As HtmlGenericControl = Me.__BuildControldivLbl_RoomType()
            parser.AddParsedSubObject(roomTypeDiv)
            ' Closes the left column and opens a right column at 60% width, with the server-date
            ' hidden field as its first control.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""bedshift_popup_rht"" style=""width:60%;"">" & vbCrLf & "                        "))
            Dim serverDateHidden As HtmlInputHidden = Me.__BuildControlhdnServerDate()
            parser.AddParsedSubObject(serverDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Patient Name" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim patientNameDiv As HtmlGenericControl = Me.__BuildControldivLbl_PatientName()
            parser.AddParsedSubObject(patientNameDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Admission Date" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim admitDateDiv As HtmlGenericControl = Me.__BuildControldivLbl_AdmitDate()
            parser.AddParsedSubObject(admitDateDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Nursing Station" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim nursingStationDiv As HtmlGenericControl = Me.__BuildControldivLbl_NursingStation()
            parser.AddParsedSubObject(nursingStationDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""Clear"">" & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Room" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim roomDiv As HtmlGenericControl = Me.__BuildControlDiv_Room()
            parser.AddParsedSubObject(roomDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""bedshift_popup_txt1"" style=""width: 7%; margin-top: 1%; margin-left: 2px;"">" & vbCrLf & "                            Bed" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            Dim bedNoDiv As HtmlGenericControl = Me.__BuildControldivLbl_BedNo()
            parser.AddParsedSubObject(bedNoDiv)
            ' After the right column closes, the date rows begin in a left block of 54% width with
            ' a 5% left margin.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "               " & vbCrLf & "                " & vbCrLf & "            " & vbCrLf & "                    <div class=""bedshift_popup_lft"" style=""width: 54%; margin-left:5%;"">" & vbCrLf & "                        "))
            Dim dischargeDateCaption As HtmlGenericControl = Me.__BuildControl__control10()
            parser.AddParsedSubObject(dischargeDateCaption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim dischargeDateBox As HtmlGenericControl = Me.__BuildControl__control11()
            parser.AddParsedSubObject(dischargeDateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                     <div class=""bedshift_popup_rht"" style=""width: 45%;"">" & vbCrLf & "                            "))
            Dim admittedDaysBox As HtmlGenericControl = Me.__BuildControl__control12()
            parser.AddParsedSubObject(admittedDaysBox)
            ' 12837 + 294 = 13131, the offset of the slice that follows the analysis type box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12837, 294, True))
            Dim releaseDateCaption As HtmlGenericControl = Me.__BuildControl__control13()
            parser.AddParsedSubObject(releaseDateCaption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim releaseDateBox As HtmlGenericControl = Me.__BuildControl__control14()
            parser.AddParsedSubObject(releaseDateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""bedshift_popup_lft"" style=""width: 55%;"">" & vbCrLf & "                        "))
            Dim dischargeCaption As HtmlGenericControl = Me.__BuildControldivlbl_Discharge()
            parser.AddParsedSubObject(dischargeCaption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""bedshift_popup_txt2"" style=""border: none;"">" & vbCrLf & "                            "))
            Dim discTypeText As HtmlInputText = Me.__BuildControltxt_discType()
            parser.AddParsedSubObject(discTypeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim dischargeDateHidden As HtmlInputHidden = Me.__BuildControlHidDischargeDate()
            parser.AddParsedSubObject(dischargeDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim dischargeTimeHidden As HtmlInputHidden = Me.__BuildControlHidDischargeTime()
            parser.AddParsedSubObject(dischargeTimeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim maxTimeHidden As HtmlInputHidden = Me.__BuildControlHidMaxTime()
            parser.AddParsedSubObject(maxTimeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim releaseDateHidden As HtmlInputHidden = Me.__BuildControlhidactualreleasedate()
            parser.AddParsedSubObject(releaseDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                  " & vbCrLf & "                    <div class=""bedshift_popup_lft"" style=""width: 55%;"">" & vbCrLf & "                        "))
            Dim analysisTypeCaption As HtmlGenericControl = Me.__BuildControl__control15()
            parser.AddParsedSubObject(analysisTypeCaption)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim analysisTypeBox As HtmlGenericControl = Me.__BuildControl__control16()
            parser.AddParsedSubObject(analysisTypeBox)
            ' 13131 + 406 = 13537, the offset of the slice that follows the save button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13131, 406, True))
            Dim changeEventHidden As HtmlInputHidden = Me.__BuildControltxtChangeEvent()
            parser.AddParsedSubObject(changeEventHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim saveButton As Button = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            ' 13537 + 265 = 13802, the offset the form builder reads right after the script
            ' manager, so the template's slices fill the range from 12446 to 13802.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13537, 265, True))
        End Sub

        ''' <summary>
        ''' Creates UpdatePanel1 and hands it __BuildControl__control9 as its content template, so
        ''' the panel rather than this builder creates the inner controls.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ' BuildTemplateMethod wraps the template builder as a delegate, and
            ' CompiledTemplateBuilder calls it with the panel's content container as the control
            ' to fill.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            ctrl.ID = "UpdatePanel1"
            ' Mono's UpdatePanel takes no attributes, so there the panel renders without this style.
            ' CObj keeps the test for run time: the compiler sees the panel implement the interface and would cast directly.
            TryCast(CObj(ctrl), IAttributeAccessor)?.SetAttribute("style", "width:100%;height:100%; ")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the server form DischargeRequest. The ScriptManager is added before the
        ''' UpdatePanel, which the panel needs, and resource slice 13802 to 14360 (13802 + 558) sits
        ''' between them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDischargeRequest() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.DischargeRequest = ctrl
            ctrl.ID = "DischargeRequest"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            ' This slice comes after the template's slices in the resource, yet it is read first,
            ' because the template runs only later when the panel builds its content; the offsets
            ' are absolute, so the read order does not matter.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13802, 558, True))
            Dim updatePanel As UpdatePanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  </div>" & vbCrLf & "        <!--SummaryDiv""-->" & vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Top-level assembly: doctype and opening &lt;html&gt; as literals, then the head, the
        ''' opening &lt;body&gt;, the form and the closing tags. InitializeCulture runs first so
        ''' culture settings are in place before any control is built.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As mrd_mrddischargeanalysistype_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = Me.__BuildControlDischargeRequest()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs the page setup in a fixed order: base initialization, resource pointer, control
        ''' tree, dependencies, then request validation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because every CreateResourceBasedLiteralControl
            ' call, including the later template calls, reads from the resource set here.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the two files cached by the first constructor on this instance's response.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so reading form, query string or cookie values that
            ' look like markup throws HttpRequestValidationException. That includes text typed
            ' into txt_disAnlysType and posted back.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns the same fixed value for every instance; the page framework uses it to tell page
        ''' types apart when it checks view state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2126075291
        End Function

        ''' <summary>
        ''' Only forwards to the base Page pipeline and adds no behavior of its own.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
