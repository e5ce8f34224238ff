
    <script src="../jqueryui/js/jquery.min.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery-ui.min.js" type="text/javascript"></script>
                                                                                                      
    <style type="text/css">
        .SMenu, .DropDownPanel, #btnLeftMenu { cursor: pointer; }
        .SMenu { padding: 4px 10px; }
        .SMenu:hover { background-color: #dde8f3; }
        .ToolButton { margin: 0 6px; }
    </style>
    <script type="text/javascript">
        // Shows the message in a dialog built on divErrorMessage.
        function ShowError(title, message) {
            $('#divErrorMessage').text(message).dialog({ title: title, modal: true, appendTo: '#form1',
                buttons: { OK: function () { $(this).dialog('close'); } }
            });
        }

        // Fills an outlet list with the outlets of a hospital, then calls done.
        function LoadOutlets(list, hoCode, done) {
            $(list).load('../Laundry/Outlets.ashx?hocode=' + encodeURIComponent(hoCode), done);
        }

        // Keeps the chosen outlet in localStorage, shows its name in the outlet panel and closes
        // the chooser.
        function SelectOutlet(list) {
            var option = $(list).find('option:selected');
            if (option.length == 0 || option.val() == '0') return;
            localStorage.LLOuCode = option.val();
            localStorage.LLOuName = option.text();
            $('#lbloutletName').text(option.text());
            $('#DdlOutlet').val(option.val());
            $('#divOutlet, #divSelOutlet').filter(':ui-dialog').dialog('close');
        }

        // The outlet choice through the single list DdlSelOutLet, which gets the outlets of
        // DdlOutlet.
        function ChangeRadioOutlet() {
            $('#DdlSelOutLet').html($('#DdlOutlet').html()).val($('#DdlOutlet').val());
            $('#divSelOutlet').dialog({ title: 'Select Outlet', modal: true, width: 320, appendTo: '#form1' });
        }

        // Shows or hides the side menu; data-out tells whether it is out.
        function ToggleLeftMenu() {
            var out = $('#divLeftMenu').attr('data-out') == '1';
            $('#divLeftMenu').attr('data-out', out ? '0' : '1').toggle(!out);
        }

        $(function () {
            $('#DdlHospital').change(function () { LoadOutlets('#DdlOutlet', $(this).val(), SelectSessionOutlet); });
            $('#DdlOutlet, #DdlSelOutLet').change(function () { SelectOutlet(this); });
            $('#btnLeftMenu').click(ToggleLeftMenu);
            // A side menu item or toolbar button opens its URL; an ExtUrl one in a new window.
            $(document).on('click', '.SMenu, .ToolButton', function (e) {
                e.preventDefault();
                var url = $(this).attr('data-url') || $(this).attr('href');
                if ($(this).hasClass('ExtUrl') || url.toLowerCase().indexOf('exturl') > 0) window.open(url, '_blank');
                else window.location.href = url;
            });
            SetMHCode();
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                      
            if ('';
                var url = '../Laundry/Outlets.ashx?hocode=' + encodeURIComponent(mhcode);
                $("#DdlOutlet").load(url, function (data) {
                    SetSessionOutletName();
                                                          
                    if (''.length == 0) {
                $('#lbloutletName').text(localStorage.LLOuName || 'Select Outlet');
            }
        });

        // Selects the session outlet, or the one kept in localStorage when the session has none.
        function SelectSessionOutlet() {
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                               
            if ('');
            }
        }

        // Opens the outlet chooser, hospital and outlet lists, on the session hospital.
        function changeOutlet() {
            $('#divOutlet').dialog({ title: 'Change Outlet', modal: true, width: 420, appendTo: '#form1' });
                                                                                                                                                                                                                                                                                                                                                                                                                                                          
            $('#DdlHospital').val('').val($('#DdlHospital').val());
            }
                                                                                                                                                                                                            
            var url = '../Laundry/Outlets.ashx?hocode=');
            }
        }

        // Selects the session outlet and shows the session's name for it, once the list has options.
        function SetSessionOutletName() {
            if ($('#DdlOutlet option').length == 0) return;
                                                                                                                                                                                                                                                                                                                                                                      
            $('#DdlOutlet').val('').val($('#DdlHospital').val());
        }
    </script>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                   
        <div id="DivUserInfo">
            <span id="btnLeftMenu" title="Show or hide the menu">&#9776; Menu</span>
            <span class="TextNormal">Outlet :</span>
                                                                                                                       
            <span id="spnUserDate" class="ServerDate">
                                                                                                                                                                                                                 </span>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                           
            <span id="spnUserName" class="UserName">
                                                                                                                                                                                                                                                                                                                                                                                          </span>
            <div id="DivUserCard" class="UserCard">
                <span class="TextBold">
                                                                                                                                                                                                                        
                    </span>
            </div>
                                                                                                                                                                                                                                                                                                                                                                                                              
    <div id="divSelOutlet" style="display: none;">
        Outlet
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                               
    </div>
    <div id="divOutlet" style="display: none;">
        <table width="100%">
            <tr>
                <td width="20%">
                    Hospital
                </td>
                <td>
                                                                                                                                         