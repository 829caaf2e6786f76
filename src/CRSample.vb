Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
''' <summary>
''' This is a typed wrapper over the CRSample.rpt layout. All data reaches the report through the
''' positional parameter accessors below.
''' </summary>
Public Class CRSample
    Inherits ReportClass

    ''' <summary>
    ''' No setup is done here. The layout is loaded through ResourceName.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Every accessor in CRSample reads ReportDefinition or DataDefinition, so they all depend on
    ''' the engine finding the layout under the name returned here. The returned name is fixed, so
    ''' one CRSample always maps to the same layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' This string must match the embedded .rpt resource exactly, because the engine finds
            ' the layout by this name. Renaming or moving CRSample.rpt without changing it stops
            ' the report from loading. The setter throws the value away, so the name cannot be
            ' replaced at run time.
            Return "CRSample.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These accessors are hidden from the property grid and left out of designer-generated code.
    ''' They are only read at run time, and nothing is saved for them.
    ''' </summary>
    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' Sections are also taken by position. Section1 and Section2 match indices 0 and 1.
            ' Section6, though, is index 2 and Section4 is index 3, so the digit in a name is not
            ' the section's place in the report.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    ''' <summary>
    ''' Like every accessor in this class, this getter reads the collection again on each call and
    ''' keeps nothing in a field. It therefore always reflects the report's current definition
    ''' rather than a value captured earlier.
    ''' </summary>
    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' If these accessors are ordered by the digit in their names, the indices come out as 0, 1, 3,
    ''' 4, 2. Ordering by name therefore does not follow the order of sections in the report.
    ''' </summary>
    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section6() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            ' Section4 comes after Section6 in the report, at index 3 against 2.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            ' Index 4 is the highest section index used, so these accessors expect the layout to
            ' have at least five sections. Only an accessor whose index the layout lacks is
            ' affected, and only when that accessor is read.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_heading() As IParameterField
        Get
            ' Every parameter accessor picks its field by position in the report's parameter list,
            ' not by name. Adding, removing or reordering parameters in the .rpt shifts every
            ' later index. These properties would then return a different field with no error. The
            ' indices here expect exactly 58 parameters, numbered 0 to 57.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_class() As IParameterField
        Get
            ' heading, class and number take the first three slots, 0 to 2. The report must keep
            ' them in that order for these three accessors to return the intended fields.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_number() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_class1() As IParameterField
        Get
            ' class1 and number1 come straight after, at 3 and 4. The order therefore runs class,
            ' number, class1, number1, rather than placing each name beside its "1" variant.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_number1() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_name() As IParameterField
        Get
            ' name at 5 and address at 6 follow the class/number block. localaddress is a separate
            ' field at 9, with two other parameters between it and address.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_address() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_passport() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_licence() As IParameterField
        Get
            ' licence is at 8 and licence2 at 17, nine slots apart. The gap between a field and
            ' its "2" form differs from pair to pair, so one index cannot be worked out from the
            ' other.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_localaddress() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_companyname() As IParameterField
        Get
            ' companyname and activity, at 10 and 11, have no "2" form among these accessors.
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_activity() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text1() As IParameterField
        Get
            ' text1 to text4 take 12 to 15, but the series picks up again only at 51: text5 to
            ' text8 are 51 to 54, and text9 is 57, after vat and tax. The number in a text name
            ' says nothing about its position.
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text4() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_addriver() As IParameterField
        Get
            ' addriver sits between text4 (15) and licence2 (17). Inserting one parameter before
            ' it in the .rpt would make this accessor return the field that licence2 expects, and
            ' licence2 would move on to vehicleno's.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_licence2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_vehicleno() As IParameterField
        Get
            ' The fields from vehicleno to place_time (18 to 22) have "2" forms at 31 to 35, a
            ' steady offset of 13. For example, vehicletype 19 + 13 = 32 for vehicletype2.
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_vehicletype() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_dateout() As IParameterField
        Get
            ' dateout at 20 and dateout2 at 33 are separate field objects. A caller filling both
            ' must go through both accessors, because setting one leaves the other untouched.
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_returndate() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_place_time() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_insurance() As IParameterField
        Get
            ' From insurance onward the offset to the "2" form grows to 15. So insurance at 23
            ' pairs with insurance2 at 38, and damage at 28 pairs with damage2 at 43.
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_total() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(24)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_totalcharge() As IParameterField
        Get
            ' total (24), totalcharge (25) and grandtotal (47) are three separate parameters.
            ' Nothing in this class computes one from another, so the caller supplies each value
            ' itself.
            Return Me.DataDefinition.ParameterFields(25)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_lessdeposit() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(26)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_return() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(27)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_damage() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(28)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_signature() As IParameterField
        Get
            ' signature and deliverer (29, 30) pair with signature2 and deliverer2 at 45 and 46,
            ' an offset of 16. The offset is one larger than the block before it because
            ' grandtotal2 takes slot 44, between damage2 and signature2.
            Return Me.DataDefinition.ParameterFields(29)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_deliverer() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(30)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_vehicleno2() As IParameterField
        Get
            ' The second block starts at vehicleno2 and repeats the order of 18 to 22 at 31 to 35.
            ' Reordering only one of the two blocks in the .rpt would pair fields wrongly without
            ' any error.
            Return Me.DataDefinition.ParameterFields(31)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_vehicletype2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(32)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_dateout2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(33)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_returndate2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(34)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_place_time2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(35)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_agreed() As IParameterField
        Get
            ' agreed and agreed2 sit side by side at 36 and 37. They come between place_time2 (35)
            ' and insurance2 (38), which is why the second insurance-to-damage run starts two
            ' slots later than the offset of 13 alone would give.
            Return Me.DataDefinition.ParameterFields(36)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_agreed2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(37)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_insurance2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(38)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_total2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(39)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_totalcharge2() As IParameterField
        Get
            ' totalcharge2 at 40 is 25 + 15, the same offset used by every field from insurance
            ' through damage.
            Return Me.DataDefinition.ParameterFields(40)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_lessdeposit2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(41)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_return2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(42)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_damage2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(43)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_grandtotal2() As IParameterField
        Get
            ' grandtotal2 at 44 falls between damage2 (43) and signature2 (45). Moving it
            ' elsewhere in the report would shift signature2 and deliverer2 down by one, and both
            ' accessors would then read the wrong field.
            Return Me.DataDefinition.ParameterFields(44)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_signature2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(45)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_deliverer2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(46)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_grandtotal() As IParameterField
        Get
            ' grandtotal sits at index 47 while grandtotal2 is at 44. Indices follow the report's
            ' own parameter order, so a field and its "2" twin are not always next to each other.
            Return Me.DataDefinition.ParameterFields(47)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_description1() As IParameterField
        Get
            ' description1 to description3 take 48 to 50, directly after grandtotal, and text5
            ' follows at 51.
            Return Me.DataDefinition.ParameterFields(48)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_description2() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(49)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_description3() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(50)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text5() As IParameterField
        Get
            ' text5 at 51 picks up the text series 36 slots after text4 at 15.
            Return Me.DataDefinition.ParameterFields(51)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text6() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(52)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text7() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(53)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text8() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(54)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_vat() As IParameterField
        Get
            ' vat and tax, at 55 and 56, sit between text8 (54) and text9 (57). As a result text9
            ' is not next to the other text fields.
            Return Me.DataDefinition.ParameterFields(55)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_tax() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(56)
        End Get
    End Property

    <Browsable(false), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_text9() As IParameterField
        Get
            ' This is the highest index used. If the report holds fewer parameters, the failure
            ' shows up at this collection lookup, not when the report loads.
            Return Me.DataDefinition.ParameterFields(57)
        End Get
    End Property

End Class

''' <summary>
''' The toolbox icon is the "report.bmp" resource found beside the ExportOptions type.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedCRSample
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Constructing this component creates no report. A CRSample is made only inside CreateReport,
    ''' one for each call.
    ''' </summary>
    Public Sub New()
        ' Component's constructor leaves Site unset. A Site appears only if a container adds this
        ' component, and CreateReport copies whatever value it holds at the time of the call.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The property is Overridable, and its setter has no effect. A subclass that overrides the
    ''' getter is therefore the only way to report a different value.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean _
     Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable

        Get
            ' This always reports the report as cacheable. The setter discards assignments, so
            ' caching cannot be turned off through this property.
            Return True
        End Get

        Set(ByVal Value As Boolean)
        End Set

    End Property

    ''' <summary>
    ''' Because the property is Overridable and the setter ignores its argument, a subclass must
    ''' override the getter to return True. Setting the property has no effect on the value read
    ''' back.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean _
     Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo

        Get
            ' This always returns False. The setter discards assignments, so the value cannot be
            ' changed from outside.
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set

    End Property

    ''' <summary>
    ''' The timeout is the library constant and is not stored here. Any change has to come from a
    ''' subclass overriding this getter, since the setter never records the value it is given.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan _
     Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut

        Get
            ' This always returns the library's default timeout. Values assigned through the
            ' setter are ignored.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get

        Set(ByVal Value As TimeSpan)
        End Set

    End Property

    ''' <summary>
    ''' This is the factory that the ICachedReport contract calls. CRSample finds its layout through
    ''' ResourceName, so the new report needs no further setup here. Parameter values are left for
    ''' the caller to set through the typed accessors.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument _
     Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        ' A new report is built on every call, so this wrapper keeps no report state between
        ' requests.
        Dim report As CRSample = New CRSample()
        ' The report gets this component's Site so it lives in the same container. Site is Nothing
        ' when the wrapper has not been sited.
        report.Site = Site

        ' The report is returned as a ReportDocument, its base type. Callers that want the
        ' positional parameter and section accessors must cast it back to CRSample.
        Return report

    End Function

    ''' <summary>
    ''' Every member of this class returns a fixed result, so none of its cache settings depends on
    ''' the request. IsCacheable is always True, the timeout is the library default and the key is
    ''' always Nothing. How requests share cached reports is therefore decided by the library, not
    ''' by this class.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) _
                As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey

        ' The key is Nothing for every request, so the RequestContext never changes the cache key.
        Dim key As String = Nothing

        ' Default key will be used if nothing is returned 
        Return key

    End Function
End Class
