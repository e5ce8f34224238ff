' Builds the shared frame of the laundry module's pages: the hospital header, the top menu, the
' grouped side menu, the toolbar buttons and the hospital selector. Page_Load first checks the
' session. On the first request only, it stores the user name and fills the hospital header. On
' every request, including postbacks, it rebuilds both menus, refreshes the default outlet in
' session and, when the central-hospital setting is on, rebinds the hospital dropdown. Each method
' logs its own exceptions and does not rethrow them, so a failure skips only the rest of that
' method.
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Text
Imports System.Web

Partial Class Laundry_LaundyHome
    Inherits System.Web.UI.MasterPage
    ''' <summary>
    ''' Shared helper used by every method here for the session check, error logging and client
    ''' script.
    ''' </summary>
    Dim _genFn As New GenFunction

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' Runs before anything reads Session, so the HoCode and user values used below come
            ' from a checked session.
            _genFn.CheckSession()

            If Not Page.IsPostBack Then
                hdnUserCode.Value = CType(Session("UserName"), String)
                FillHospitalInfo()
            End If
            ' Both menus are rebuilt on every request, because their HTML is written into
            ' InnerHtml rather than kept by the controls.
            LoadTopMenu()
            LoadMenu()
            Dim _dt As DataTable
            Dim _laundryBll As New LaundryBLL
            _dt = _laundryBll.GetDfltOUCInfo(Session("HoCode"))

            ' If no row comes back or OU_CODE is null, the OutletCode and OutletName values
            ' already in session are left unchanged. They are still copied into the Indent keys at
            ' the end.
            If _dt.Rows.Count > 0 Then
                If Not IsDBNull(_dt.Rows(0).Item("OU_CODE")) Then
                    Session.Add("OutletCode", Trim(_dt.Rows(0).Item("OU_CODE")))
                    Session.Add("OutletName", Trim(_dt.Rows(0).Item("OUC_DESC")))
                End If
            End If
            Dim setBll As New SettingsBLL
            hdnCenteralHospitalParam.Value = If(setBll.GetHospitalSettings().CentralHospital, "Y", "N")
            ' LoadHospital has no Try block of its own, so any error in it is caught here, and the
            ' outlet and Indent session steps below are then skipped.
            If hdnCenteralHospitalParam.Value = "Y" Then
                LoadHospital(Session("HoCode"))
            End If

            ' This runs after the rebind on every request, so the dropdown shows the session's
            ' HoCode rather than a value posted back.
            DdlHospital.SelectedValue = Session("HoCode")
            lbloutletName.InnerHtml = Session("OutletName")

            Session("IndentOutletCode") = Session("OutletCode")
            Session("IndentOutletName") = Session("OutletName")
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & _
                                ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

#Region " TopMENU"
    Private Sub LoadTopMenu()
        Dim _dtMenus As DataTable
        Dim _MenuBllObj As New MenuBLL
        Dim _sbMenu As New StringBuilder
        Dim _topMenuUrl As String = ""
        Try
            ' "TM" asks for top-menu rows for module "LD". The same call with "MM" in LoadMenu
            ' returns the side-menu rows.
            _dtMenus = _MenuBllObj.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LD", "E", "TM")

            ' With no rows, DivTopMenu is not assigned and keeps its markup, and the Dashboard
            ' link is not written either.
            If _dtMenus.Rows.Count > 0 Then
                _sbMenu.AppendLine("<ul>")
                Dim _Menu_idx As Integer = 0

                ' The Dashboard link is always first and has no data-index, so data-index 0 is the
                ' first row from the table.
                _sbMenu.AppendLine("<li><a href='../Laundry/LaundryHome.aspx'   id='mnuDashboard'>Dashboard</a></li>")
                For Each rowMenu As DataRow In _dtMenus.Select()

                    _topMenuUrl = CType(rowMenu("MenuUrl"), String)
                    ' Adds Module with "&" when MenuUrl already has a query string, else with "?".
                    _topMenuUrl = _topMenuUrl & If(_topMenuUrl.IndexOf("?") > -1, "&", "?") & "Module=" & rowMenu("Module")
                    ' Mid keeps the first 38 characters of the menu name. The id comes from
                    ' MenuId, and the rows are written in table order.
                    _sbMenu.AppendLine("<li><a href='" & _topMenuUrl & "'  id='" & rowMenu("MenuId") & "' data-index='" & _Menu_idx & "'>" & Mid(rowMenu("MenuName").ToString(), 1, 38) & "</a></li>")
                    _Menu_idx = _Menu_idx + 1
                Next
                DivTopMenu.InnerHtml = _sbMenu.ToString


            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & _
                                ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

#End Region

