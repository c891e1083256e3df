
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <script src="../node_modules/jquery/dist/jquery.min.js" type="text/javascript"></script>
    <script src="../node_modules/jquery-ui/dist/jquery-ui.min.js" type="text/javascript"></script>
    <script src="../node_modules/datatables.net/js/jquery.dataTables.min.js" type="text/javascript"></script>
                                                                                                                                                             
    <script type="text/javascript">
        //<![CDATA[
        // Date pickers on the date fields of Levels One to Three (txtFromDate, txtToDate) and of
        // Level Four (txtFrom, txtTo).
        function DateFunction() {
            $('#txtFromDate, #txtToDate, #txtFrom, #txtTo').datepicker({ dateFormat: 'dd/mm/yy', changeMonth: true, changeYear: true });
        }

        // Shows a message and its kind ('Warning', 'Info', 'Error') above the page's heading.
        function ShowError(kind, message) {
            var box = $('#divErrorMessage');
            box.removeClass('ui-state-error ui-state-highlight').addClass(kind == 'Info' ? 'ui-state-highlight' : 'ui-state-error');
            $('#spnMessageKind').text(kind);
            $('#spnMessageText').text(message);
            box.show();
        }

        function HideError() {
            $('#divErrorMessage').hide();
            return false;
        }

        // A searchable list, without paging, so that every row's box stays in the form.
        function MakeSearchable(selector) {
            var table = $(selector);
            if (table.length == 0 || $.fn.dataTable.isDataTable(table)) {
                return;
            }
            table.DataTable({ paging: false, ordering: false, info: false, autoWidth: false, language: { search: 'Search:' } });
        }

        // Ticks or clears every quotation line's select box.
        function CheckAllItems(box) {
            $('.chkboxItemsClass').prop('checked', box.checked);
        }

        // The codes of the ticked rows' data attribute, as the code-behind builds them: 'G1','G2'.
        function TickedCodes(boxes, attribute) {
            return $(boxes).map(function () {
                return "'" + String($(this).closest('tr').attr(attribute)).replace(/'/g, "''") + "'";
            }).get().join(',');
        }

                                                                                                                                                                                                                                                           
        // Reset of Level Four: clears its ticks and sets both its dates to today.
        function ResetLevelFour() {
            $('#divReorderUpdation input:checkbox').prop('checked', false);
            $('#txtFrom').val('');
            return false;
        }

        function SetDatatable() {
            MakeSearchable('#tblGeneric');
        }

        function SetDatatableGeneric() {
            MakeSearchable('#tblGeneric1');
        }

        function SetDatatableCategory() {
            MakeSearchable('#tblCategory');
        }

        // The quotation lines stand in two rows a generic (its heading, then its lines), which a
        // DataTable cannot hold: the search box hides the generics whose rows do not match.
        function SetDatatableItems() {
            var table = $('#tblItems');
            if (table.length == 0 || table.prev('.ItemsSearch').length > 0) {
                return;
            }
            var search = $('<div class="ItemsSearch">Search: <input type="search" /></div>').insertBefore(table);
            search.find('input').on('input', function () {
                var text = $(this).val().toLowerCase();
                table.children('tbody').children('tr:even').each(function () {
                    var rows = $(this).add($(this).next());
                    rows.toggle(rows.text().toLowerCase().indexOf(text) >= 0);
                });
            });
        }

        $(document).on('click', '.SelAll input', function () {
            $('.chkboxClass input').prop('checked', this.checked);
        });

        $(document).on('click', '.SelAllGeneric1 input, .SelAllGeneric input', function () {
            $('.chkboxClassGeneric input, .SelAllGeneric1 input, .SelAllGeneric input').prop('checked', this.checked);
        });

        $(document).on('click', '.SelAll1 input, .selectallcategory1 input', function () {
            $('.chkboxClassCate input, .SelAll1 input, .selectallcategory1 input').prop('checked', this.checked);
        });

        // Before OK posts, the ticked generics and categories go into hdnGencode1 and hdnCatcode.
        $(document).on('click', '#btnselect', function () {
            $('#hdnGencode1').val(TickedCodes('.chkboxClassGeneric input:checked', 'data-gencode'));
            $('#hdnCatcode').val(TickedCodes('.chkboxClassCate input:checked', 'data-catcode'));
        });

        $(document).on('click', '#btnCancel, #btnClose, #btnWindowClose', function () {
            window.close();
            return false;
        });

        $(document).on('click', '#btnReset', ResetLevelFour);

        // A partial postback of UpdatePanel1 replaces the lists: they are made searchable again.
        $(function () {
            if (window.Sys && Sys.WebForms) {
                Sys.WebForms.PageRequestManager.getInstance().add_endRequest(function () {
                    SetDatatable();
                    SetDatatableItems();
                    SetDatatableGeneric();
                    SetDatatableCategory();
                });
            }
        });
        //]]>
    </script>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                          
                                <table id="tblGeneric" class="ListTable" style="width: 100%;">
                                    <thead>
                                        <tr>
                                            <td style="width: 12%;">
                                                Generic
                                            </td>
                                            <td style="width: 2%;">
                                                                                                                                                                                                                                           
                    <div class="SubHead">
                        Select Generics</div>
                    <div id="divGenericList" class="ListBox">
                                                                                                            
                    </div>
                    <div class="DatePanel">
                        <table class="DateTable">
                            <tr>
                                <td class="DateLabel">
                                    From Date
                                </td>
                                <td>
                                                                                                                                                                                                                                                                                                                                                                                                                             
                                </td>
                            </tr>
                            <tr>
                                <td class="DateLabel">
                                    To Date
                                </td>
                                <td>
                                                                                            
                                </td>
                            </tr>
                        </table>
                        <div class="ButtonBar">
                                                                                                                                                                                                                      
                                    <table id="tblItems" class="ItemsTable" style="width: 100%;">
                                        <thead>
                                            <tr>
                                                <td style="width: 12%;">
                                                    Item
                                                </td>
                                                <td style="width: 12%;">
                                                    Supplier / Manufacturer
                                                </td>
                                                <td style="width: 12%;">
                                                    Item's Manufacturer
                                                </td>
                                                <td style="width: 8%;">
                                                    Qty
                                                </td>
                                                <td style="width: 8%;">
                                                    Free Qty
                                                </td>
                                                <td style="width: 8%;">
                                                    Rate
                                                </td>
                                                <td style="width: 10%;">
                                                    Tax
                                                </td>
                                                <td style="width: 7%;">
                                                    Tax %
                                                </td>
                                                <td style="width: 7%;">
                                                    Disc %
                                                </td>
                                                <td style="width: 10%;">
                                                    Net Unit Rate
                                                </td>
                                                <td style="width: 6%;">
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                      
                                                    <table class="ItemLine" style="width: 100%;">
                                                        <tr>
                                                            <td style="width: 12%;">
                                                                                                                                                                                                                                                                                                                                          
                                                            </td>
                                                            <td style="width: 8%;">
                                                                                                          
                                                            </td>
                                                            <td style="width: 8%;">
                                                                                                          
                                                            </td>
                                                            <td style="width: 8%;">
                                                                                                          
                                                            </td>
                                                            <td style="width: 7%;">
                                                                                                          
                                                            </td>
                                                            <td style="width: 7%;">
                                                                                                          
                                                            </td>
                                                            <td style="width: 10%;">
                                                                                                          
                                                            </td>
                                                            <td style="width: 6%;">
                                                                <span class="SelectBox">                                                                                                                                                                        
                        </div>
                        <div class="LegendBar">
                            <div class="LegendItem">
                                <div class="Supplier Legend LGShadow">
                                    S</div>
                                                                                                                                                    
                            </div>
                            <div class="LegendItem">
                                <div class="Manufacturer Legend LGShadow">
                                    M</div>
                                                                                       
                    <div class="ButtonRow">
                        <div class="ButtonBar">
                                                                                                                                                                                                    
                                    <table id="tblGeneric1" class="ListTable" style="width: 100%;">
                                        <thead>
                                            <tr>
                                                <td style="width: 10%;">
                                                    Generic
                                                </td>
                                                <td style="width: 2%;">
                                                                                                                                                                                                                                                                                                                                                                               
                                    <table id="tblCategory" class="ListTable" style="width: 100%;">
                                        <thead>
                                            <tr>
                                                <td style="width: 10%;">
                                                    Category
                                                </td>
                                                <td style="width: 2%;">
                                                                                                                                                                                                                                                                                                                                                                
                        <div class="ReorderPanel">
                            <div class="ListsRow">
                                <div class="ListBox HalfList">
                                    <div class="SubHead">
                                        Generics</div>
                                                                               
                                </div>
                                <div class="ListBox HalfList">
                                    <div class="SubHead">
                                        Categories</div>
                                                                                                                                                                                                                                                                                                                                                  
                                </div>
                            </div>
                            <div class="SelectionPanel">
                                <table class="DateTable">
                                    <tr>
                                        <td class="DateLabel">
                                            From Date
                                        </td>
                                        <td>
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                  
                                        Select all generics
                                    </td>
                                </tr>
                                <tr>
                                    <td class="DateLabel">
                                        To Date
                                    </td>
                                    <td>
                                                                                                                                                                                                                                                                                                                        
                                        Select all categories
                                    </td>
                                </tr>
                            </table>
                            <table class="ButtonTable">
                                <tr>
                                    <td>
                                                                                                                                                                                                       
        <div id="divErrorMessage" class="MessageBox ui-corner-all" style="display: none;">
            <strong id="spnMessageKind"></strong>:
            <span id="spnMessageText"></span>
            <a href="#" class="MessageClose" title="Close" onclick="return HideError();">x</a>
        </div>
                                                                                                                                                          