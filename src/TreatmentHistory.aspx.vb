' Builds the server-control tree for the treatment history page: a head with stylesheets and an
' icon, then a form holding a title span, a treatment-history div, a vitals section made of three
' repeaters, and radiology and lab result panels. FrameworkInitialize drives construction: it
' points the page at the shared string resource, then __BuildControlTree adds the top-level parts
' in render order. Each __BuildControl function creates one control, stores it in the page member
' of the same name when there is one, and hands it to its parent through IParserAccessor. Static
' markup comes either from LiteralControl text or from consecutive slices of a string resource
' that the first constructor reads once into shared fields. The repeaters' item rows fill only
' when page code data-binds them; the __DataBind handlers then read columns from each
' RepeaterItem's DataItem and format dates, measurements and the user name.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class served for ~/EMR/TreatmentHistory.aspx. It inherits EMR_TreatmentHistory, and members
''' such as Head1, spTitle, rptVitals1 to rptVitals3 and the result divs are assigned here as each
''' control is built, so base-class code can use them once FrameworkInitialize has finished.
''' </summary>
Public Class emr_treatmenthistory_aspx
    Inherits Global.EMR_TreatmentHistory

    ''' <summary>
    ''' Guards the one-time setup in the constructor. Being Shared, it is set by the first instance
    ''' and then stays True for every later instance in the same application domain, so the resource
    ''' read and the dependency list are not repeated per request.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the string resource that every CreateResourceBasedLiteralControl call slices. It is
    ''' read once in the constructor and handed to each instance through SetStringResourcePointer in
    ''' FrameworkInitialize.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two dependency paths, built once and re-added to the response of each
    ''' request in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor, just as it does for every
    ''' other member carrying the attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The template source directory taken from this path is what relative URLs are resolved
        ' against, so ../css/EMRStyle.css in the head resolves to ~/css/EMRStyle.css. Changing the
        ' path changes where every relative link points.
        Me.AppRelativeVirtualPath = "~/EMR/TreatmentHistory.aspx"
        ' Only the first construction reads the resource and builds the dependency list; later
        ' ones skip straight to the shared values.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' An upper bound of 1 gives two slots: one for the markup file and one for its .vb
            ' file.
            Dim dependencies(1) As String
            dependencies(0) = "~/EMR/TreatmentHistory.aspx"
            dependencies(1) = "~/EMR/TreatmentHistory.aspx.vb"
            ' Converted once into the form AddWrappedFileDependencies takes, so each request only
            ' re-registers the prepared list instead of rebuilding it.
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            ' Set after both shared fields are filled, so an instance that sees True finds both of
            ' them already populated.
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False means Page_Load and similar handlers are not hooked up by their method
    ''' names. Any page event handling in the base class has to be attached explicitly, for example
    ''' with Handles clauses.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlTitle
        ' Title element with no text of its own; the head uses it for the page title, so whatever
        ' title the page sets at run time is what renders.
        Dim __ctrl As New HtmlTitle()
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "../css/EMRStyle.css"
        ' HtmlLink has no typed properties for rel or type, so both are written as raw attributes
        ' through IAttributeAccessor.
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim __ctrl As New HtmlLink()
        ' Second stylesheet, added after EMRStyle.css. Its rules come later in the document and so
        ' win over rules of equal specificity in the first sheet.
        __ctrl.Href = "../css/EMRPatientRecord.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim __ctrl As New HtmlLink()
        ' Favicon link. Only rel is set as a raw attribute, and Href resolves to ~/img/favicon.ico
        ' the same way the stylesheets do.
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
        __ctrl.Href = "../img/favicon.ico"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        ' The tag name head is passed explicitly. The control is stored in Head1, so page code can
        ' reach the head, for example to add links or set the title.
        Dim __ctrl As New HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Children render in the order they are added: the title, the two stylesheets, a resource
        ' slice, the favicon, then a second slice.
        __parser.AddParsedSubObject(Me.__BuildControl__control2())
        __parser.AddParsedSubObject(Me.__BuildControl__control3())
        __parser.AddParsedSubObject(Me.__BuildControl__control4())
        ' Slice at offset 0 with length 911; True marks it as ASCII-only text. Every slice in this
        ' class begins where the previous one ended: 0+911=911, 911+825=1736, 1736+351=2087,
        ' 2087+903=2990, 2990+998=3988, 3988+713=4701, 4701+365=5066.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 911, True))
        __parser.AddParsedSubObject(Me.__BuildControl__control5())
        ' Length 825 ends at 1736, which is exactly where the first vitals header slice begins, so
        ' a change in one slice's length shifts every later offset.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(911, 825, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlspTitle() As HtmlGenericControl
        ' A bare span with only an ID and no text, so the visible title is whatever page code
        ' writes into spTitle.
        Dim __ctrl As New HtmlGenericControl("span")
        Me.spTitle = __ctrl
        __ctrl.ID = "spTitle"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivTreatmentHistory() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.divTreatmentHistory = __ctrl
        __ctrl.ID = "divTreatmentHistory"
        ' Inline style gives a 24px top margin and a 5px left margin. The div has no children
        ' here, so its content is whatever page code adds through divTreatmentHistory.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 24px;margin-left: 5px;")
        Return __ctrl
    End Function

    '------------------------------------------------------------------
    ' rptVitals1
    '------------------------------------------------------------------

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlGenericControl
        ' Label element with the ID lblTempUnit inside the header template. It is not stored in a
        ' page member, so reaching it means calling FindControl on the repeater's header item.
        Dim __ctrl As New HtmlGenericControl("label")
        ' Set to the page because the control is created inside a template rather than directly
        ' under the page, and this lets URL and resource resolution use this page.
        __ctrl.TemplateControl = Me
        __ctrl.ID = "lblTempUnit"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Default unit text F; it renders as-is unless page code changes the label's content.
        __parser.AddParsedSubObject(New LiteralControl("F"))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The header markup is split around the label: 351 characters at offset 1736 come before
        ' it, and 903 at offset 2087 come after it, ending at 2990.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1736, 351, True))
        __parser.AddParsedSubObject(Me.__BuildControl__control7())
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2087, 903, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As DataBoundLiteralControl
        ' Two static strings and one bound string render interleaved as static 0, bound 0, static
        ' 1, so the formatted date sits between two runs of newline and indent.
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "            ")
        __ctrl.SetStaticString(1, vbCrLf & "             ")
        ' The handler runs only when the repeater item is data-bound, not on a plain render;
        ' without a DataBind call on the repeater, no rows exist.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control12
        Return __ctrl
    End Function

    Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem that owns this row, and its DataItem is the current
        ' record, indexed here by column name.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Display format is day, short month name, year, then 12-hour time with AM/PM, so 14:07
        ' becomes 02:07 PM. No format provider is passed, so the month name and AM/PM marker
        ' follow the current culture. CDate throws on DBNull, so every bound record needs an
        ' ENT_DATE.
        target.SetDataBoundString(0, CDate(Container.DataItem("ENT_DATE")).ToString("dd MMM yyyy hh:mm tt"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Every row in all three tables uses the ID hidDate. RepeaterItem is a naming container,
        ' so each rendered id gets its item's prefix and no two ids clash.
        __ctrl.ID = "hidDate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13
        Return __ctrl
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Same date as the visible cell but month first, as short month, day, year and time. The
        ' two formats are written independently, so changing one does not change the other.
        target.Value = CDate(Container.DataItem("ENT_DATE")).ToString("MMM dd yyyy hh:mm tt")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        ' Data cells use class TableHead with centred, non-wrapping text; only the user-name cells
        ' at the end of each row are left-aligned.
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The cell holds the formatted date literal, then the hidden date field, then trailing
        ' whitespace.
        __parser.AddParsedSubObject(Me.__BuildControl__control12())
        __parser.AddParsedSubObject(Me.__BuildControl__control13())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DataBoundLiteralControl
        ' One static slot and one bound slot; the static slot is never set, so only the bound
        ' value renders.
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control15
        Return __ctrl
    End Function

    Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' IIf evaluates both arms before choosing, so Val runs even when the value is 0. A
        ' Temperature of 0 renders an empty cell. Any other value goes through Val to a Double, so
        ' a stored 98.60 shows as 98.6, and Convert.ToString uses the current culture's decimal
        ' separator. The = 0 test is late-bound because DataItem is an Object.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("Temperature") = 0, "", Val(Container.DataItem("Temperature"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control15())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control17
        Return __ctrl
    End Function

    Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Pulse follows the same rule: 72 shows 72, while 0 is treated as not recorded and shown
        ' as an empty cell.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("Pulse") = 0, "", Val(Container.DataItem("Pulse"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control17())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19
        Return __ctrl
    End Function

    Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Respiration keeps any fraction after Val, so 16.5 shows 16.5, while a whole value such
        ' as 18.0 shows as 18 because the Double has no fractional part.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("Respiration") = 0, "", Val(Container.DataItem("Respiration"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control19())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control21
        Return __ctrl
    End Function

    Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Blood pressure is shown as SBP-DBP. With SBP 120 and DBP 80 the result is 120-80; with
        ' SBP 120 and DBP 0 it is 120-; with SBP 0 the cell is empty whatever DBP holds. DBP is
        ' appended as stored, without going through Val, and because of IIf the joined string is
        ' built even when SBP is 0.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("SBP") = 0, "", Val(Container.DataItem("SBP")) & "-" & IIf(Container.DataItem("DBP") = 0, "", Container.DataItem("DBP"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control21())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control23
        Return __ctrl
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Weight of 0 renders empty; 70.0 shows as 70 because the Double produced by Val prints
        ' without a decimal part.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("Weight") = 0, "", Val(Container.DataItem("Weight"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control23())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control25
        Return __ctrl
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Height follows the same zero-to-empty rule; a non-zero value passes through Val before
        ' it is printed.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("Height") = 0, "", Val(Container.DataItem("Height"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control25())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control27
        Return __ctrl
    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' No rounding is applied to BMI here, so whatever precision the record carries reaches the
        ' cell after conversion to a Double.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("BMI") = 0, "", Val(Container.DataItem("BMI"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control27())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control29
        Return __ctrl
    End Function

    Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' BSA follows the same rule: 0 is empty, and other values go through Val and are printed
        ' with the current culture.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("BSA") = 0, "", Val(Container.DataItem("BSA"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control29())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control31
        Return __ctrl
    End Function

    Public Sub __DataBind__control31(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The name is title-cased with "By " in front, so "ADMIN USER" renders "By Admin User".
        ' If evaluates only the arm it returns, so a NULL USERNAME gives an empty cell.
        target.SetDataBoundString(0, If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        ' The user cell is the only left-aligned cell in the row, so the By text lines up on the
        ' left instead of being centred.
        __ctrl.Align = "left"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control31())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As HtmlTableCellCollection)
        ' Column order of the first vitals table: date, Temperature, Pulse, Respiration, blood
        ' pressure, Weight, Height, BMI, BSA and user, ten cells in all. The header slice's
        ' columns must match this order.
        __ctrl.Add(Me.__BuildControl__control11())
        __ctrl.Add(Me.__BuildControl__control14())
        __ctrl.Add(Me.__BuildControl__control16())
        __ctrl.Add(Me.__BuildControl__control18())
        __ctrl.Add(Me.__BuildControl__control20())
        __ctrl.Add(Me.__BuildControl__control22())
        __ctrl.Add(Me.__BuildControl__control24())
        __ctrl.Add(Me.__BuildControl__control26())
        __ctrl.Add(Me.__BuildControl__control28())
        __ctrl.Add(Me.__BuildControl__control30())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlTableRow
        Dim __ctrl As New HtmlTableRow()
        ' Set to the page for the same reason as the header label: the row is built inside a
        ' template.
        __ctrl.TemplateControl = Me
        ' The ID trvital is reused in all three repeaters and in every row; each RepeaterItem is
        ' its own naming container, so the rendered ids stay distinct.
        __ctrl.ID = "trvital"
        ' Cells go straight into the row's Cells collection rather than through the parser, which
        ' is how HtmlTableRow holds its td children.
        Me.__BuildControl__control10(__ctrl.Cells)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Item template: a newline and indent, the row, then another newline. One such block is
        ' created for each data record.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        __parser.AddParsedSubObject(Me.__BuildControl__control9())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The footer closes tbody and table, so the header markup has to open them. The repeater
        ' renders the header and footer around however many item rows there are, including none.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </tbody>" & vbCrLf & "        </table>" & vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptVitals1() As Repeater
        Dim __ctrl As New Repeater()
        Me.rptVitals1 = __ctrl
        ' Templates are held as builders. The repeater calls control6 once for the header,
        ' control8 once per record and control32 once for the footer when it creates its items.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
        __ctrl.ID = "rptVitals1"
        Return __ctrl
    End Function

    '------------------------------------------------------------------
    ' rptVitals2
    '------------------------------------------------------------------

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The second table's header is one unbroken slice, offset 2990 with length 998 ending at
        ' 3988, with no server controls inside.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2990, 998, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As DataBoundLiteralControl
        ' Date cell built the same way as in the first table: two newline-and-indent static
        ' strings around the bound date.
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "            ")
        __ctrl.SetStaticString(1, vbCrLf & "             ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control38
        Return __ctrl
    End Function

    Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Same display format and DBNull rule as the first table's date cell.
        target.SetDataBoundString(0, CDate(Container.DataItem("ENT_DATE")).ToString("dd MMM yyyy hh:mm tt"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidDate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        Return __ctrl
    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Month-first hidden copy of the date, matching the first table's hidden field format.
        target.Value = CDate(Container.DataItem("ENT_DATE")).ToString("MMM dd yyyy hh:mm tt")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control38())
        __parser.AddParsedSubObject(Me.__BuildControl__control39())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control41
        Return __ctrl
    End Function

    Public Sub __DataBind__control41(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Column HR follows the same rule: 0 shows an empty cell, and any other value goes through
        ' Val and is printed with the current culture.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("HR") = 0, "", Val(Container.DataItem("HR"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control41())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control43
        Return __ctrl
    End Function

    Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' HEADC uses the same zero-to-empty conversion.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("HEADC") = 0, "", Val(Container.DataItem("HEADC"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control43())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control45
        Return __ctrl
    End Function

    Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' BirthWeight of 0 shows empty, and a stored 3.20 shows as 3.2 once it has gone through
        ' Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("BirthWeight") = 0, "", Val(Container.DataItem("BirthWeight"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control45())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control47
        Return __ctrl
    End Function

    Public Sub __DataBind__control47(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' WaistC uses the same zero-to-empty conversion through Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("WaistC") = 0, "", Val(Container.DataItem("WaistC"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control47())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control49
        Return __ctrl
    End Function

    Public Sub __DataBind__control49(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' HIPC uses the same zero-to-empty conversion through Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("HIPC") = 0, "", Val(Container.DataItem("HIPC"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control49())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control51
        Return __ctrl
    End Function

    Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' MIDARMC uses the same zero-to-empty conversion through Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("MIDARMC") = 0, "", Val(Container.DataItem("MIDARMC"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control51())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control53
        Return __ctrl
    End Function

    Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' HEADNECKC uses the same zero-to-empty conversion through Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("HEADNECKC") = 0, "", Val(Container.DataItem("HEADNECKC"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control53())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control55
        Return __ctrl
    End Function

    Public Sub __DataBind__control55(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The test is IsDBNull, not emptiness, so a username stored as an empty string still
        ' renders as By followed by nothing.
        target.SetDataBoundString(0, If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "left"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control55())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As HtmlTableCellCollection)
        ' Nine cells: date, HR, HEADC, BirthWeight, WaistC, HIPC, MIDARMC, HEADNECKC and user. The
        ' second header slice has to list its columns in this order.
        __ctrl.Add(Me.__BuildControl__control37())
        __ctrl.Add(Me.__BuildControl__control40())
        __ctrl.Add(Me.__BuildControl__control42())
        __ctrl.Add(Me.__BuildControl__control44())
        __ctrl.Add(Me.__BuildControl__control46())
        __ctrl.Add(Me.__BuildControl__control48())
        __ctrl.Add(Me.__BuildControl__control50())
        __ctrl.Add(Me.__BuildControl__control52())
        __ctrl.Add(Me.__BuildControl__control54())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As HtmlTableRow
        Dim __ctrl As New HtmlTableRow()
        __ctrl.TemplateControl = Me
        ' Same trvital ID as the other tables' rows; each item's naming container keeps them
        ' apart.
        __ctrl.ID = "trvital"
        Me.__BuildControl__control36(__ctrl.Cells)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' One row block per bound record, wrapped in the same whitespace as the first table.
        __parser.AddParsedSubObject(Me.__BuildControl__control35())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Closes this table's tbody and table, which the 998-character header slice has to open.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </tbody>" & vbCrLf & "        </table>" & vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptVitals2() As Repeater
        Dim __ctrl As New Repeater()
        Me.rptVitals2 = __ctrl
        ' Header, item and footer builders for the second table, each called by the repeater as it
        ' creates its items.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control34))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control56))
        __ctrl.ID = "rptVitals2"
        Return __ctrl
    End Function

    '------------------------------------------------------------------
    ' rptVitals3
    '------------------------------------------------------------------

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Third header slice at offset 3988 with length 713, ending at 4701, where the form's
        ' opening slice begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3988, 713, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "            ")
        __ctrl.SetStaticString(1, vbCrLf & "             ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control62
        Return __ctrl
    End Function

    Public Sub __DataBind__control62(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Same display format and DBNull rule as the other two date cells.
        target.SetDataBoundString(0, CDate(Container.DataItem("ENT_DATE")).ToString("dd MMM yyyy hh:mm tt"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidDate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control63
        Return __ctrl
    End Function

    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Month-first hidden copy, like the other tables' hidden date fields.
        target.Value = CDate(Container.DataItem("ENT_DATE")).ToString("MMM dd yyyy hh:mm tt")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control62())
        __parser.AddParsedSubObject(Me.__BuildControl__control63())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control65
        Return __ctrl
    End Function

    Public Sub __DataBind__control65(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' An SPO2 of 0 gives an empty cell, and 97 gives 97.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("SPO2") = 0, "", Val(Container.DataItem("SPO2"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control65())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control67
        Return __ctrl
    End Function

    Public Sub __DataBind__control67(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' CRT uses the same zero-to-empty conversion through Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("CRT") = 0, "", Val(Container.DataItem("CRT"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control67())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control69
        Return __ctrl
    End Function

    Public Sub __DataBind__control69(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' BGLEVEL of 0 is empty; a value such as 5.60 shows as 5.6 after Val.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("BGLEVEL") = 0, "", Val(Container.DataItem("BGLEVEL"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control69())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control71
        Return __ctrl
    End Function

    Public Sub __DataBind__control71(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' 0 is shown as empty, so a pain score of zero and no score look the same in this column.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("PAINSCORE") = 0, "", Val(Container.DataItem("PAINSCORE"))), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "center"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control71())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(1, 1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control73
        Return __ctrl
    End Function

    Public Sub __DataBind__control73(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ProperCase capitalises the first letter of each word and lowers the rest, so a name
        ' stored as jane DOE renders as By Jane Doe.
        target.SetDataBoundString(0, If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        __ctrl.Align = "left"
        __ctrl.NoWrap = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TableHead")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.__BuildControl__control73())
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As HtmlTableCellCollection)
        ' Six cells: date, SPO2, CRT, BGLEVEL, PAINSCORE and user, matching the column order of
        ' the third header slice.
        __ctrl.Add(Me.__BuildControl__control61())
        __ctrl.Add(Me.__BuildControl__control64())
        __ctrl.Add(Me.__BuildControl__control66())
        __ctrl.Add(Me.__BuildControl__control68())
        __ctrl.Add(Me.__BuildControl__control70())
        __ctrl.Add(Me.__BuildControl__control72())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As HtmlTableRow
        Dim __ctrl As New HtmlTableRow()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "trvital"
        Me.__BuildControl__control60(__ctrl.Cells)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' One row block per bound record, as in the other two tables.
        __parser.AddParsedSubObject(Me.__BuildControl__control59())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Closes the third table's tbody and table opened in its header slice.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </tbody>" & vbCrLf & "        </table>" & vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptVitals3() As Repeater
        Dim __ctrl As New Repeater()
        Me.rptVitals3 = __ctrl
        ' Builders for the third table; no other table shares them, so each repeater renders its
        ' own markup.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control58))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control74))
        __ctrl.ID = "rptVitals3"
        Return __ctrl
    End Function

    '------------------------------------------------------------------
    ' Sections
    '------------------------------------------------------------------

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivVitals() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.divVitals = __ctrl
        __ctrl.ID = "divVitals"
        ' Floated left at 99% width so the vitals block takes up nearly the full row.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "float: left;width: 99%;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The section heading is plain markup with the id divVitalTitle, not a server control, so
        ' there is no page member for it.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         <br />" & vbCrLf & "            <div id=""divVitalTitle"" class=""LGTitleShade""> <strong>Vitals</strong></div>" & vbCrLf & "            "))
        ' The three vitals tables render one after another in this order, and each repeater is
        ' stored in its page member while it is built.
        __parser.AddParsedSubObject(Me.__BuildControlrptVitals1())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        __parser.AddParsedSubObject(Me.__BuildControlrptVitals2())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            "))
        __parser.AddParsedSubObject(Me.__BuildControlrptVitals3())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivTreatmentHistoryRadiology() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        ' Inner container of the radiology panel. It is stored in divTreatmentHistoryRadiology and
        ' has no children here, so the results shown come from page code.
        Me.divTreatmentHistoryRadiology = __ctrl
        __ctrl.ID = "divTreatmentHistoryRadiology"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 24px;margin-left: 5px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivRadiologyTreatmentHistory() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.divRadiologyTreatmentHistory = __ctrl
        __ctrl.ID = "divRadiologyTreatmentHistory"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 5px;")
        ' The panel gets a 5px left margin and a list of CSS classes; unlike the inner div it has
        ' no top margin of its own.
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TSDashBoard SixtyPerW LGBorder LGShadow W98")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Writes the Radiology Result heading and opens a DashContent div. The </div> in the
        ' literal after the inner div closes that DashContent div, and the panel's own tag closes
        ' when the server control renders.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <h4>Radiology Result</h4>" & vbCrLf & "            <div class='DashContent' style='margin-bottom: 0px;' >" & vbCrLf & "       "))
        __parser.AddParsedSubObject(Me.__BuildControldivTreatmentHistoryRadiology())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       </div>" & vbCrLf & "       "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivTreatmentHistoryLab() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        ' Inner container of the lab panel, stored in divTreatmentHistoryLab and empty here, just
        ' like its radiology counterpart.
        Me.divTreatmentHistoryLab = __ctrl
        __ctrl.ID = "divTreatmentHistoryLab"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 24px;margin-left: 5px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLabTreatmentHistory() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.divLabTreatmentHistory = __ctrl
        __ctrl.ID = "divLabTreatmentHistory"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 5px;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TSDashBoard SixtyPerW LGBorder LGShadow W98")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Lab Result heading and the opening of a DashContent div; the literal after the inner div
        ' closes it.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <h4>Lab Result</h4>" & vbCrLf & "            <div class='DashContent' style='margin-bottom: 0px;' >" & vbCrLf & "       "))
        __parser.AddParsedSubObject(Me.__BuildControldivTreatmentHistoryLab())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       </div>" & vbCrLf & "       "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlfrmPrintPreview() As HtmlForm
        Dim __ctrl As New HtmlForm()
        ' The form is stored in frmPrintPreview and renders as the page's form element, wrapping
        ' every content section.
        Me.frmPrintPreview = __ctrl
        __ctrl.ID = "frmPrintPreview"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Opening slice at offset 4701 with length 365. The literal after spTitle starts with
        ' </div>, so this slice must leave a div open around the title span.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4701, 365, True))
        __parser.AddParsedSubObject(Me.__BuildControlspTitle())
        ' Closes the title wrapper and writes an empty PGBorder div with a 35px top margin before
        ' the content sections.
        __parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        <div id=""PGBorder"" style=""margin-top:35px;"">" & vbCrLf & "                          " & vbCrLf & "                " & vbCrLf & "                " & vbCrLf & "             " & vbCrLf & "        </div>" & vbCrLf & "         "))
        ' Section order on the page: treatment history div, vitals, radiology panel, lab panel.
        __parser.AddParsedSubObject(Me.__BuildControldivTreatmentHistory())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
        __parser.AddParsedSubObject(Me.__BuildControldivVitals())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       "))
        __parser.AddParsedSubObject(Me.__BuildControldivRadiologyTreatmentHistory())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & vbCrLf & "        "))
        __parser.AddParsedSubObject(Me.__BuildControldivLabTreatmentHistory())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      " & vbCrLf & vbCrLf & "    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As emr_treatmenthistory_aspx)
        ' InitializeCulture runs before any control is built, so a culture set there is already in
        ' place. The date cells are formatted with whatever culture is current when binding later
        ' runs.
        Me.InitializeCulture()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The doctype and the html opening tag are plain text; at this level only the head and the
        ' form are server controls.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        __parser.AddParsedSubObject(Me.__BuildControlHead1())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        __parser.AddParsedSubObject(Me.__BuildControlfrmPrintPreview())
        ' Closing body and html tags, written after the form so the document is well formed.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base setup comes first. The resource pointer has to be set before the tree is built,
        ' because every CreateResourceBasedLiteralControl call reads from it.
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Registers the .aspx and .vb paths, prepared once by the constructor, as file
        ' dependencies of this response.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Marks the request so that later reads of form, query string and cookie values are
        ' checked, and markup-like input raises HttpRequestValidationException at the moment it is
        ' read.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a constant rather than computing one; the page framework uses it to identify
        ' this page type, for example in the view state it writes.
        Return -373936490
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Hands the whole request to the base page's processing and adds nothing of its own.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