#Region " MENU"
    Private Sub LoadMenu()
        Dim _dtMenus As DataTable
        Dim _MenuBllObj As New MenuBLL
        Dim _sbMenu As New StringBuilder
        Dim _menuUrl As String = ""

        Try
            ' The rows must arrive ordered by MenuGroupId. A group header is opened whenever the
            ' id changes, so a group split across the table would appear twice.
            _dtMenus = _MenuBllObj.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LD", "E", "MM")
            Dim _ToolButtonList As New List(Of ToolBarButton)
            If _dtMenus.Rows.Count > 0 Then
                _sbMenu.AppendLine("<div class='MenuToolDiv'>")
                _sbMenu.AppendLine("<img src='../img/CommonMenuSeletorWhite.png' style='vertical-align: middle; height: 20px;padding: 5px;'> Menu")
                _sbMenu.AppendLine("</div>")
            End If
            Dim _lastMenuGroupId As Integer
            For Each rowMenu As DataRow In _dtMenus.Select()
                ' _lastMenuGroupId starts at 0, so the first row always opens a group. The closing
                ' tags are written only when the previous id is above 0, which assumes the group
                ' ids are positive.
                If _lastMenuGroupId <> rowMenu("MenuGroupId") Then
                    If (_lastMenuGroupId > 0) Then
                        _sbMenu.AppendLine("</article>")
                        _sbMenu.AppendLine("</div>")
                    End If
                    _sbMenu.AppendLine("<div class='divMenuGroup'>")
                    ' Every group's radio shares the name 'accordion', so the browser allows only
                    ' one group's radio to be checked at a time.
                    _sbMenu.AppendLine("<input id='ac-" & rowMenu("MenuGroupId") & "' name='accordion' type='radio' />")
                    _sbMenu.AppendLine("<label class='GroupTitle' for='ac-" & rowMenu("MenuGroupId") & "'>" & rowMenu("MenuGroup") & "</label>")
                    _sbMenu.AppendLine("<article class='ac-medium'>")
                End If
                _menuUrl = CType(rowMenu("MenuUrl"), String)
                If rowMenu("MenuUrl").ToString.IndexOf("?") > -1 Then
                    _menuUrl = rowMenu("MenuUrl") & "&"
                Else
                    _menuUrl = rowMenu("MenuUrl") & "?"
                End If

                ' For example, MenuUrl "Wash.aspx", MenuId 12, ReportCode 0, group 3 and Module
                ' "LD" give "Wash.aspx?Nsubmenuid=12&Submenuid=3&Module=LD". A ReportCode of 5
                ' would insert "&Code=5" after the Nsubmenuid part.
                _menuUrl = _menuUrl & "Nsubmenuid=" & rowMenu("MenuId")
                If rowMenu("ReportCode") > 0 Then
                    _menuUrl = _menuUrl & "&Code=" & rowMenu("ReportCode")
                End If
                _menuUrl = _menuUrl & "&Submenuid=" & rowMenu("MenuGroupId")
                _menuUrl = _menuUrl & "&Module=" & rowMenu("Module")
                ' The ExtUrl class is added only when "exturl" appears after position 0 of the
                ' lower-cased URL. A URL starting with it does not get the class.
                _sbMenu.AppendLine("<div id='" & rowMenu("MenuId") & "' data-url='" & _menuUrl & "' class='SMenu " & IIf(_menuUrl.ToLower.IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & rowMenu("MenuName") & "</div>")

                ' Toolbar buttons reuse the exact side-menu URL, so a menu entry and its button
                ' open the same page with the same parameters.
                If rowMenu("WMC_TOOLBUTTON") = "Y" Then
                    Dim toolButton As New ToolBarButton()
                    toolButton.ButtonCaption = rowMenu("MenuName")
                    toolButton.ButtonUrl = _menuUrl
                    toolButton.ButtonId = rowMenu("MenuId")
                    toolButton.ButtonTooltip = rowMenu("MenuName")
                    _ToolButtonList.Add(toolButton)
                End If
                _lastMenuGroupId = rowMenu("MenuGroupId")
            Next
            If _lastMenuGroupId > 0 Then
                _sbMenu.AppendLine("</article>")
                _sbMenu.AppendLine("</div>")
            End If
            ' An empty table shows the no-rights message, and the toolbar still receives its empty
            ' button list.
            If _dtMenus.Rows.Count > 0 Then
                menuContainer.InnerHtml = _sbMenu.ToString
            Else
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !</div>"
            End If
            ToolBar1.ToolButtonList = _ToolButtonList
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & _
                                ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Unlike the other methods, a menu failure is also shown to the user through the
            ' page's ShowError script.
            _genFn.RunScript(Me, "ShowError('Error','Failed to Load Menu.');", False)
        End Try

    End Sub

#End Region

    Private Sub FillHospitalInfo()
        Try

            Dim _hospitalBllObj As New HospitalBLL
            Dim _hospitalDtoObj As HospitalDto
            Dim _multiHospitalBaseObj As New MultiHospitalBLL

            Dim criteria As New Criteria

            ' Retrieve is called with an empty criteria and the first item is taken. If nothing
            ' comes back, the indexing fails and the whole header is skipped through the Catch.
            _hospitalDtoObj = _hospitalBllObj.Retrieve(criteria)(0)
            ' The alert control's ping interval is taken from the hospital's login-validity
            ' setting.
            alert1.PingInterval = _hospitalDtoObj.UserLoginValidityIntervel
            If Not _hospitalDtoObj.CentralHospital Then
                lblHospital.InnerText = _hospitalDtoObj.HospitalName

                Dim _hAddress As String = ""

                ' Each address part is trimmed, and an empty part is skipped. For example, "12
                ' Main St", "", "North", "" gives "12 Main St, North".
                If (_hospitalDtoObj.HospitalAddress1.Trim.Length > 0) Then
                    _hAddress = _hospitalDtoObj.HospitalAddress1.Trim
                End If

                If (_hospitalDtoObj.HospitalAddress2.Trim.Length > 0) Then
                    If _hAddress.Length > 0 Then
                        _hAddress = _hAddress & ", " & _hospitalDtoObj.HospitalAddress2.Trim
                    Else
                        _hAddress = _hospitalDtoObj.HospitalAddress2.Trim
                    End If
                End If

                If (_hospitalDtoObj.HospitalAddress3.Trim.Length > 0) Then
                    If _hAddress.Length > 0 Then
                        _hAddress = _hAddress & ", " & _hospitalDtoObj.HospitalAddress3.Trim
                    Else
                        _hAddress = _hospitalDtoObj.HospitalAddress3.Trim
                    End If
                End If

                If (_hospitalDtoObj.HospitalAddress4.Trim.Length > 0) Then
                    If _hAddress.Length > 0 Then
                        _hAddress = _hAddress & ", " & _hospitalDtoObj.HospitalAddress4.Trim
                    Else
                        _hAddress = _hospitalDtoObj.HospitalAddress4.Trim
                    End If

                End If

                lblHospitalAddress.InnerText = _hAddress

            Else
                criteria.Clear()
                ' A central hospital shows the record of the branch chosen by the session's HoCode
                ' instead of the hospital record itself.
                criteria.Add("MH_Code", "=", Me.Session("HoCode").ToString, "")
                Dim dt As DataTable = _multiHospitalBaseObj.RetrieveAsDt(criteria)

                If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                    lblHospital.InnerText = dt.Rows(0).Item("MultiHospitalName")
                    Dim _hAddress As String = ""
                    ' Only null columns are skipped here, and values are not trimmed. An empty
                    ' string still adds ", ".
                    If Not IsDBNull(dt.Rows(0).Item("MultiAddress1")) Then
                        _hAddress = dt.Rows(0).Item("MultiAddress1")
                    End If
                    If Not IsDBNull(dt.Rows(0).Item("MultiAddress2")) Then
                        If _hAddress.Length > 0 Then
                            _hAddress = _hAddress & ", " & dt.Rows(0).Item("MultiAddress2")
                        Else
                            _hAddress = dt.Rows(0).Item("MultiAddress2")
                        End If
                    End If
                    If Not IsDBNull(dt.Rows(0).Item("MultiAddress3")) Then
                        If _hAddress.Length > 0 Then
                            _hAddress = _hAddress & ", " & dt.Rows(0).Item("MultiAddress3")
                        Else
                            _hAddress = dt.Rows(0).Item("MultiAddress3")
                        End If
                    End If
                    If Not IsDBNull(dt.Rows(0).Item("MultiAddress4")) Then
                        If _hAddress.Length > 0 Then
                            _hAddress = _hAddress & ", " & dt.Rows(0).Item("MultiAddress4")
                        Else
                            _hAddress = dt.Rows(0).Item("MultiAddress4")
                        End If
                    End If
                    Dim trimChar As Char() = New Char() {","}

                    ' For example, "A", "B", DBNull and "" build "A, B, ". Trim gives "A, B," and
                    ' TrimEnd gives "A, B".
                    lblHospitalAddress.InnerText = _hAddress.Trim().TrimEnd(trimChar)
                End If
            End If
            ' fetch module name
            Dim _moduleDetails As New MenuBLL
            Dim _dtModule As DataTable
            ' The module title is looked up with the same "LD" code used for the menus. If no row
            ' comes back, or the name is null, the label keeps its markup text.
            _dtModule = _moduleDetails.GetModuleName("LD")
            If _dtModule.Rows.Count >= 1 Then
                If Not IsDBNull(_dtModule.Rows(0).Item("MODL_NAME")) Then
                    lblModuleTitle.InnerText = _dtModule.Rows(0).Item("MODL_NAME")
                End If
            End If


        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & " , Exception: " & _
                                ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub

    ''' <summary>
    ''' Binds MHC_DESC as the displayed text and MH_CODE as the value. The "--Select--" item with
    ''' value "0" is inserted after binding so that it stays at the top.
    ''' </summary>
    Private Sub LoadHospital(ByVal Hocode As String)
        Dim _PharmacyStoreBAL As New PharmacyStoreBLL

        Dim _dtHospital As DataTable
        _dtHospital = _PharmacyStoreBAL.GetHospital(Hocode)
        ' When no hospitals come back, the dropdown is neither rebound nor given the "--Select--"
        ' item.
        If _dtHospital.Rows.Count > 0 Then
            DdlHospital.DataSource = _dtHospital
            DdlHospital.DataTextField = "MHC_DESC"
            DdlHospital.DataValueField = "MH_CODE"
            DdlHospital.DataBind()
            DdlHospital.Items.Insert(0, New ListItem("--Select--", "0"))
        End If
    End Sub

End Class
