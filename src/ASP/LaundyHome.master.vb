' Builds and renders the laundry module's master page: a head with title, viewport meta, favicon,
' stylesheet links and a large inline script, and a form with header labels, an update panel
' showing user and date details, a menu section, a toolbar, the main content area and
' outlet-selection dropdowns. FrameworkInitialize calls __BuildControlTree, which calls the
' __BuildControl* functions; each creates one control, stores it in its field and adds it to its
' parent in a fixed order. The __Render* methods, attached as render delegates, write literal
' markup, slices of a shared string resource and Session values between children picked by index.
' Child order and render indexes must therefore change together. The string resource is read by
' the first instance constructed and is then kept in shared fields.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Builds and renders the markup on top of Laundry_LaundyHome. The control fields assigned
    ''' below (head, Head1, form1, DdlOutlet and the rest) are not declared in this class, so they
    ''' come from that base class.
    ''' </summary>
    <CompilerServices.CompilerGlobalScope()>
    Public Class laundry_laundyhome_master
        Inherits Global.Laundry_LaundyHome

        ''' <summary>
        ''' Templates a content page supplies for the two placeholders. Each stays Nothing when no
        ''' content is given, and its placeholder then keeps only default whitespace.
        ''' </summary>
        Private __Template_head As ITemplate
        Private __Template_ContentPlaceHolder1 As ITemplate
        ''' <summary>
        ''' Shared by every instance. Once set, this flag stops later constructors from reading the
        ''' string resource again.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' The cached string resource. FrameworkInitialize hands it to SetStringResourcePointer so
        ''' that the WriteUTF8ResourceString calls can copy slices of it.
        ''' </summary>
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Records this master's virtual location under ~/Laundry/. The framework uses it as
            ' the base for this master's relative URLs, such as the ../css links below.
            Me.AppRelativeVirtualPath = "~/Laundry/LaundyHome.master"
            ' Only the first construction pays for ReadStringResource. The check and the
            ' assignment are not locked, so two instances built together may both read the
            ' resource before the flag is set.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                __initialized = True
            End If
            ' Declares the placeholder names that content pages may fill. The builders below look
            ' them up in ContentTemplates as "head" and "ContentPlaceHolder1".
            ContentPlaceHolders.Add("head")
            ContentPlaceHolders.Add("contentplaceholder1")
        End Sub

        ''' <summary>
        ''' A single-instance template is instantiated once per page, so the controls declared
        ''' inside the content for "head" can be reached directly as page fields.
        ''' </summary>
        <TemplateInstanceAttribute(TemplateInstance.Single)>
        <TemplateContainer(GetType(MasterPage))>
        Public Overridable Property Template_head As ITemplate
            Get
                Return __Template_head
            End Get
            Set(value As ITemplate)
                __Template_head = value
            End Set
        End Property

        ''' <summary>
        ''' Same arrangement as Template_head, for the main body content placeholder.
        ''' </summary>
        <TemplateInstanceAttribute(TemplateInstance.Single)>
        <TemplateContainer(GetType(MasterPage))>
        Public Overridable Property Template_ContentPlaceHolder1 As ITemplate
            Get
                Return __Template_ContentPlaceHolder1
            End Get
            Set(value As ITemplate)
                __Template_ContentPlaceHolder1 = value
            End Set
        End Property

        ''' <summary>
        ''' Becomes index 0 of the head's children. Its only child is a literal holding the
        ''' application title text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Ellíder Linen and Laundry Management System"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 1 of the head. Makes mobile browsers use the device width at 1x zoom.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim ctrl As New HtmlMeta()
            ctrl.Name = "viewport"
            ctrl.Content = "width=device-width, initial-scale=1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 2 of the head. HtmlLink offers Href as its only property, so rel, type and media
        ''' go through IAttributeAccessor and render as plain attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            ctrl.Href = "../Img/favicon.ico"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 3 of the head, the last of the links rendered before the first resource slice in
        ''' __RenderHead1 apart from the next two.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 4 of the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/bluestyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 5 of the head. It is the last child written before the first resource slice.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 6 of the head. __RenderHead1 writes the clock plug-in script tag right after this
        ''' link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/ClockStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 7 of the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/listbox.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 8 of the head. Attribute order here only changes how the attributes are ordered in
        ''' the output.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            ctrl.Href = "../jqueryui/css/stickytooltip.css"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 9 of the head. The media="screen" attribute keeps this stylesheet out of print
        ''' output.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlLink
            Dim ctrl As New HtmlLink()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            ctrl.Href = "../css/basic.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("media", "screen")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the "head" content placeholder, which is the last child of the head element
        ''' (index 10).
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhead() As ContentPlaceHolder
            Dim ctrl As New ContentPlaceHolder()
            ' The field is assigned before anything else so that code-behind can reach the
            ' placeholder once the tree is built.
            head = ctrl
            ctrl.ID = "head"
            ' ContentTemplates is Nothing when the master has no content templates. In that case
            ' any template set through Template_head is kept.
            If ContentTemplates IsNot Nothing Then
                __Template_head = CType(ContentTemplates("head"), ITemplate)
            End If
            ' With a template, the content page's controls are instantiated inside the
            ' placeholder. Without one, the placeholder holds only a line break and indentation.
            If __Template_head IsNot Nothing Then
                InstantiateInContentPlaceHolder(ctrl, __Template_head)
            Else
                Dim parser As IParserAccessor = ctrl
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            End If
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles the &lt;head&gt; element. Its eleven children are added in a fixed order
        ''' (title, meta, favicon, seven stylesheet links, placeholder), and __RenderHead1 addresses
        ''' them by that position.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControl__control2())
            parser.AddParsedSubObject(__BuildControl__control3())
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(__BuildControl__control6())
            parser.AddParsedSubObject(__BuildControl__control7())
            parser.AddParsedSubObject(__BuildControl__control8())
            parser.AddParsedSubObject(__BuildControl__control9())
            parser.AddParsedSubObject(__BuildControl__control10())
            parser.AddParsedSubObject(__BuildControl__control11())
            parser.AddParsedSubObject(__BuildControlhead())
            ' With a render delegate set, the head's default child rendering is replaced by
            ' __RenderHead1. Children appear only where that method renders them by index.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderHead1))
            Return ctrl
        End Function

        ''' <summary>
        ''' Interleaves the head's children with resource slices and inline script. The script
        ''' embeds Session values (HoCode, OutletCode, OutletName, StoreCounter) in JavaScript
        ''' string literals, so client-side code sees the server's current selection.
        ''' </summary>
        Private Sub __RenderHead1(writer As HtmlTextWriter, container As Control)
            ' Indices 0–5 (title, viewport, favicon and the first three stylesheets) come before
            ' any script.
            container.Controls(0).RenderControl(writer)
            container.Controls(1).RenderControl(writer)
            container.Controls(2).RenderControl(writer)
            container.Controls(3).RenderControl(writer)
            container.Controls(4).RenderControl(writer)
            container.Controls(5).RenderControl(writer)
            ' The resource slices are contiguous. This one covers offsets 0–265, and the next
            ' starts at 266. Each later offset equals the previous offset plus its length
            ' (266+12435 = 12701, 12701+281 = 12982), so changing one length shifts every later
            ' slice.
            Me.WriteUTF8ResourceString(writer, 0, 266, True)
            container.Controls(6).RenderControl(writer)
            ' Placed between the clock stylesheet (index 6) and the remaining links, so the clock
            ' plug-in loads after its styles.
            writer.Write(vbCrLf & "    <script src=""../jqueryui/js/Clock_Plug_in.min.js"" type=""text/javascript""></script>" & vbCrLf & "    ")
            container.Controls(7).RenderControl(writer)
            container.Controls(8).RenderControl(writer)
            container.Controls(9).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 266, 12435, True)
            ' The value lands inside a quoted JavaScript literal. For HoCode "H01" the browser
            ' receives if ('H01'.length > 0), while an empty value gives ''.length. The branch is
            ' therefore chosen in the browser, not on the server.
            writer.Write(Me.Session("HoCode"))
            writer.Write("'.length > 0) {" & vbCrLf & "                console.log('load');" & vbCrLf & "                console.log('")
            writer.Write(Me.Session("HoCode"))
            writer.Write("');" & vbCrLf & "                var mhcode = '")
            writer.Write(Me.Session("HoCode"))
            Me.WriteUTF8ResourceString(writer, 12701, 281, True)
            ' When OutletCode is empty, the emitted script sets #DdlOutlet from
            ' localStorage.LLOuCode. Otherwise it uses the session's outlet code.
            writer.Write(Me.Session("OutletCode"))
            writer.Write("'.length == 0) {" & vbCrLf & "                        $('#DdlOutlet').val(localStorage.LLOuCode);" & vbCrLf & "                    }" & vbCrLf & "                    else {" & vbCrLf & "                        var LLCounter = '")
            writer.Write(Me.Session("OutletCode"))
            writer.Write("'" & vbCrLf & "                        //  $('#DdlCounter').val('")
            ' StoreCounter is written into a JavaScript line comment, so the value reaches the
            ' page source but is not used by the script.
            writer.Write(Me.Session("StoreCounter"))
            writer.Write("');" & vbCrLf & "                        $('#DdlOutlet').val(LLCounter);" & vbCrLf & "                    }" & vbCrLf & vbCrLf & "                });" & vbCrLf & "            }" & vbCrLf & "            if ('")
            writer.Write(Me.Session("OutletCode"))
            Me.WriteUTF8ResourceString(writer, 12982, 972, True)
            writer.Write(Me.Session("OutletCode"))
            writer.Write("'.length == 0) {" & vbCrLf & "                        $('#DdlOutlet').val(localStorage.LLOuCode);" & vbCrLf & "                    }" & vbCrLf & "                    else {" & vbCrLf & "                        $('#DdlOutlet').val('")
            writer.Write(Me.Session("OutletCode"))
            Me.WriteUTF8ResourceString(writer, 13954, 739, True)
            writer.Write(Me.Session("HoCode"))
            writer.Write("');" & vbCrLf & vbCrLf & "            $("".ui-dialog-titlebar-close"").show();" & vbCrLf & "            $("".ui-dialog-titlebar"").show();" & vbCrLf & vbCrLf & "            if ('")
            writer.Write(Me.Session("OutletCode"))
            writer.Write("'.length == 0) {" & vbCrLf & "                $('#DdlOutlet').val(localStorage.LLOuCode);" & vbCrLf & "                $('")
            ' Here HoCode is emitted as the text of a jQuery selector, $('<HoCode>'), rather than
            ' as a value.
            writer.Write(Me.Session("HoCode"))
            writer.Write("').val($('#DdlHospital').val());" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                $('#DdlOutlet').val('")
            writer.Write(Me.Session("OutletCode"))
            writer.Write("');" & vbCrLf & "                $('")
            writer.Write(Me.Session("HoCode"))
            Me.WriteUTF8ResourceString(writer, 14693, 306, True)
            writer.Write(Me.Session("HoCode"))
            ' After the outlet list reloads through .load(url, …), the same empty-or-not test on
            ' OutletCode is repeated. The selection is restored only once the new options exist.
            writer.Write("';" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "            $(""#DdlOutlet"").load(url, function (data) {" & vbCrLf & "                if ('")
            writer.Write(Me.Session("OutletCode"))
            writer.Write("'.length == 0) {" & vbCrLf & "                    $('#DdlOutlet').val(localStorage.LLOuCode);" & vbCrLf & "                }" & vbCrLf & "                else {" & vbCrLf & "                    $('#DdlOutlet').val('")
            writer.Write(Me.Session("OutletCode"))
            writer.Write("');" & vbCrLf & "                }" & vbCrLf & "            });" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "            if ('")
            writer.Write(Me.Session("OutletCode"))
            writer.Write("'.length == 0) {" & vbCrLf & "                $('#DdlOutlet').val(localStorage.LLOuCode);" & vbCrLf & "            }" & vbCrLf & "            else {" & vbCrLf & "                $('#DdlOutlet').val('")
            writer.Write(Me.Session("OutletCode"))
            Me.WriteUTF8ResourceString(writer, 14999, 625, True)
            writer.Write(Me.Session("OutletCode"))
            writer.Write("');" & vbCrLf & "            $('#DdlOutlet option:selected').text('")
            ' Overwrites the visible text of the selected outlet option with the session's outlet
            ' name, whatever text the loaded option carried.
            writer.Write(Me.Session("OutletName"))
            writer.Write("');" & vbCrLf & vbCrLf & vbCrLf & "        }" & vbCrLf & "        function SetMHCode() {" & vbCrLf & "            $('#DdlHospital').val('")
            ' The SetMHCode function emitted here selects the session's HoCode in #DdlHospital.
            writer.Write(Me.Session("HoCode"))
            writer.Write("');" & vbCrLf & "            //  $('")
            writer.Write(Me.Session("HoCode"))
            Me.WriteUTF8ResourceString(writer, 15624, 4396, True)
            ' The "head" placeholder renders last, so any head content from a content page follows
            ' the master's stylesheets and script.
            container.Controls(10).RenderControl(writer)
        End Sub

        ''' <summary>
        ''' Index 0 of the form. With EnablePageMethods on, client script can call the page's static
        ''' web methods through the PageMethods proxy.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            ctrl.EnablePageMethods = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 1 of the form. A user control created in code needs InitializeAsUserControl so
        ''' that it joins the page before its properties are set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlalert1() As uicomponents_alerts_ascx
            Dim ctrl As New uicomponents_alerts_ascx()
            alert1 = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "alert1"
            ctrl.CurrentModule = "LD"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 2 of the form. "Hospital Name" is only the initial literal inside the h1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblHospital() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("h1")
            lblHospital = ctrl
            ctrl.ID = "lblHospital"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HospName")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin:0px; margin-top:5px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Hospital Name"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 3 of the form. Holds the initial "Address" text and is indented 10px.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblHospitalAddress() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("h2")
            lblHospitalAddress = ctrl
            ctrl.ID = "lblHospitalAddress"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "HospAddress")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Address"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 4 of the form. Holds the initial "Module" title.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblModuleTitle() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("h1")
            lblModuleTitle = ctrl
            ctrl.ID = "lblModuleTitle"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ModuleName")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Module"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 5 of the form. Starts with only whitespace inside it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDivTopMenu() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivTopMenu = ctrl
            ctrl.ID = "DivTopMenu"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 0 inside the update panel's template. Clicking it calls the client function
        ''' changeOutlet().
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllbloutletName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            lbloutletName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbloutletName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "DropDownPanel")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Current outlet. Click here to change outlet")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "changeOutlet();")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left:10px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 1 inside the update panel's template. It has the same title as lbloutletName, but
        ''' it starts hidden and calls ChangeRadioOutlet() instead.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlOutletName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            OutletName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "OutletName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "DropDownPanel")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Current outlet. Click here to change outlet")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "ChangeRadioOutlet();")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 2 inside the update panel's template.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnUserCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnUserCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnUserCode"
            Return ctrl
        End Function

        ''' <summary>
        ''' Template body for Updatepanel_Master1. The panel calls it with its content container as
        ''' target, so these three controls are created when the panel instantiates its template,
        ''' not while form1 is built.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(target As Control)
            Dim parser As IParserAccessor = target
            parser.AddParsedSubObject(__BuildControllbloutletName())
            parser.AddParsedSubObject(__BuildControlOutletName())
            parser.AddParsedSubObject(__BuildControlhdnUserCode())
            ' Attaches __Render__control12 to the panel's container, so the three children render
            ' only at the indexes that method uses.
            target.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control12))
        End Sub

        ''' <summary>
        ''' Renders the user/date strip. Resource slices continue the same contiguous run (20020+289
        ''' = 20309, 20309+265 = 20574), and the three children are placed between them.
        ''' </summary>
        Private Sub __Render__control12(writer As HtmlTextWriter, container As Control)
            Me.WriteUTF8ResourceString(writer, 20020, 289, True)
            container.Controls(0).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 20309, 265, True)
            ' The custom format gives the two-digit day, full weekday name, abbreviated month and
            ' four-digit year. With InvariantCulture the names stay in English whatever the server
            ' culture is.
            writer.Write(DateTime.Today.ToString("dd dddd, MMM yyyy", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(writer, 20574, 467, True)
            container.Controls(1).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 21041, 432, True)
            ' Shows UserRealName when its trimmed text is non-empty, otherwise UserName. For
            ' example, "  " trims to length 0, so UserName is used. ProperCase turns "STORE ADMIN"
            ' into "Store Admin". IIf evaluates both Session reads before choosing.
            writer.Write(StrConv(CStr(IIf(Me.Session("UserRealName").ToString().Trim().Length > 0, Me.Session("UserRealName"), Me.Session("UserName"))), VbStrConv.ProperCase))
            Me.WriteUTF8ResourceString(writer, 21473, 316, True)
            ' The same name expression is written a second time, inside the span that the next
            ' literal closes.
            writer.Write(StrConv(CStr(IIf(Me.Session("UserRealName").ToString().Trim().Length > 0, Me.Session("UserRealName"), Me.Session("UserName"))), VbStrConv.ProperCase))
            writer.Write("</span><br />" & vbCrLf & "                    <span class=""TextNormal"">" & vbCrLf & "                        ")
            ' Shows the session designation in proper case below the name.
            writer.Write(StrConv(CStr(Me.Session("Designation")), VbStrConv.ProperCase))
            Me.WriteUTF8ResourceString(writer, 21789, 446, True)
            container.Controls(2).RenderControl(writer)
            writer.Write(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "        <div id=""DivServerTime"" style=""margin-top: -27px !important; right: 28%;"">" & vbCrLf & "                    <span id=""spnServerDate"" class=""ServerDate"">" & vbCrLf & "                        ")
            ' The date and time are taken from the server clock at render time. Each full or
            ' partial refresh of the panel therefore shows a new value.
            writer.Write(DateTime.Today.ToString("dd dddd, MMM yyyy", CultureInfo.InvariantCulture))
            writer.Write("</span>" & vbCrLf & "                    <span id=""spnServerTime"" class=""ServerTime"">" & vbCrLf & "                        ")
            ' Twelve-hour clock with an AM/PM marker. For example, 14:05 renders as "02:05 PM".
            writer.Write(DateTime.Now.ToString("hh:mm tt", CultureInfo.InvariantCulture))
            writer.Write("</span>" & vbCrLf & "                </div>" & vbCrLf & vbCrLf & vbCrLf & "                  <!--Menu Showing Div-->" & vbCrLf & "               " & vbCrLf & vbCrLf & "                   ")
        End Sub

        ''' <summary>
        ''' Index 6 of the form. Placing the user/date strip in an UpdatePanel lets it be
        ''' re-rendered on a partial postback without redrawing the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatepanel_Master1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Updatepanel_Master1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            ctrl.ID = "Updatepanel_Master1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 7 of the form. A hidden field with no initial value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidoutCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidoutCode = ctrl
            ctrl.ID = "hidoutCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 8 of the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidBillCounterCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidBillCounterCode = ctrl
            ctrl.ID = "hidBillCounterCode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 9 of the form. __Renderform1 wraps it in the hidden divLeftMenu div.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlmenuContainer() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("section")
            menuContainer = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "ac-container")
            ctrl.ID = "menuContainer"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 10 of the form. This toolbar user control is set to auto-hide and to show
        ''' captions.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlToolBar1() As uicomponents_toolbar_ascx
            Dim ctrl As New uicomponents_toolbar_ascx()
            ToolBar1 = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "ToolBar1"
            ctrl.Autohide = True
            ctrl.ShowCaption = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 11 of the form. It works like the head placeholder: the content page's template is
        ''' instantiated here when given, otherwise only whitespace remains.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlContentPlaceHolder1() As ContentPlaceHolder
            Dim ctrl As New ContentPlaceHolder()
            ContentPlaceHolder1 = ctrl
            ctrl.ID = "ContentPlaceHolder1"
            If ContentTemplates IsNot Nothing Then
                __Template_ContentPlaceHolder1 = CType(ContentTemplates("ContentPlaceHolder1"), ITemplate)
            End If
            If __Template_ContentPlaceHolder1 IsNot Nothing Then
                InstantiateInContentPlaceHolder(ctrl, __Template_ContentPlaceHolder1)
            Else
                Dim parser As IParserAccessor = ctrl
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            End If
            Return ctrl
        End Function

        ''' <summary>
        ''' Each dropdown gets its own builder pair, so each list holds a separate "--Select--" item
        ''' with value "0" rather than sharing one ListItem.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(items As ListItemCollection)
            items.Add(__BuildControl__control14())
        End Sub

        ''' <summary>
        ''' Index 12 of the form. The theme skin is applied first, so the style attribute and items
        ''' set afterwards take precedence over the skin.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlSelOutLet() As DropDownList
            Dim ctrl As New DropDownList()
            DdlSelOutLet = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "DdlSelOutLet"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
            __BuildControl__control13(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(items As ListItemCollection)
            items.Add(__BuildControl__control16())
        End Sub

        ''' <summary>
        ''' Index 13 of the form. Starts with only the "--Select--" item and is fixed at 181 pixels
        ''' wide.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlHospital() As DropDownList
            Dim ctrl As New DropDownList()
            DdlHospital = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 11px !important;")
            ctrl.ID = "DdlHospital"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            ctrl.Width = New Unit(181.0R, UnitType.Pixel)
            __BuildControl__control15(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(items As ListItemCollection)
            items.Add(__BuildControl__control18())
        End Sub

        ''' <summary>
        ''' Index 14 of the form. The inline head script reads and sets this list through the
        ''' #DdlOutlet selector.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlOutlet() As DropDownList
            Dim ctrl As New DropDownList()
            DdlOutlet = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size: 11px !important;")
            ctrl.ID = "DdlOutlet"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            ctrl.Width = New Unit(181.0R, UnitType.Pixel)
            __BuildControl__control17(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Indices 15–19 of the form are hidden fields that start with an empty value. They render
        ''' after DdlOutlet in the same table cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdhocod() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdhocod = ctrl
            ctrl.ID = "hdhocod"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdcounter() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdcounter = ctrl
            ctrl.ID = "hdcounter"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdblcode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdblcode = ctrl
            ctrl.ID = "hdblcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdopdcode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdopdcode = ctrl
            ctrl.ID = "hdopdcode"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdoutletname() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdoutletname = ctrl
            ctrl.ID = "hdoutletname"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Index 20 of the form, the last child. Unlike the five fields before it, no initial value
        ''' is set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnCenteralHospitalParam() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnCenteralHospitalParam = ctrl
            ctrl.ID = "hdnCenteralHospitalParam"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles the server form with 21 children (indices 0–20). __Renderform1 places them by
        ''' those indexes, so adding or moving a child means updating that method too.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControlScriptManager1())
            parser.AddParsedSubObject(__BuildControlalert1())
            parser.AddParsedSubObject(__BuildControllblHospital())
            parser.AddParsedSubObject(__BuildControllblHospitalAddress())
            parser.AddParsedSubObject(__BuildControllblModuleTitle())
            parser.AddParsedSubObject(__BuildControlDivTopMenu())
            parser.AddParsedSubObject(__BuildControlUpdatepanel_Master1())
            parser.AddParsedSubObject(__BuildControlhidoutCode())
            parser.AddParsedSubObject(__BuildControlhidBillCounterCode())
            parser.AddParsedSubObject(__BuildControlmenuContainer())
            parser.AddParsedSubObject(__BuildControlToolBar1())
            parser.AddParsedSubObject(__BuildControlContentPlaceHolder1())
            parser.AddParsedSubObject(__BuildControlDdlSelOutLet())
            parser.AddParsedSubObject(__BuildControlDdlHospital())
            parser.AddParsedSubObject(__BuildControlDdlOutlet())
            parser.AddParsedSubObject(__BuildControlhdhocod())
            parser.AddParsedSubObject(__BuildControlhdcounter())
            parser.AddParsedSubObject(__BuildControlhdblcode())
            parser.AddParsedSubObject(__BuildControlhdopdcode())
            parser.AddParsedSubObject(__BuildControlhdoutletname())
            parser.AddParsedSubObject(__BuildControlhdnCenteralHospitalParam())
            ' The form renders through __Renderform1, which writes the surrounding layout markup
            ' itself.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Renderform1))
            Return ctrl
        End Function

        ''' <summary>
        ''' Writes the page layout around the form's children: header with logo and hospital labels,
        ''' top menu, dashboard strip, left menu, toolbar, content area, an outlet-selection table
        ''' and a footer.
        ''' </summary>
        Private Sub __Renderform1(writer As HtmlTextWriter, container As Control)
            writer.Write(vbCrLf & "    ")
            container.Controls(0).RenderControl(writer)
            writer.Write(vbCrLf & "    ")
            container.Controls(1).RenderControl(writer)
            writer.Write(vbCrLf & "    <div id=""divErrorMessage"" style=""display: none;"">" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""DivTopHeader"" class=""TopHeader"">" & vbCrLf & "        <div id=""DivProductLogo"">" & vbCrLf & "            <img src=""../Img/")
            ' The logo file name comes from AssemblyInfo.GetProductLogo and is inserted after
            ' ../Img/ in the img src.
            writer.Write(Global.AssemblyInfo.GetProductLogo())
            writer.Write(""" style=""height: 57px; padding: 3px 8px;"" border=""0""" & vbCrLf & "                alt="""" />" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""DivHospitalInfo"">" & vbCrLf & "            ")
            container.Controls(2).RenderControl(writer)
            writer.Write(vbCrLf & "            ")
            container.Controls(3).RenderControl(writer)
            writer.Write(vbCrLf & "            ")
            container.Controls(4).RenderControl(writer)
            writer.Write(vbCrLf & "        </div>" & vbCrLf & "        <iframe id=""CallingLockPage"" style=""width: 100%; height: 100%; border: 0px; display: none;" & vbCrLf & "            position: absolute; z-index: 1000000;""></iframe>" & vbCrLf & "    " & vbCrLf & "    </div>" & vbCrLf & "            " & vbCrLf & "        ")
            ' DivTopMenu sits outside the header div, between it and the dashboard strip.
            container.Controls(5).RenderControl(writer)
            writer.Write(vbCrLf & "    <div id=""DivDashBoardInfo"" class=""LGShadow"">" & vbCrLf & "          ")
            ' The update panel is rendered inside DivDashBoardInfo.
            container.Controls(6).RenderControl(writer)
            writer.Write(vbCrLf & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    ")
            container.Controls(7).RenderControl(writer)
            writer.Write(vbCrLf & "    ")
            container.Controls(8).RenderControl(writer)
            writer.Write(vbCrLf & "  " & vbCrLf & "         <div id=""divLeftMenu"" data-out=""0"" style=""width: 20%; float: left;display:none;"" >" & vbCrLf & "                    ")
            container.Controls(9).RenderControl(writer)
            writer.Write(vbCrLf & "                </div>" & vbCrLf & "    " & vbCrLf & "    ")
            container.Controls(10).RenderControl(writer)
            writer.Write(vbCrLf & "        ")
            container.Controls(11).RenderControl(writer)
            ' Continues the resource run (22235+754 = 22989). The slices surround DdlSelOutLet and
            ' DdlHospital with table markup.
            Me.WriteUTF8ResourceString(writer, 22235, 754, True)
            container.Controls(12).RenderControl(writer)
            Me.WriteUTF8ResourceString(writer, 22989, 348, True)
            container.Controls(13).RenderControl(writer)
            ' The "Outlet" row holds DdlOutlet followed by the six hidden fields (indices 15–20).
            writer.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td width=""20%"">" & vbCrLf & "                    Outlet" & vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    ")
            container.Controls(14).RenderControl(writer)
            writer.Write(vbCrLf & "                    ")
            container.Controls(15).RenderControl(writer)
            writer.Write(vbCrLf & "                    ")
            container.Controls(16).RenderControl(writer)
            writer.Write(vbCrLf & "                    ")
            container.Controls(17).RenderControl(writer)
            writer.Write(vbCrLf & "                    ")
            container.Controls(18).RenderControl(writer)
            writer.Write(vbCrLf & "                    ")
            container.Controls(19).RenderControl(writer)
            writer.Write(vbCrLf & "                    ")
            container.Controls(20).RenderControl(writer)
            writer.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        <table id=""tbloutlet"" width=""100%"">" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "          <div id=""FooterDiv"" class='")
            ' The footer's class attribute comes from AssemblyInfo.GetLicenseType, and its text
            ' from GetApplicationFooterNote.
            writer.Write(Global.AssemblyInfo.GetLicenseType())
            writer.Write("'>" & vbCrLf & "        <p style=""margin-top: 12px;"">" & vbCrLf & "            ")
            writer.Write(Global.AssemblyInfo.GetApplicationFooterNote())
            writer.Write(vbCrLf & "        </p>" & vbCrLf & "    </div>" & vbCrLf & "    ")
        End Sub

        ''' <summary>
        ''' Top of the control tree: doctype and &lt;html&gt; literal, head, &lt;body&gt; literal,
        ''' form, and closing literal. Head and form are the only server controls at page level.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(target As laundry_laundyhome_master)
            Dim parser As IParserAccessor = target
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs the base initialization first. Then it sets the string-resource pointer before the
        ''' tree is built, since every later WriteUTF8ResourceString call reads from it. Building
        ''' the tree here means all controls exist before the page's Init events run.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub

    End Class

End Namespace
