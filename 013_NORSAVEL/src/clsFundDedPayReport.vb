''' <summary>
''' Holds one report's figures as text. Each category has thirteen values, one for each period
''' numbered 1 to 13, and there is no period 0 and no period 14. The class does not calculate,
''' parse, round, format or check anything: each setter stores exactly the string it receives, and
''' each getter returns it unchanged. Currency symbols, thousands separators and decimal places are
''' whatever the caller supplied. Friend limits the class to its own assembly.
''' </summary>
Friend Class clsFundDedPayReport

#Region " Declarations"

    ''' <summary>
    ''' No constructor or initializer sets these fields, so each one starts as Nothing rather than
    ''' an empty string. Any getter for a period that was never filled returns Nothing. Calling
    ''' .Length, .Trim or .Replace on that result raises NullReferenceException.
    ''' String.IsNullOrEmpty treats an unset slot and an empty one alike, and the Visual Basic =
    ''' operator also counts Nothing as equal to "". There are 21 categories of 13 periods each,
    ''' plus the title: 21 × 13 + 1 = 274 fields.
    ''' </summary>
    Private mstrReportTitle As String
    ''' <summary>
    ''' The numeric suffix on every field is the period, so mstrTax3 backs Tax3 and holds period 3.
    ''' There is no indexer or array, so a loop over periods must name each property or look it up
    ''' by name, for example "Tax" &amp; n for n from 1 to 13. Adding a period means adding one
    ''' field and one property to every category, which is 21 new pairs. Adding a category means 13
    ''' new pairs.
    ''' </summary>
    Private mstrTax1 As String
    ''' <summary>
    ''' Only the Tax2 property reads or writes mstrTax2. The link between them is nothing more than
    ''' the matching suffix typed in the getter and setter. When copying a block of properties to
    ''' add a category, check that each accessor names the field with its own number. A slip such as
    ''' Tax2 returning mstrTax3 still compiles, and period 3's figure would then appear under period
    ''' 2 with no error anywhere.
    ''' </summary>
    Private mstrTax2 As String
    Private mstrTax3 As String
    Private mstrTax4 As String
    Private mstrTax5 As String
    Private mstrTax6 As String
    Private mstrTax7 As String
    Private mstrTax8 As String
    Private mstrTax9 As String
    Private mstrTax10 As String
    Private mstrTax11 As String
    Private mstrTax12 As String
    ''' <summary>
    ''' Period 13 is the highest suffix any block carries. Code that maps a period number to a
    ''' member name must keep n between 1 and 13. Type.GetProperty("Tax14") or GetProperty("Tax0")
    ''' returns Nothing rather than throwing, so the failure only shows later, when the caller uses
    ''' that Nothing as if it were a property.
    ''' </summary>
    Private mstrTax13 As String
    ''' <summary>
    ''' Field blocks are declared in this order: Tax, Stat, Reclaim, CIS, TaxDed, Payments,
    ''' IRReturn, AlreadySentByBACS, the recovery and NI compensation groups, then Withhold and
    ''' EmpAllowance. The property regions below follow a different order, starting with
    ''' EmpAllowance and Withhold. To find the property for a field, search by its name rather than
    ''' counting blocks.
    ''' </summary>
    Private mstrStat1 As String
    Private mstrStat2 As String
    Private mstrStat3 As String
    Private mstrStat4 As String
    Private mstrStat5 As String
    Private mstrStat6 As String
    Private mstrStat7 As String
    Private mstrStat8 As String
    Private mstrStat9 As String
    Private mstrStat10 As String
    Private mstrStat11 As String
    Private mstrStat12 As String
    Private mstrStat13 As String
    ''' <summary>
    ''' The class is a reference type, so two variables assigned from one instance share these
    ''' fields. After b = a, setting b.Reclaim1 = "5" makes a.Reclaim1 return "5" as well. No copy
    ''' or clone method is declared, so an independent copy means creating a new instance and
    ''' assigning each wanted property.
    ''' </summary>
    Private mstrReclaim1 As String
    Private mstrReclaim2 As String
    Private mstrReclaim3 As String
    Private mstrReclaim4 As String
    Private mstrReclaim5 As String
    Private mstrReclaim6 As String
    Private mstrReclaim7 As String
    Private mstrReclaim8 As String
    Private mstrReclaim9 As String
    Private mstrReclaim10 As String
    Private mstrReclaim11 As String
    Private mstrReclaim12 As String
    Private mstrReclaim13 As String
    ''' <summary>
    ''' None of the fields is Shared, so each instance holds its own thirteen CIS strings. Filling
    ''' one report object never changes another. A newly created instance starts with every CIS
    ''' period unset, whatever earlier instances held.
    ''' </summary>
    Private mstrCIS1 As String
    Private mstrCIS2 As String
    Private mstrCIS3 As String
    Private mstrCIS4 As String
    Private mstrCIS5 As String
    Private mstrCIS6 As String
    Private mstrCIS7 As String
    Private mstrCIS8 As String
    Private mstrCIS9 As String
    Private mstrCIS10 As String
    Private mstrCIS11 As String
    Private mstrCIS12 As String
    Private mstrCIS13 As String
    ''' <summary>
    ''' No method clears these fields. Reusing an instance for a second report leaves any period the
    ''' second report does not assign holding the first report's value. If report one set TaxDed7 =
    ''' "40" and report two sets only TaxDed1 to TaxDed6, TaxDed7 still returns "40". A new
    ''' instance, or assigning Nothing to each property, avoids the carry-over.
    ''' </summary>
    Private mstrTaxDed1 As String
    Private mstrTaxDed2 As String
    Private mstrTaxDed3 As String
    Private mstrTaxDed4 As String
    Private mstrTaxDed5 As String
    Private mstrTaxDed6 As String
    Private mstrTaxDed7 As String
    Private mstrTaxDed8 As String
    Private mstrTaxDed9 As String
    Private mstrTaxDed10 As String
    Private mstrTaxDed11 As String
    Private mstrTaxDed12 As String
    Private mstrTaxDed13 As String
    ''' <summary>
    ''' Payment figures kept as text compare as text. Under binary comparison "9" &gt; "10" is True,
    ''' and a sort puts "100" before "20", because characters are compared from the left. Finding
    ''' the largest payment or ranking periods needs each value converted to a number first.
    ''' </summary>
    Private mstrPayments1 As String
    Private mstrPayments2 As String
    Private mstrPayments3 As String
    Private mstrPayments4 As String
    Private mstrPayments5 As String
    Private mstrPayments6 As String
    Private mstrPayments7 As String
    Private mstrPayments8 As String
    Private mstrPayments9 As String
    Private mstrPayments10 As String
    Private mstrPayments11 As String
    Private mstrPayments12 As String
    Private mstrPayments13 As String
    ''' <summary>
    ''' The class holds no year total for IRReturn or any other block. A caller wanting one adds the
    ''' thirteen periods after converting each. Suppose periods 1 to 3 hold "10.00", Nothing and
    ''' "2.50" and the rest are unset. Under a culture that uses a point for decimals, CDec gives
    ''' 10, 0 and 2.5, for a total of 12.5.
    ''' </summary>
    Private mstrIRReturn1 As String
    Private mstrIRReturn2 As String
    Private mstrIRReturn3 As String
    Private mstrIRReturn4 As String
    Private mstrIRReturn5 As String
    Private mstrIRReturn6 As String
    Private mstrIRReturn7 As String
    Private mstrIRReturn8 As String
    Private mstrIRReturn9 As String
    Private mstrIRReturn10 As String
    Private mstrIRReturn11 As String
    Private mstrIRReturn12 As String
    Private mstrIRReturn13 As String
    ''' <summary>
    ''' Field and property names share the prefix AlreadySentByBACS with the same capitals. A name
    ''' built as "AlreadySentByBACS" &amp; n therefore matches the property exactly for each n from
    ''' 1 to 13, and a case-sensitive search finds field and property together.
    ''' </summary>
    Private mstrAlreadySentByBACS1 As String
    Private mstrAlreadySentByBACS2 As String
    Private mstrAlreadySentByBACS3 As String
    Private mstrAlreadySentByBACS4 As String
    Private mstrAlreadySentByBACS5 As String
    Private mstrAlreadySentByBACS6 As String
    Private mstrAlreadySentByBACS7 As String
    Private mstrAlreadySentByBACS8 As String
    Private mstrAlreadySentByBACS9 As String
    Private mstrAlreadySentByBACS10 As String
    Private mstrAlreadySentByBACS11 As String
    Private mstrAlreadySentByBACS12 As String
    Private mstrAlreadySentByBACS13 As String
    ''' <summary>
    ''' The thirteen SSP recovery fields run straight into the SMP recovery fields, with no NI
    ''' compensation block between them. The recovery family has six recovery blocks and five NI
    ''' compensation blocks, so 11 × 13 = 143 of the 274 fields belong to it.
    ''' </summary>
    Private mstrSSPRecovery1 As String
    Private mstrSSPRecovery2 As String
    Private mstrSSPRecovery3 As String
    Private mstrSSPRecovery4 As String
    Private mstrSSPRecovery5 As String
    Private mstrSSPRecovery6 As String
    Private mstrSSPRecovery7 As String
    Private mstrSSPRecovery8 As String
    Private mstrSSPRecovery9 As String
    Private mstrSSPRecovery10 As String
    Private mstrSSPRecovery11 As String
    Private mstrSSPRecovery12 As String
    Private mstrSSPRecovery13 As String
    ''' <summary>
    ''' Nothing ties an SMP recovery period to the SMP NI compensation period with the same number.
    ''' Keeping them in step, for example setting both or neither for period 4, is left to the code
    ''' that fills the report. The class accepts one without the other.
    ''' </summary>
    Private mstrSMPRecovery1 As String
    Private mstrSMPRecovery2 As String
    Private mstrSMPRecovery3 As String
    Private mstrSMPRecovery4 As String
    Private mstrSMPRecovery5 As String
    Private mstrSMPRecovery6 As String
    Private mstrSMPRecovery7 As String
    Private mstrSMPRecovery8 As String
    Private mstrSMPRecovery9 As String
    Private mstrSMPRecovery10 As String
    Private mstrSMPRecovery11 As String
    Private mstrSMPRecovery12 As String
    Private mstrSMPRecovery13 As String
    ''' <summary>
    ''' These fields spell NIComp with a capital I, matching their properties, so a case-sensitive
    ''' search for "SMPNIComp" lists field and property lines together. The OSPP, ASPP and ShPP
    ''' blocks differ on this point.
    ''' </summary>
    Private mstrSMPNIComp1 As String
    Private mstrSMPNIComp2 As String
    Private mstrSMPNIComp3 As String
    Private mstrSMPNIComp4 As String
    Private mstrSMPNIComp5 As String
    Private mstrSMPNIComp6 As String
    Private mstrSMPNIComp7 As String
    Private mstrSMPNIComp8 As String
    Private mstrSMPNIComp9 As String
    Private mstrSMPNIComp10 As String
    Private mstrSMPNIComp11 As String
    Private mstrSMPNIComp12 As String
    Private mstrSMPNIComp13 As String
    ''' <summary>
    ''' Among the fields, OSPP recovery is followed by OSPP NI compensation and then the two ASPP
    ''' blocks. Among the properties, both recovery regions come first and both NI compensation
    ''' regions after. The compiler does not care about either order, but an edit made by moving to
    ''' the neighbouring block lands in a different group in each list.
    ''' </summary>
    Private mstrOSPPRecovery1 As String
    Private mstrOSPPRecovery2 As String
    Private mstrOSPPRecovery3 As String
    Private mstrOSPPRecovery4 As String
    Private mstrOSPPRecovery5 As String
    Private mstrOSPPRecovery6 As String
    Private mstrOSPPRecovery7 As String
    Private mstrOSPPRecovery8 As String
    Private mstrOSPPRecovery9 As String
    Private mstrOSPPRecovery10 As String
    Private mstrOSPPRecovery11 As String
    Private mstrOSPPRecovery12 As String
    Private mstrOSPPRecovery13 As String
    ''' <summary>
    ''' Every use of this field, in its declaration, getter and setter, spells NiComp, while the
    ''' property spells NIComp. A case-sensitive find for "OSPPNiComp" therefore lists only field
    ''' lines, and one for "OSPPNIComp" lists only property declarations.
    ''' </summary>
    Private mstrOSPPNiComp1 As String
    Private mstrOSPPNiComp2 As String
    Private mstrOSPPNiComp3 As String
    Private mstrOSPPNiComp4 As String
    Private mstrOSPPNiComp5 As String
    Private mstrOSPPNiComp6 As String
    Private mstrOSPPNiComp7 As String
    Private mstrOSPPNiComp8 As String
    Private mstrOSPPNiComp9 As String
    Private mstrOSPPNiComp10 As String
    Private mstrOSPPNiComp11 As String
    Private mstrOSPPNiComp12 As String
    Private mstrOSPPNiComp13 As String
    ''' <summary>
    ''' Assigning Nothing to an ASPP recovery period after it held a value returns it to the unset
    ''' state, which cannot be told apart from a period never assigned. Assigning "" instead leaves
    ''' a value for which Is Nothing is False. That difference matters to any caller that tests Is
    ''' Nothing to decide whether a period was supplied.
    ''' </summary>
    Private mstrASPPRecovery1 As String
    Private mstrASPPRecovery2 As String
    Private mstrASPPRecovery3 As String
    Private mstrASPPRecovery4 As String
    Private mstrASPPRecovery5 As String
    Private mstrASPPRecovery6 As String
    Private mstrASPPRecovery7 As String
    Private mstrASPPRecovery8 As String
    Private mstrASPPRecovery9 As String
    Private mstrASPPRecovery10 As String
    Private mstrASPPRecovery11 As String
    Private mstrASPPRecovery12 As String
    Private mstrASPPRecovery13 As String
    ''' <summary>
    ''' The ASPP NI compensation fields follow the ASPP recovery fields directly. In the field list,
    ''' each of OSPP, ASPP and ShPP has its recovery and NI compensation blocks side by side, 26
    ''' fields per pair.
    ''' </summary>
    Private mstrASPPNiComp1 As String
    Private mstrASPPNiComp2 As String
    Private mstrASPPNiComp3 As String
    Private mstrASPPNiComp4 As String
    Private mstrASPPNiComp5 As String
    Private mstrASPPNiComp6 As String
    Private mstrASPPNiComp7 As String
    Private mstrASPPNiComp8 As String
    Private mstrASPPNiComp9 As String
    Private mstrASPPNiComp10 As String
    Private mstrASPPNiComp11 As String
    Private mstrASPPNiComp12 As String
    Private mstrASPPNiComp13 As String
    ''' <summary>
    ''' ShPP blocks are declared here, before the SAP blocks, but among the properties the SAP
    ''' regions come before the ShPP regions. Both pairs share one layout: thirteen recovery fields
    ''' followed by thirteen NI compensation fields.
    ''' </summary>
    Private mstrShPPRecovery1 As String
    Private mstrShPPRecovery2 As String
    Private mstrShPPRecovery3 As String
    Private mstrShPPRecovery4 As String
    Private mstrShPPRecovery5 As String
    Private mstrShPPRecovery6 As String
    Private mstrShPPRecovery7 As String
    Private mstrShPPRecovery8 As String
    Private mstrShPPRecovery9 As String
    Private mstrShPPRecovery10 As String
    Private mstrShPPRecovery11 As String
    Private mstrShPPRecovery12 As String
    Private mstrShPPRecovery13 As String
    ''' <summary>
    ''' The block name is ShPP, with a lower-case h, in fields and properties alike. A name built as
    ''' "SHPPRecovery" &amp; n or "SHPPNIComp" &amp; n finds nothing in a case-sensitive lookup.
    ''' </summary>
    Private mstrShPPNiComp1 As String
    Private mstrShPPNiComp2 As String
    Private mstrShPPNiComp3 As String
    Private mstrShPPNiComp4 As String
    Private mstrShPPNiComp5 As String
    Private mstrShPPNiComp6 As String
    Private mstrShPPNiComp7 As String
    Private mstrShPPNiComp8 As String
    Private mstrShPPNiComp9 As String
    Private mstrShPPNiComp10 As String
    Private mstrShPPNiComp11 As String
    Private mstrShPPNiComp12 As String
    Private mstrShPPNiComp13 As String
    ''' <summary>
    ''' Each setter stores the reference it is handed. If a caller assigns one string instance to
    ''' several periods, say the same "0.00" object to every SAP recovery period, all thirteen
    ''' fields refer to that one object. Replacing one period later changes only its own field.
    ''' </summary>
    Private mstrSAPRecovery1 As String
    Private mstrSAPRecovery2 As String
    Private mstrSAPRecovery3 As String
    Private mstrSAPRecovery4 As String
    Private mstrSAPRecovery5 As String
    Private mstrSAPRecovery6 As String
    Private mstrSAPRecovery7 As String
    Private mstrSAPRecovery8 As String
    Private mstrSAPRecovery9 As String
    Private mstrSAPRecovery10 As String
    Private mstrSAPRecovery11 As String
    Private mstrSAPRecovery12 As String
    Private mstrSAPRecovery13 As String
    ''' <summary>
    ''' Fields and properties in the SAP NI compensation block both spell NIComp. "SAPNIComp" &amp;
    ''' n therefore names the property exactly for n from 1 to 13, as with the SMP block.
    ''' </summary>
    Private mstrSAPNIComp1 As String
    Private mstrSAPNIComp2 As String
    Private mstrSAPNIComp3 As String
    Private mstrSAPNIComp4 As String
    Private mstrSAPNIComp5 As String
    Private mstrSAPNIComp6 As String
    Private mstrSAPNIComp7 As String
    Private mstrSAPNIComp8 As String
    Private mstrSAPNIComp9 As String
    Private mstrSAPNIComp10 As String
    Private mstrSAPNIComp11 As String
    Private mstrSAPNIComp12 As String
    Private mstrSAPNIComp13 As String
    ''' <summary>
    ''' The class keeps no total or count of Withhold periods. The number of periods actually filled
    ''' can only be found by testing all thirteen, for instance by counting those for which
    ''' String.IsNullOrEmpty is False.
    ''' </summary>
    Private mstrWithhold1 As String
    Private mstrWithhold2 As String
    Private mstrWithhold3 As String
    Private mstrWithhold4 As String
    Private mstrWithhold5 As String
    Private mstrWithhold6 As String
    Private mstrWithhold7 As String
    Private mstrWithhold8 As String
    Private mstrWithhold9 As String
    Private mstrWithhold10 As String
    Private mstrWithhold11 As String
    Private mstrWithhold12 As String
    Private mstrWithhold13 As String
    ''' <summary>
    ''' The EmpAllowance fields complete the 21 blocks. With mstrReportTitle they make up every
    ''' field the class declares, so copying or serializing an instance field by field meets exactly
    ''' these 274 strings and nothing else.
    ''' </summary>
    Private mstrEmpAllowance1 As String
    Private mstrEmpAllowance2 As String
    Private mstrEmpAllowance3 As String
    Private mstrEmpAllowance4 As String
    Private mstrEmpAllowance5 As String
    Private mstrEmpAllowance6 As String
    Private mstrEmpAllowance7 As String
    Private mstrEmpAllowance8 As String
    Private mstrEmpAllowance9 As String
    Private mstrEmpAllowance10 As String
    Private mstrEmpAllowance11 As String
    Private mstrEmpAllowance12 As String
    ''' <summary>
    ''' This is the last field declared. Every field is Private, so a field added here without a
    ''' matching property cannot be read or written from outside the class.
    ''' </summary>
    Private mstrEmpAllowance13 As String
#End Region

#Region " Employee Allowances"

    ''' <summary>
    ''' All values are strings, so joining two of them with + concatenates text rather than adding
    ''' numbers: "10" + "5" gives "105", not 15. Convert each value to Decimal before totalling.
    ''' CDec turns an unset value (Nothing) into 0, but it raises InvalidCastException on "" or on
    ''' non-numeric text. An empty period and an unset period therefore behave differently in a sum.
    ''' </summary>
    Public Property EmpAllowance1() As String
        Get
            ' String is immutable, so a caller holding the returned value cannot change the stored
            ' figure through it; only the setter does that.
            Return mstrEmpAllowance1
        End Get
        Set(ByVal value As String)
            ' A later assignment to the same period replaces the earlier one, and nothing
            ' accumulates. Figures from several sources must be totalled before they are stored,
            ' or only the last one survives. Any string is accepted, including "", Nothing and
            ' non-numeric text.
            mstrEmpAllowance1 = value
        End Set
    End Property

    ''' <summary>
    ''' Each EmpAllowance period is a separate property with its own field. Assigning EmpAllowance2
    ''' has no effect on EmpAllowance1 or EmpAllowance3, so an amount spread over periods must be
    ''' split by the caller and assigned period by period.
    ''' </summary>
    Public Property EmpAllowance2() As String
        Get
            ' The getter does nothing but return the field. Reading EmpAllowance2 any number of
            ' times, in any order relative to other properties, gives the value last assigned
            ' through its setter, or Nothing if none was.
            Return mstrEmpAllowance2
        End Get
        Set(ByVal value As String)
            ' The value parameter is ByVal, so the setter receives its own copy of the caller's
            ' reference. If the caller later assigns a different string to its own variable, the
            ' stored figure does not change.
            mstrEmpAllowance2 = value
        End Set
    End Property

    Public Property EmpAllowance3() As String
        Get
            Return mstrEmpAllowance3
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance3 = value
        End Set
    End Property

    ''' <summary>
    ''' The empty parentheses in EmpAllowance4() declare a property with no parameters. Callers may
    ''' write report.EmpAllowance4 or report.EmpAllowance4() and reach the same accessor.
    ''' </summary>
    Public Property EmpAllowance4() As String
        Get
            Return mstrEmpAllowance4
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance4 = value
        End Set
    End Property

    Public Property EmpAllowance5() As String
        Get
            Return mstrEmpAllowance5
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance5 = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning an EmpAllowance period raises no event and updates nothing else. A form or grid
    ''' already showing the old figure keeps showing it until it reads the property again.
    ''' </summary>
    Public Property EmpAllowance6() As String
        Get
            Return mstrEmpAllowance6
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance6 = value
        End Set
    End Property

    ''' <summary>
    ''' A caller totalling with the Visual Basic Val function gets different results from formatted
    ''' text. Val("1,234.50") returns 1 because Val stops at the comma, and Val("£12") returns 0
    ''' because the first character is not part of a number. The setter accepts either form, so the
    ''' stored format decides what each conversion returns.
    ''' </summary>
    Public Property EmpAllowance7() As String
        Get
            Return mstrEmpAllowance7
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance7 = value
        End Set
    End Property

    Public Property EmpAllowance8() As String
        Get
            Return mstrEmpAllowance8
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance8 = value
        End Set
    End Property

    Public Property EmpAllowance9() As String
        Get
            Return mstrEmpAllowance9
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance9 = value
        End Set
    End Property

    ''' <summary>
    ''' From period 10 on, the suffix has two digits. Names built with padding, such as
    ''' "EmpAllowance" &amp; n.ToString("00"), give "EmpAllowance01" for period 1 and match no
    ''' property. The suffix is the plain number with no leading zero.
    ''' </summary>
    Public Property EmpAllowance10() As String
        Get
            Return mstrEmpAllowance10
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance10 = value
        End Set
    End Property

    Public Property EmpAllowance11() As String
        Get
            Return mstrEmpAllowance11
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance11 = value
        End Set
    End Property

    Public Property EmpAllowance12() As String
        Get
            Return mstrEmpAllowance12
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance12 = value
        End Set
    End Property

    ''' <summary>
    ''' EmpAllowance13 closes the block. A loop For n = 1 To 13 covers it exactly. For n = 0 To 12
    ''' misses this property and asks for EmpAllowance0, which does not exist.
    ''' </summary>
    Public Property EmpAllowance13() As String
        Get
            Return mstrEmpAllowance13
        End Get
        Set(ByVal value As String)
            mstrEmpAllowance13 = value
        End Set
    End Property
#End Region

#Region " Withholds"

    ''' <summary>
    ''' The Withhold and EmpAllowance regions appear first among the properties but last among the
    ''' field declarations. Declaration order has no effect on behaviour. The setter parameter here
    ''' is spelled value rather than Value, which Visual Basic treats as the same name.
    ''' </summary>
    Public Property Withhold1() As String
        Get
            Return mstrWithhold1
        End Get
        Set(ByVal value As String)
            mstrWithhold1 = value
        End Set
    End Property

    ''' <summary>
    ''' The Withhold properties take no lock. A reader running alongside a writer gets either the
    ''' old or the new string, because storing a reference is a single write. Several related
    ''' periods written one after another can still be seen partly updated.
    ''' </summary>
    Public Property Withhold2() As String
        Get
            Return mstrWithhold2
        End Get
        Set(ByVal value As String)
            ' Assigning Nothing here clears period 2 without error, since the setter has no check
            ' on value.
            mstrWithhold2 = value
        End Set
    End Property

    Public Property Withhold3() As String
        Get
            Return mstrWithhold3
        End Get
        Set(ByVal value As String)
            mstrWithhold3 = value
        End Set
    End Property

    Public Property Withhold4() As String
        Get
            Return mstrWithhold4
        End Get
        Set(ByVal value As String)
            mstrWithhold4 = value
        End Set
    End Property

    Public Property Withhold5() As String
        Get
            Return mstrWithhold5
        End Get
        Set(ByVal value As String)
            mstrWithhold5 = value
        End Set
    End Property

    Public Property Withhold6() As String
        Get
            Return mstrWithhold6
        End Get
        Set(ByVal value As String)
            mstrWithhold6 = value
        End Set
    End Property

    ''' <summary>
    ''' Withhold7 touches mstrWithhold7 only. Although its region sits next to EmpAllowance, no code
    ''' relates the two blocks, and no figure is derived from either.
    ''' </summary>
    Public Property Withhold7() As String
        Get
            Return mstrWithhold7
        End Get
        Set(ByVal value As String)
            mstrWithhold7 = value
        End Set
    End Property

    Public Property Withhold8() As String
        Get
            Return mstrWithhold8
        End Get
        Set(ByVal value As String)
            mstrWithhold8 = value
        End Set
    End Property

    Public Property Withhold9() As String
        Get
            Return mstrWithhold9
        End Get
        Set(ByVal value As String)
            mstrWithhold9 = value
        End Set
    End Property

    ''' <summary>
    ''' Figures for a period beyond 13 have nowhere to go. There is no Withhold14 and no way to add
    ''' a period at run time, so the caller must reject such data or fold it into an existing period
    ''' before assigning.
    ''' </summary>
    Public Property Withhold10() As String
        Get
            Return mstrWithhold10
        End Get
        Set(ByVal value As String)
            mstrWithhold10 = value
        End Set
    End Property

    Public Property Withhold11() As String
        Get
            Return mstrWithhold11
        End Get
        Set(ByVal value As String)
            mstrWithhold11 = value
        End Set
    End Property

    Public Property Withhold12() As String
        Get
            Return mstrWithhold12
        End Get
        Set(ByVal value As String)
            mstrWithhold12 = value
        End Set
    End Property

    Public Property Withhold13() As String
        Get
            Return mstrWithhold13
        End Get
        Set(ByVal value As String)
            ' Repeated assignments are not counted or compared. The class cannot report whether
            ' period 13 was set once, set several times, or set and then set back to Nothing.
            mstrWithhold13 = value
        End Set
    End Property

#End Region

#Region " Report Title"

    ''' <summary>
    ''' This is the only value not tied to a period. It is Nothing until set, like the other fields,
    ''' so a caller printing the title should decide what to show when it was never assigned.
    ''' </summary>
    Public Property ReportTitle() As String

        Get

            ' When the title is Nothing, "Report: " & report.ReportTitle gives "Report: " with no
            ' error, because the & operator treats Nothing as an empty string.
            Return mstrReportTitle

        End Get

        Set(ByVal Value As String)

            ' The title can be assigned before or after the period values, and more than once.
            ' Nothing inside the class reads it, so no other property depends on it.
            mstrReportTitle = Value

        End Set

    End Property

#End Region

#Region " Tax"

    ''' <summary>
    ''' The Tax values sit beside the TaxDed, Stat and Reclaim values for the same period, but the
    ''' class does not combine them. Period n of each category is read through its own property.
    ''' </summary>
    Public Property Tax1() As String

        Get

            ' The caller sees exactly the last string assigned to Tax1, not a copy reformatted for
            ' display. Any rounding shown on the report happens wherever that string was built.
            Return mstrTax1

        End Get

        Set(ByVal Value As String)

            mstrTax1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Tax2 may hold a value while Tax1 is still Nothing. Periods can be filled in any order and
    ''' gaps are allowed, so a caller printing a run of periods decides how to show each unset one.
    ''' </summary>
    Public Property Tax2() As String

        Get

            Return mstrTax2

        End Get

        Set(ByVal Value As String)

            mstrTax2 = Value

        End Set

    End Property

    Public Property Tax3() As String

        Get

            Return mstrTax3

        End Get

        Set(ByVal Value As String)

            ' Setting Tax3 to "-12.00" or to "(12.00)" stores exactly that text. Which style marks
            ' a negative amount is decided by the caller, and the class keeps both without
            ' comment.
            mstrTax3 = Value

        End Set

    End Property

    Public Property Tax4() As String

        Get

            Return mstrTax4

        End Get

        Set(ByVal Value As String)

            mstrTax4 = Value

        End Set

    End Property

    Public Property Tax5() As String

        Get

            ' Reading Tax5 never creates a default value. An unset period stays Nothing through
            ' any number of reads, until a setter runs.
            Return mstrTax5

        End Get

        Set(ByVal Value As String)

            mstrTax5 = Value

        End Set

    End Property

    Public Property Tax6() As String

        Get

            Return mstrTax6

        End Get

        Set(ByVal Value As String)

            mstrTax6 = Value

        End Set

    End Property

    Public Property Tax7() As String

        Get

            Return mstrTax7

        End Get

        Set(ByVal Value As String)

            mstrTax7 = Value

        End Set

    End Property

    Public Property Tax8() As String

        Get

            Return mstrTax8

        End Get

        Set(ByVal Value As String)

            mstrTax8 = Value

        End Set

    End Property

    Public Property Tax9() As String

        Get

            Return mstrTax9

        End Get

        Set(ByVal Value As String)

            mstrTax9 = Value

        End Set

    End Property

    ''' <summary>
    ''' A caller holding n = 10 can reach this property with a Select Case branch, Case 10, that
    ''' returns report.Tax10. Mapping every block this way takes 13 branches per category, 21 × 13 =
    ''' 273 in all, plus ReportTitle on its own.
    ''' </summary>
    Public Property Tax10() As String

        Get

            Return mstrTax10

        End Get

        Set(ByVal Value As String)

            mstrTax10 = Value

        End Set

    End Property

    Public Property Tax11() As String

        Get

            Return mstrTax11

        End Get

        Set(ByVal Value As String)

            mstrTax11 = Value

        End Set

    End Property

    Public Property Tax12() As String

        Get

            Return mstrTax12

        End Get

        Set(ByVal Value As String)

            mstrTax12 = Value

        End Set

    End Property

    ''' <summary>
    ''' Tax13 is the last Tax period. A loop that stops at 12 leaves this value out of any total
    ''' built from the block.
    ''' </summary>
    Public Property Tax13() As String

        Get

            Return mstrTax13

        End Get

        Set(ByVal Value As String)

            mstrTax13 = Value

        End Set

    End Property

#End Region

#Region " Statutory"

    ''' <summary>
    ''' Stat values follow the same 1 to 13 numbering as every other category. An unset period
    ''' returns Nothing, not "0".
    ''' </summary>
    Public Property Stat1() As String

        Get

            Return mstrStat1

        End Get

        Set(ByVal Value As String)

            mstrStat1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Stat2 keeps spaces as given, so " 12.00" and "12.00" are different strings and " 12.00" =
    ''' "12.00" is False. Code that compares periods as text must trim or convert them first to
    ''' treat such values as equal.
    ''' </summary>
    Public Property Stat2() As String

        Get

            Return mstrStat2

        End Get

        Set(ByVal Value As String)

            mstrStat2 = Value

        End Set

    End Property

    Public Property Stat3() As String

        Get

            Return mstrStat3

        End Get

        Set(ByVal Value As String)

            mstrStat3 = Value

        End Set

    End Property

    ''' <summary>
    ''' Stat4 can hold "0" or be Nothing, and these are different states. A caller that prints
    ''' blanks for unset periods but zeros for assigned ones relies on that difference.
    ''' </summary>
    Public Property Stat4() As String

        Get

            Return mstrStat4

        End Get

        Set(ByVal Value As String)

            mstrStat4 = Value

        End Set

    End Property

    Public Property Stat5() As String

        Get

            Return mstrStat5

        End Get

        Set(ByVal Value As String)

            mstrStat5 = Value

        End Set

    End Property

    Public Property Stat6() As String

        Get

            Return mstrStat6

        End Get

        Set(ByVal Value As String)

            mstrStat6 = Value

        End Set

    End Property

    ''' <summary>
    ''' No Stat property is ReadOnly. Any code in the assembly holding the instance can overwrite a
    ''' Stat period at any point, so a value read early in a report run can differ from one read
    ''' later if another part of the program assigns in between.
    ''' </summary>
    Public Property Stat7() As String

        Get

            Return mstrStat7

        End Get

        Set(ByVal Value As String)

            mstrStat7 = Value

        End Set

    End Property

    Public Property Stat8() As String

        Get

            Return mstrStat8

        End Get

        Set(ByVal Value As String)

            mstrStat8 = Value

        End Set

    End Property

    Public Property Stat9() As String

        Get

            Return mstrStat9

        End Get

        Set(ByVal Value As String)

            mstrStat9 = Value

        End Set

    End Property

    Public Property Stat10() As String

        Get

            Return mstrStat10

        End Get

        Set(ByVal Value As String)

            mstrStat10 = Value

        End Set

    End Property

    Public Property Stat11() As String

        Get

            Return mstrStat11

        End Get

        Set(ByVal Value As String)

            mstrStat11 = Value

        End Set

    End Property

    Public Property Stat12() As String

        Get

            Return mstrStat12

        End Get

        Set(ByVal Value As String)

            mstrStat12 = Value

        End Set

    End Property

    ''' <summary>
    ''' Stat13 is the last Stat period. String.IsNullOrWhiteSpace, unlike IsNullOrEmpty, also counts
    ''' a value made only of spaces as blank. That matters if callers pad figures for alignment
    ''' before storing them.
    ''' </summary>
    Public Property Stat13() As String

        Get

            Return mstrStat13

        End Get

        Set(ByVal Value As String)

            mstrStat13 = Value

        End Set

    End Property

#End Region

#Region " Reclaim"

    ''' <summary>
    ''' Reclaim values are stored as given. The class enforces no sign, so the caller decides
    ''' whether a reclaim is held as a positive or a negative string.
    ''' </summary>
    Public Property Reclaim1() As String

        Get

            Return mstrReclaim1

        End Get

        Set(ByVal Value As String)

            mstrReclaim1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Reclaim2 hands back the very reference it was given. Right after report.Reclaim2 = s,
    ''' Object.ReferenceEquals(report.Reclaim2, s) is True, since neither accessor builds a new
    ''' string.
    ''' </summary>
    Public Property Reclaim2() As String

        Get

            Return mstrReclaim2

        End Get

        Set(ByVal Value As String)

            mstrReclaim2 = Value

        End Set

    End Property

    Public Property Reclaim3() As String

        Get

            Return mstrReclaim3

        End Get

        Set(ByVal Value As String)

            mstrReclaim3 = Value

        End Set

    End Property

    Public Property Reclaim4() As String

        Get

            Return mstrReclaim4

        End Get

        Set(ByVal Value As String)

            mstrReclaim4 = Value

        End Set

    End Property

    ''' <summary>
    ''' This String property cannot hold DBNull. A caller filling Reclaim5 from a database column
    ''' that may be null turns such a value into Nothing or "" before assigning, and that choice
    ''' decides how later Is Nothing tests treat the period.
    ''' </summary>
    Public Property Reclaim5() As String

        Get

            Return mstrReclaim5

        End Get

        Set(ByVal Value As String)

            mstrReclaim5 = Value

        End Set

    End Property

    Public Property Reclaim6() As String

        Get

            Return mstrReclaim6

        End Get

        Set(ByVal Value As String)

            mstrReclaim6 = Value

        End Set

    End Property

    ''' <summary>
    ''' To net reclaims against tax for period 7, a caller reads Reclaim7 and Tax7 and converts
    ''' both. With "100" and "30", CDec gives 100 - 30 = 70, whereas joining the two strings with
    ''' &amp; gives "10030".
    ''' </summary>
    Public Property Reclaim7() As String

        Get

            Return mstrReclaim7

        End Get

        Set(ByVal Value As String)

            mstrReclaim7 = Value

        End Set

    End Property

    Public Property Reclaim8() As String

        Get

            Return mstrReclaim8

        End Get

        Set(ByVal Value As String)

            mstrReclaim8 = Value

        End Set

    End Property

    Public Property Reclaim9() As String

        Get

            Return mstrReclaim9

        End Get

        Set(ByVal Value As String)

            mstrReclaim9 = Value

        End Set

    End Property

    Public Property Reclaim10() As String

        Get

            Return mstrReclaim10

        End Get

        Set(ByVal Value As String)

            mstrReclaim10 = Value

        End Set

    End Property

    Public Property Reclaim11() As String

        Get

            Return mstrReclaim11

        End Get

        Set(ByVal Value As String)

            mstrReclaim11 = Value

        End Set

    End Property

    Public Property Reclaim12() As String

        Get

            Return mstrReclaim12

        End Get

        Set(ByVal Value As String)

            mstrReclaim12 = Value

        End Set

    End Property

    ''' <summary>
    ''' Reclaim13 closes the block. As in every block, the property for period n reads only the
    ''' field for period n, and no accessor looks at a neighbouring period.
    ''' </summary>
    Public Property Reclaim13() As String

        Get

            Return mstrReclaim13

        End Get

        Set(ByVal Value As String)

            mstrReclaim13 = Value

        End Set

    End Property

#End Region

#Region " CIS"

    ''' <summary>
    ''' CIS values for a period are independent of the Tax and TaxDed values for that period. Any
    ''' total that includes them is worked out by the caller.
    ''' </summary>
    Public Property CIS1() As String

        Get

            Return mstrCIS1

        End Get

        Set(ByVal Value As String)

            mstrCIS1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Format stays with the caller. If one period is stored as "1234.5" and the next as
    ''' "1,234.50", a report printing them side by side shows both exactly as stored, with different
    ''' widths and decimal places.
    ''' </summary>
    Public Property CIS2() As String

        Get

            Return mstrCIS2

        End Get

        Set(ByVal Value As String)

            mstrCIS2 = Value

        End Set

    End Property

    Public Property CIS3() As String

        Get

            Return mstrCIS3

        End Get

        Set(ByVal Value As String)

            mstrCIS3 = Value

        End Set

    End Property

    Public Property CIS4() As String

        Get

            Return mstrCIS4

        End Get

        Set(ByVal Value As String)

            mstrCIS4 = Value

        End Set

    End Property

    Public Property CIS5() As String

        Get

            Return mstrCIS5

        End Get

        Set(ByVal Value As String)

            mstrCIS5 = Value

        End Set

    End Property

    Public Property CIS6() As String

        Get

            Return mstrCIS6

        End Get

        Set(ByVal Value As String)

            mstrCIS6 = Value

        End Set

    End Property

    Public Property CIS7() As String

        Get

            Return mstrCIS7

        End Get

        Set(ByVal Value As String)

            mstrCIS7 = Value

        End Set

    End Property

    ''' <summary>
    ''' CIS8 is one of 13 CIS properties with identical bodies. The block accounts for 26 accessors,
    ''' and the whole class has 2 × 274 = 548 accessors over its 274 fields.
    ''' </summary>
    Public Property CIS8() As String

        Get

            Return mstrCIS8

        End Get

        Set(ByVal Value As String)

            mstrCIS8 = Value

        End Set

    End Property

    Public Property CIS9() As String

        Get

            Return mstrCIS9

        End Get

        Set(ByVal Value As String)

            mstrCIS9 = Value

        End Set

    End Property

    Public Property CIS10() As String

        Get

            Return mstrCIS10

        End Get

        Set(ByVal Value As String)

            mstrCIS10 = Value

        End Set

    End Property

    Public Property CIS11() As String

        Get

            Return mstrCIS11

        End Get

        Set(ByVal Value As String)

            mstrCIS11 = Value

        End Set

    End Property

    Public Property CIS12() As String

        Get

            Return mstrCIS12

        End Get

        Set(ByVal Value As String)

            mstrCIS12 = Value

        End Set

    End Property

    Public Property CIS13() As String

        Get

            Return mstrCIS13

        End Get

        Set(ByVal Value As String)

            mstrCIS13 = Value

        End Set

    End Property

#End Region

#Region " Tax Deduct"

    ''' <summary>
    ''' The region is titled Tax Deduct, but the members are named TaxDed. The class keeps these
    ''' values apart from the Tax values and never derives one from the other.
    ''' </summary>
    Public Property TaxDed1() As String

        Get

            Return mstrTaxDed1

        End Get

        Set(ByVal Value As String)

            mstrTaxDed1 = Value

        End Set

    End Property

    ''' <summary>
    ''' TaxDed2 and Tax2 may disagree, and either may be unset while the other holds a figure. A
    ''' report printing both for period 2 must cope with Nothing on one side.
    ''' </summary>
    Public Property TaxDed2() As String

        Get

            Return mstrTaxDed2

        End Get

        Set(ByVal Value As String)

            mstrTaxDed2 = Value

        End Set

    End Property

    Public Property TaxDed3() As String

        Get

            Return mstrTaxDed3

        End Get

        Set(ByVal Value As String)

            mstrTaxDed3 = Value

        End Set

    End Property

    Public Property TaxDed4() As String

        Get

            Return mstrTaxDed4

        End Get

        Set(ByVal Value As String)

            mstrTaxDed4 = Value

        End Set

    End Property

    Public Property TaxDed5() As String

        Get

            Return mstrTaxDed5

        End Get

        Set(ByVal Value As String)

            mstrTaxDed5 = Value

        End Set

    End Property

    ''' <summary>
    ''' TaxDed6 belongs to period 6 whatever order the properties are assigned in. Filling periods
    ''' out of sequence, say 6 before 5, gives the same final state as filling them in sequence.
    ''' </summary>
    Public Property TaxDed6() As String

        Get

            Return mstrTaxDed6

        End Get

        Set(ByVal Value As String)

            mstrTaxDed6 = Value

        End Set

    End Property

    Public Property TaxDed7() As String

        Get

            Return mstrTaxDed7

        End Get

        Set(ByVal Value As String)

            mstrTaxDed7 = Value

        End Set

    End Property

    Public Property TaxDed8() As String

        Get

            Return mstrTaxDed8

        End Get

        Set(ByVal Value As String)

            mstrTaxDed8 = Value

        End Set

    End Property

    Public Property TaxDed9() As String

        Get

            Return mstrTaxDed9

        End Get

        Set(ByVal Value As String)

            mstrTaxDed9 = Value

        End Set

    End Property

    Public Property TaxDed10() As String

        Get

            Return mstrTaxDed10

        End Get

        Set(ByVal Value As String)

            mstrTaxDed10 = Value

        End Set

    End Property

    Public Property TaxDed11() As String

        Get

            Return mstrTaxDed11

        End Get

        Set(ByVal Value As String)

            mstrTaxDed11 = Value

        End Set

    End Property

    Public Property TaxDed12() As String

        Get

            Return mstrTaxDed12

        End Get

        Set(ByVal Value As String)

            mstrTaxDed12 = Value

        End Set

    End Property

    ''' <summary>
    ''' TaxDed has the same thirteen periods as Tax, so the two blocks can be walked in one loop
    ''' with a single counter from 1 to 13.
    ''' </summary>
    Public Property TaxDed13() As String

        Get

            Return mstrTaxDed13

        End Get

        Set(ByVal Value As String)

            mstrTaxDed13 = Value

        End Set

    End Property

#End Region

#Region " Net Payment"

    ''' <summary>
    ''' The region is titled Net Payment, but the members are named Payments. A search for a
    ''' NetPayment member finds nothing.
    ''' </summary>
    Public Property Payments1() As String

        Get

            Return mstrPayments1

        End Get

        Set(ByVal Value As String)

            mstrPayments1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Payments values are typed String, so assigning a Decimal such as 12.5D to Payments2 compiles
    ''' only with Option Strict Off. Visual Basic then converts it with the current culture, giving
    ''' "12.5" under an English culture and "12,5" under one that uses a comma for decimals.
    ''' </summary>
    Public Property Payments2() As String

        Get

            Return mstrPayments2

        End Get

        Set(ByVal Value As String)

            mstrPayments2 = Value

        End Set

    End Property

    Public Property Payments3() As String

        Get

            Return mstrPayments3

        End Get

        Set(ByVal Value As String)

            mstrPayments3 = Value

        End Set

    End Property

    Public Property Payments4() As String

        Get

            Return mstrPayments4

        End Get

        Set(ByVal Value As String)

            mstrPayments4 = Value

        End Set

    End Property

    ''' <summary>
    ''' An empty string and Nothing in Payments5 both print as nothing when joined with &amp;. A
    ''' printed report therefore cannot show which of the two a period held.
    ''' </summary>
    Public Property Payments5() As String

        Get

            Return mstrPayments5

        End Get

        Set(ByVal Value As String)

            mstrPayments5 = Value

        End Set

    End Property

    Public Property Payments6() As String

        Get

            Return mstrPayments6

        End Get

        Set(ByVal Value As String)

            mstrPayments6 = Value

        End Set

    End Property

    ''' <summary>
    ''' A caller that assigns amount.ToString("F2") to Payments7 fixes two decimal places. For
    ''' 1234.5 it stores "1234.50" under an English culture, with no thousands separator because F2
    ''' adds none.
    ''' </summary>
    Public Property Payments7() As String

        Get

            Return mstrPayments7

        End Get

        Set(ByVal Value As String)

            mstrPayments7 = Value

        End Set

    End Property

    Public Property Payments8() As String

        Get

            Return mstrPayments8

        End Get

        Set(ByVal Value As String)

            mstrPayments8 = Value

        End Set

    End Property

    Public Property Payments9() As String

        Get

            Return mstrPayments9

        End Get

        Set(ByVal Value As String)

            mstrPayments9 = Value

        End Set

    End Property

    Public Property Payments10() As String

        Get

            Return mstrPayments10

        End Get

        Set(ByVal Value As String)

            mstrPayments10 = Value

        End Set

    End Property

    Public Property Payments11() As String

        Get

            Return mstrPayments11

        End Get

        Set(ByVal Value As String)

            mstrPayments11 = Value

        End Set

    End Property

    Public Property Payments12() As String

        Get

            Return mstrPayments12

        End Get

        Set(ByVal Value As String)

            mstrPayments12 = Value

        End Set

    End Property

    Public Property Payments13() As String

        Get

            Return mstrPayments13

        End Get

        Set(ByVal Value As String)

            mstrPayments13 = Value

        End Set

    End Property

#End Region

#Region " IR Return"

    ''' <summary>
    ''' Like every other category, these values are stored as given. The class does not check them
    ''' against the Payments or AlreadySentByBACS values for the same period.
    ''' </summary>
    Public Property IRReturn1() As String

        Get

            Return mstrIRReturn1

        End Get

        Set(ByVal Value As String)

            mstrIRReturn1 = Value

        End Set

    End Property

    ''' <summary>
    ''' IRReturn2 can be read before any other property is set. The class requires no order of
    ''' calls, and an instance with only a few periods filled is as valid to it as a full one.
    ''' </summary>
    Public Property IRReturn2() As String

        Get

            Return mstrIRReturn2

        End Get

        Set(ByVal Value As String)

            mstrIRReturn2 = Value

        End Set

    End Property

    Public Property IRReturn3() As String

        Get

            Return mstrIRReturn3

        End Get

        Set(ByVal Value As String)

            mstrIRReturn3 = Value

        End Set

    End Property

    Public Property IRReturn4() As String

        Get

            Return mstrIRReturn4

        End Get

        Set(ByVal Value As String)

            mstrIRReturn4 = Value

        End Set

    End Property

    Public Property IRReturn5() As String

        Get

            Return mstrIRReturn5

        End Get

        Set(ByVal Value As String)

            mstrIRReturn5 = Value

        End Set

    End Property

    Public Property IRReturn6() As String

        Get

            Return mstrIRReturn6

        End Get

        Set(ByVal Value As String)

            mstrIRReturn6 = Value

        End Set

    End Property

    Public Property IRReturn7() As String

        Get

            Return mstrIRReturn7

        End Get

        Set(ByVal Value As String)

            mstrIRReturn7 = Value

        End Set

    End Property

    Public Property IRReturn8() As String

        Get

            Return mstrIRReturn8

        End Get

        Set(ByVal Value As String)

            mstrIRReturn8 = Value

        End Set

    End Property

    Public Property IRReturn9() As String

        Get

            Return mstrIRReturn9

        End Get

        Set(ByVal Value As String)

            mstrIRReturn9 = Value

        End Set

    End Property

    Public Property IRReturn10() As String

        Get

            Return mstrIRReturn10

        End Get

        Set(ByVal Value As String)

            mstrIRReturn10 = Value

        End Set

    End Property

    Public Property IRReturn11() As String

        Get

            Return mstrIRReturn11

        End Get

        Set(ByVal Value As String)

            mstrIRReturn11 = Value

        End Set

    End Property

    Public Property IRReturn12() As String

        Get

            Return mstrIRReturn12

        End Get

        Set(ByVal Value As String)

            mstrIRReturn12 = Value

        End Set

    End Property

    ''' <summary>
    ''' On a report where only periods 1 to 12 were filled, reading IRReturn13 returns Nothing, not
    ''' the last filled value.
    ''' </summary>
    Public Property IRReturn13() As String

        Get

            Return mstrIRReturn13

        End Get

        Set(ByVal Value As String)

            mstrIRReturn13 = Value

        End Set

    End Property

#End Region

#Region " AlreadySentByBACS"

    ''' <summary>
    ''' These values are held apart from the Payments values. The class never subtracts one from the
    ''' other or compares them, so any amount still to be paid has to be worked out by the caller.
    ''' </summary>
    Public Property AlreadySentByBACS1() As String

        Get

            Return mstrAlreadySentByBACS1

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Compared as text, "50" and "50.00" are unequal under =, although CDec gives 50 for both.
    ''' Matching AlreadySentByBACS2 against Payments2 therefore works on converted numbers rather
    ''' than on the stored strings.
    ''' </summary>
    Public Property AlreadySentByBACS2() As String

        Get

            Return mstrAlreadySentByBACS2

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS2 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS3() As String

        Get

            Return mstrAlreadySentByBACS3

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS3 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS4() As String

        Get

            Return mstrAlreadySentByBACS4

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS4 = Value

        End Set

    End Property

    ''' <summary>
    ''' Assigning a figure here does not mark period 5 anywhere else in the class. The Payments5
    ''' value stays as it was.
    ''' </summary>
    Public Property AlreadySentByBACS5() As String

        Get

            Return mstrAlreadySentByBACS5

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS5 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS6() As String

        Get

            Return mstrAlreadySentByBACS6

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS6 = Value

        End Set

    End Property

    ''' <summary>
    ''' AlreadySentByBACS7 holds its own string. Storing the same figure in Payments7 and here
    ''' creates two independent slots, and changing one later leaves the other as it was.
    ''' </summary>
    Public Property AlreadySentByBACS7() As String

        Get

            Return mstrAlreadySentByBACS7

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS7 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS8() As String

        Get

            Return mstrAlreadySentByBACS8

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS8 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS9() As String

        Get

            Return mstrAlreadySentByBACS9

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS9 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS10() As String

        Get

            Return mstrAlreadySentByBACS10

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS10 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS11() As String

        Get

            Return mstrAlreadySentByBACS11

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS11 = Value

        End Set

    End Property

    Public Property AlreadySentByBACS12() As String

        Get

            Return mstrAlreadySentByBACS12

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS12 = Value

        End Set

    End Property

    ''' <summary>
    ''' This is the last AlreadySentByBACS period. To find what is left for period 13, a caller
    ''' converts this value and Payments13 and subtracts. With "300.00" in Payments13 and "120.00"
    ''' here, the difference is 180.
    ''' </summary>
    Public Property AlreadySentByBACS13() As String

        Get

            Return mstrAlreadySentByBACS13

        End Get

        Set(ByVal Value As String)

            mstrAlreadySentByBACS13 = Value

        End Set

    End Property

#End Region

#Region " SSPRecovery"

    ''' <summary>
    ''' SSP has a recovery category but no NI compensation category, unlike SMP, OSPP, ASPP, ShPP
    ''' and SAP, which each pair a recovery group with an NI compensation group. Code that walks the
    ''' recovery types in pairs must allow for this gap.
    ''' </summary>
    Public Property SSPRecovery1() As String

        Get

            Return mstrSSPRecovery1

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery1 = Value

        End Set

    End Property

    ''' <summary>
    ''' A lookup by the name "SSPNIComp" &amp; n returns Nothing for every n from 1 to 13, because
    ''' only SSPRecovery properties exist for this block.
    ''' </summary>
    Public Property SSPRecovery2() As String

        Get

            Return mstrSSPRecovery2

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery2 = Value

        End Set

    End Property

    Public Property SSPRecovery3() As String

        Get

            Return mstrSSPRecovery3

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery3 = Value

        End Set

    End Property

    Public Property SSPRecovery4() As String

        Get

            Return mstrSSPRecovery4

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery4 = Value

        End Set

    End Property

    Public Property SSPRecovery5() As String

        Get

            Return mstrSSPRecovery5

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery5 = Value

        End Set

    End Property

    ''' <summary>
    ''' SSPRecovery6 accepts Nothing, "" or a figure. Since SSP has only this block, a report
    ''' showing SSP for period 6 reads just this one property.
    ''' </summary>
    Public Property SSPRecovery6() As String

        Get

            Return mstrSSPRecovery6

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery6 = Value

        End Set

    End Property

    Public Property SSPRecovery7() As String

        Get

            Return mstrSSPRecovery7

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery7 = Value

        End Set

    End Property

    Public Property SSPRecovery8() As String

        Get

            Return mstrSSPRecovery8

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery8 = Value

        End Set

    End Property

    Public Property SSPRecovery9() As String

        Get

            Return mstrSSPRecovery9

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery9 = Value

        End Set

    End Property

    Public Property SSPRecovery10() As String

        Get

            Return mstrSSPRecovery10

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery10 = Value

        End Set

    End Property

    Public Property SSPRecovery11() As String

        Get

            Return mstrSSPRecovery11

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery11 = Value

        End Set

    End Property

    Public Property SSPRecovery12() As String

        Get

            Return mstrSSPRecovery12

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery12 = Value

        End Set

    End Property

    ''' <summary>
    ''' SSPRecovery13 closes the only recovery block without a partner. A loop over all recovery
    ''' blocks therefore reads 6 × 13 = 78 recovery properties but only 5 × 13 = 65 NI compensation
    ''' properties.
    ''' </summary>
    Public Property SSPRecovery13() As String

        Get

            Return mstrSSPRecovery13

        End Get

        Set(ByVal Value As String)

            mstrSSPRecovery13 = Value

        End Set

    End Property

#End Region

#Region " SMPRecovery"

    ''' <summary>
    ''' The SMP recovery values are stored apart from the SMP NI compensation values for the same
    ''' period, and the class never adds the two.
    ''' </summary>
    Public Property SMPRecovery1() As String

        Get

            Return mstrSMPRecovery1

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery1 = Value

        End Set

    End Property

    ''' <summary>
    ''' For a combined SMP figure, a caller reads SMPRecovery2 and SMPNIComp2 and converts both.
    ''' CDec("80") + CDec("4.80") gives 84.80. The two properties are read separately because no
    ''' member returns the combination.
    ''' </summary>
    Public Property SMPRecovery2() As String

        Get

            Return mstrSMPRecovery2

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery2 = Value

        End Set

    End Property

    Public Property SMPRecovery3() As String

        Get

            Return mstrSMPRecovery3

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery3 = Value

        End Set

    End Property

    Public Property SMPRecovery4() As String

        Get

            Return mstrSMPRecovery4

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery4 = Value

        End Set

    End Property

    Public Property SMPRecovery5() As String

        Get

            Return mstrSMPRecovery5

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery5 = Value

        End Set

    End Property

    Public Property SMPRecovery6() As String

        Get

            Return mstrSMPRecovery6

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery6 = Value

        End Set

    End Property

    Public Property SMPRecovery7() As String

        Get

            Return mstrSMPRecovery7

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery7 = Value

        End Set

    End Property

    Public Property SMPRecovery8() As String

        Get

            Return mstrSMPRecovery8

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery8 = Value

        End Set

    End Property

    Public Property SMPRecovery9() As String

        Get

            Return mstrSMPRecovery9

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery9 = Value

        End Set

    End Property

    Public Property SMPRecovery10() As String

        Get

            Return mstrSMPRecovery10

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery10 = Value

        End Set

    End Property

    Public Property SMPRecovery11() As String

        Get

            Return mstrSMPRecovery11

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery11 = Value

        End Set

    End Property

    Public Property SMPRecovery12() As String

        Get

            Return mstrSMPRecovery12

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery12 = Value

        End Set

    End Property

    ''' <summary>
    ''' SMPRecovery13 reads mstrSMPRecovery13 only. A name built as "SMPRecovery" &amp; n covers the
    ''' block for n from 1 to 13, with no spelling difference between field and property.
    ''' </summary>
    Public Property SMPRecovery13() As String

        Get

            Return mstrSMPRecovery13

        End Get

        Set(ByVal Value As String)

            mstrSMPRecovery13 = Value

        End Set

    End Property

#End Region

#Region " SMPNIComp"

    ''' <summary>
    ''' Here, and in the SAP group, field and property both spell NIComp. A naming pattern taken
    ''' from the OSPP, ASPP or ShPP groups, whose fields spell NiComp, does not carry over
    ''' unchanged.
    ''' </summary>
    Public Property SMPNIComp1() As String

        Get

            Return mstrSMPNIComp1

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp1 = Value

        End Set

    End Property

    ''' <summary>
    ''' SMPNIComp2 uses the same capitals in property and field, so GetProperty("SMPNIComp2") finds
    ''' it without IgnoreCase.
    ''' </summary>
    Public Property SMPNIComp2() As String

        Get

            Return mstrSMPNIComp2

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp2 = Value

        End Set

    End Property

    Public Property SMPNIComp3() As String

        Get

            Return mstrSMPNIComp3

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp3 = Value

        End Set

    End Property

    Public Property SMPNIComp4() As String

        Get

            Return mstrSMPNIComp4

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp4 = Value

        End Set

    End Property

    Public Property SMPNIComp5() As String

        Get

            Return mstrSMPNIComp5

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp5 = Value

        End Set

    End Property

    Public Property SMPNIComp6() As String

        Get

            Return mstrSMPNIComp6

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp6 = Value

        End Set

    End Property

    Public Property SMPNIComp7() As String

        Get

            Return mstrSMPNIComp7

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp7 = Value

        End Set

    End Property

    Public Property SMPNIComp8() As String

        Get

            Return mstrSMPNIComp8

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp8 = Value

        End Set

    End Property

    Public Property SMPNIComp9() As String

        Get

            Return mstrSMPNIComp9

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp9 = Value

        End Set

    End Property

    Public Property SMPNIComp10() As String

        Get

            Return mstrSMPNIComp10

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp10 = Value

        End Set

    End Property

    Public Property SMPNIComp11() As String

        Get

            Return mstrSMPNIComp11

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp11 = Value

        End Set

    End Property

    Public Property SMPNIComp12() As String

        Get

            Return mstrSMPNIComp12

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp12 = Value

        End Set

    End Property

    ''' <summary>
    ''' This is the last SMP NI compensation period. Like the other 272 period properties, it stores
    ''' and returns text, and no accessor reaches across to the SMP recovery block.
    ''' </summary>
    Public Property SMPNIComp13() As String

        Get

            Return mstrSMPNIComp13

        End Get

        Set(ByVal Value As String)

            mstrSMPNIComp13 = Value

        End Set

    End Property

#End Region

#Region " OSPP Recovery"

    ''' <summary>
    ''' OSPP recovery values pair with the OSPP NI compensation group further down, whose backing
    ''' fields use the NiComp spelling.
    ''' </summary>
    Public Property OSPPRecovery1() As String

        Get

            Return mstrOSPPRecovery1

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery1 = Value

        End Set

    End Property

    ''' <summary>
    ''' OSPPRecovery uses the same spelling in field and property, unlike the OSPP NI compensation
    ''' block. A name built as "OSPPRecovery" &amp; n finds this block for each n from 1 to 13.
    ''' </summary>
    Public Property OSPPRecovery2() As String

        Get

            Return mstrOSPPRecovery2

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery2 = Value

        End Set

    End Property

    Public Property OSPPRecovery3() As String

        Get

            Return mstrOSPPRecovery3

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery3 = Value

        End Set

    End Property

    Public Property OSPPRecovery4() As String

        Get

            Return mstrOSPPRecovery4

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery4 = Value

        End Set

    End Property

    Public Property OSPPRecovery5() As String

        Get

            Return mstrOSPPRecovery5

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery5 = Value

        End Set

    End Property

    Public Property OSPPRecovery6() As String

        Get

            Return mstrOSPPRecovery6

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery6 = Value

        End Set

    End Property

    Public Property OSPPRecovery7() As String

        Get

            Return mstrOSPPRecovery7

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery7 = Value

        End Set

    End Property

    Public Property OSPPRecovery8() As String

        Get

            Return mstrOSPPRecovery8

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery8 = Value

        End Set

    End Property

    Public Property OSPPRecovery9() As String

        Get

            Return mstrOSPPRecovery9

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery9 = Value

        End Set

    End Property

    Public Property OSPPRecovery10() As String

        Get

            Return mstrOSPPRecovery10

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery10 = Value

        End Set

    End Property

    Public Property OSPPRecovery11() As String

        Get

            Return mstrOSPPRecovery11

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery11 = Value

        End Set

    End Property

    Public Property OSPPRecovery12() As String

        Get

            Return mstrOSPPRecovery12

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery12 = Value

        End Set

    End Property

    Public Property OSPPRecovery13() As String

        Get

            Return mstrOSPPRecovery13

        End Get

        Set(ByVal Value As String)

            mstrOSPPRecovery13 = Value

        End Set

    End Property

#End Region

#Region " ASPP Recovery"

    ''' <summary>
    ''' ASPP recovery values pair with the ASPP NI compensation group further down, whose backing
    ''' fields use the NiComp spelling.
    ''' </summary>
    Public Property ASPPRecovery1() As String

        Get

            Return mstrASPPRecovery1

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery1 = Value

        End Set

    End Property

    ''' <summary>
    ''' ASPPRecovery differs from OSPPRecovery only in its first letter. A copied line that still
    ''' named mstrOSPPRecovery2 would compile and read the wrong block, so when editing, confirm
    ''' that each accessor here names an ASPP field.
    ''' </summary>
    Public Property ASPPRecovery2() As String

        Get

            Return mstrASPPRecovery2

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery2 = Value

        End Set

    End Property

    Public Property ASPPRecovery3() As String

        Get

            Return mstrASPPRecovery3

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery3 = Value

        End Set

    End Property

    Public Property ASPPRecovery4() As String

        Get

            Return mstrASPPRecovery4

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery4 = Value

        End Set

    End Property

    Public Property ASPPRecovery5() As String

        Get

            Return mstrASPPRecovery5

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery5 = Value

        End Set

    End Property

    Public Property ASPPRecovery6() As String

        Get

            Return mstrASPPRecovery6

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery6 = Value

        End Set

    End Property

    Public Property ASPPRecovery7() As String

        Get

            Return mstrASPPRecovery7

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery7 = Value

        End Set

    End Property

    Public Property ASPPRecovery8() As String

        Get

            Return mstrASPPRecovery8

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery8 = Value

        End Set

    End Property

    Public Property ASPPRecovery9() As String

        Get

            Return mstrASPPRecovery9

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery9 = Value

        End Set

    End Property

    Public Property ASPPRecovery10() As String

        Get

            Return mstrASPPRecovery10

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery10 = Value

        End Set

    End Property

    Public Property ASPPRecovery11() As String

        Get

            Return mstrASPPRecovery11

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery11 = Value

        End Set

    End Property

    Public Property ASPPRecovery12() As String

        Get

            Return mstrASPPRecovery12

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery12 = Value

        End Set

    End Property

    Public Property ASPPRecovery13() As String

        Get

            Return mstrASPPRecovery13

        End Get

        Set(ByVal Value As String)

            mstrASPPRecovery13 = Value

        End Set

    End Property

#End Region

#Region " OSPP NI Comp"

    ''' <summary>
    ''' The property spells this NIComp while its backing field spells it NiComp. Visual Basic
    ''' ignores case in identifiers, so both spellings name the same thing to the compiler. A
    ''' case-sensitive text search for one spelling still misses the other. Type.GetProperty with
    ''' its default binding flags is also case-sensitive, so a name built as "OSPPNiComp" &amp; n
    ''' returns Nothing instead of this property.
    ''' </summary>
    Public Property OSPPNIComp1() As String

        Get

            Return mstrOSPPNiComp1

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp1 = Value

        End Set

    End Property

    ''' <summary>
    ''' GetProperty("OSPPNiComp2", BindingFlags.Instance Or BindingFlags.Public Or
    ''' BindingFlags.IgnoreCase) does find this property, because IgnoreCase removes the spelling
    ''' difference. Without IgnoreCase, only "OSPPNIComp2" matches.
    ''' </summary>
    Public Property OSPPNIComp2() As String

        Get

            Return mstrOSPPNiComp2

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp2 = Value

        End Set

    End Property

    Public Property OSPPNIComp3() As String

        Get

            Return mstrOSPPNiComp3

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp3 = Value

        End Set

    End Property

    Public Property OSPPNIComp4() As String

        Get

            Return mstrOSPPNiComp4

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp4 = Value

        End Set

    End Property

    Public Property OSPPNIComp5() As String

        Get

            Return mstrOSPPNiComp5

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp5 = Value

        End Set

    End Property

    ''' <summary>
    ''' Property names listed by reflection, for example from GetProperties, show OSPPNIComp6 with
    ''' the capital I. The field spelling never appears in that list, because Private fields are not
    ''' properties.
    ''' </summary>
    Public Property OSPPNIComp6() As String

        Get

            Return mstrOSPPNiComp6

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp6 = Value

        End Set

    End Property

    Public Property OSPPNIComp7() As String

        Get

            Return mstrOSPPNiComp7

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp7 = Value

        End Set

    End Property

    Public Property OSPPNIComp8() As String

        Get

            Return mstrOSPPNiComp8

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp8 = Value

        End Set

    End Property

    Public Property OSPPNIComp9() As String

        Get

            Return mstrOSPPNiComp9

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp9 = Value

        End Set

    End Property

    Public Property OSPPNIComp10() As String

        Get

            Return mstrOSPPNiComp10

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp10 = Value

        End Set

    End Property

    Public Property OSPPNIComp11() As String

        Get

            Return mstrOSPPNiComp11

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp11 = Value

        End Set

    End Property

    Public Property OSPPNIComp12() As String

        Get

            Return mstrOSPPNiComp12

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp12 = Value

        End Set

    End Property

    ''' <summary>
    ''' This is the last OSPP NI compensation period. The accessors use the field spelling NiComp
    ''' while callers see NIComp, so a list of property names taken from the type shows
    ''' OSPPNIComp13.
    ''' </summary>
    Public Property OSPPNIComp13() As String

        Get

            Return mstrOSPPNiComp13

        End Get

        Set(ByVal Value As String)

            mstrOSPPNiComp13 = Value

        End Set

    End Property

#End Region

#Region " ASPP NI Comp"

    ''' <summary>
    ''' As with the OSPP group, the property spells NIComp while the field spells NiComp. A name
    ''' built from the field spelling fails in a default, case-sensitive reflection lookup, and a
    ''' case-sensitive search finds only one of the two.
    ''' </summary>
    Public Property ASPPNIComp1() As String

        Get

            Return mstrASPPNiComp1

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp1 = Value

        End Set

    End Property

    ''' <summary>
    ''' A loop that builds field names, rather than property names, must use NiComp for the OSPP,
    ''' ASPP and ShPP blocks and NIComp for SMP and SAP when the lookup is case-sensitive. Here the
    ''' field is mstrASPPNiComp2.
    ''' </summary>
    Public Property ASPPNIComp2() As String

        Get

            Return mstrASPPNiComp2

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp2 = Value

        End Set

    End Property

    Public Property ASPPNIComp3() As String

        Get

            Return mstrASPPNiComp3

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp3 = Value

        End Set

    End Property

    Public Property ASPPNIComp4() As String

        Get

            Return mstrASPPNiComp4

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp4 = Value

        End Set

    End Property

    Public Property ASPPNIComp5() As String

        Get

            Return mstrASPPNiComp5

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp5 = Value

        End Set

    End Property

    Public Property ASPPNIComp6() As String

        Get

            Return mstrASPPNiComp6

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp6 = Value

        End Set

    End Property

    Public Property ASPPNIComp7() As String

        Get

            Return mstrASPPNiComp7

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp7 = Value

        End Set

    End Property

    Public Property ASPPNIComp8() As String

        Get

            Return mstrASPPNiComp8

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp8 = Value

        End Set

    End Property

    Public Property ASPPNIComp9() As String

        Get

            Return mstrASPPNiComp9

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp9 = Value

        End Set

    End Property

    Public Property ASPPNIComp10() As String

        Get

            Return mstrASPPNiComp10

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp10 = Value

        End Set

    End Property

    Public Property ASPPNIComp11() As String

        Get

            Return mstrASPPNiComp11

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp11 = Value

        End Set

    End Property

    Public Property ASPPNIComp12() As String

        Get

            Return mstrASPPNiComp12

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp12 = Value

        End Set

    End Property

    ''' <summary>
    ''' ASPPNIComp13 is the last ASPP period. As with every block, nothing stops a caller from
    ''' filling the NI compensation periods while leaving the matching ASPP recovery periods unset.
    ''' </summary>
    Public Property ASPPNIComp13() As String

        Get

            Return mstrASPPNiComp13

        End Get

        Set(ByVal Value As String)

            mstrASPPNiComp13 = Value

        End Set

    End Property

#End Region

#Region " SAP Recovery"

    ''' <summary>
    ''' SAP recovery values pair with the SAP NI compensation group, whose field and property
    ''' spellings match.
    ''' </summary>
    Public Property SAPRecovery1() As String

        Get

            Return mstrSAPRecovery1

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery1 = Value

        End Set

    End Property

    ''' <summary>
    ''' Assigning the same text to SAPRecovery2 and SAPNIComp2 is allowed. The class does not check
    ''' whether a value is repeated across blocks or periods.
    ''' </summary>
    Public Property SAPRecovery2() As String

        Get

            Return mstrSAPRecovery2

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery2 = Value

        End Set

    End Property

    Public Property SAPRecovery3() As String

        Get

            Return mstrSAPRecovery3

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery3 = Value

        End Set

    End Property

    Public Property SAPRecovery4() As String

        Get

            Return mstrSAPRecovery4

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery4 = Value

        End Set

    End Property

    Public Property SAPRecovery5() As String

        Get

            Return mstrSAPRecovery5

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery5 = Value

        End Set

    End Property

    Public Property SAPRecovery6() As String

        Get

            Return mstrSAPRecovery6

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery6 = Value

        End Set

    End Property

    Public Property SAPRecovery7() As String

        Get

            Return mstrSAPRecovery7

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery7 = Value

        End Set

    End Property

    Public Property SAPRecovery8() As String

        Get

            Return mstrSAPRecovery8

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery8 = Value

        End Set

    End Property

    Public Property SAPRecovery9() As String

        Get

            Return mstrSAPRecovery9

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery9 = Value

        End Set

    End Property

    Public Property SAPRecovery10() As String

        Get

            Return mstrSAPRecovery10

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery10 = Value

        End Set

    End Property

    Public Property SAPRecovery11() As String

        Get

            Return mstrSAPRecovery11

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery11 = Value

        End Set

    End Property

    Public Property SAPRecovery12() As String

        Get

            Return mstrSAPRecovery12

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery12 = Value

        End Set

    End Property

    ''' <summary>
    ''' SAPRecovery13 ends the SAP recovery block. The SAP NI compensation region follows directly,
    ''' as it does in the field list.
    ''' </summary>
    Public Property SAPRecovery13() As String

        Get

            Return mstrSAPRecovery13

        End Get

        Set(ByVal Value As String)

            mstrSAPRecovery13 = Value

        End Set

    End Property

#End Region

#Region " SAP NI Comp"

    ''' <summary>
    ''' Each SAP NI compensation property returns and replaces its own field and nothing else.
    ''' Period 1 here pairs by number with SAPRecovery1, though nothing in the code enforces that
    ''' pairing.
    ''' </summary>
    Public Property SAPNIComp1() As String

        Get

            Return mstrSAPNIComp1

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp1 = Value

        End Set

    End Property

    Public Property SAPNIComp2() As String

        Get

            Return mstrSAPNIComp2

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp2 = Value

        End Set

    End Property

    Public Property SAPNIComp3() As String

        Get

            Return mstrSAPNIComp3

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp3 = Value

        End Set

    End Property

    Public Property SAPNIComp4() As String

        Get

            Return mstrSAPNIComp4

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp4 = Value

        End Set

    End Property

    Public Property SAPNIComp5() As String

        Get

            Return mstrSAPNIComp5

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp5 = Value

        End Set

    End Property

    Public Property SAPNIComp6() As String

        Get

            Return mstrSAPNIComp6

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp6 = Value

        End Set

    End Property

    Public Property SAPNIComp7() As String

        Get

            Return mstrSAPNIComp7

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp7 = Value

        End Set

    End Property

    Public Property SAPNIComp8() As String

        Get

            Return mstrSAPNIComp8

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp8 = Value

        End Set

    End Property

    Public Property SAPNIComp9() As String

        Get

            Return mstrSAPNIComp9

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp9 = Value

        End Set

    End Property

    Public Property SAPNIComp10() As String

        Get

            Return mstrSAPNIComp10

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp10 = Value

        End Set

    End Property

    Public Property SAPNIComp11() As String

        Get

            Return mstrSAPNIComp11

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp11 = Value

        End Set

    End Property

    Public Property SAPNIComp12() As String

        Get

            Return mstrSAPNIComp12

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp12 = Value

        End Set

    End Property

    ''' <summary>
    ''' This is the last SAP NI compensation period. On a new instance it returns Nothing, like
    ''' every period the caller has not assigned.
    ''' </summary>
    Public Property SAPNIComp13() As String

        Get

            Return mstrSAPNIComp13

        End Get

        Set(ByVal Value As String)

            mstrSAPNIComp13 = Value

        End Set

    End Property

#End Region

#Region " ShPP Recovery"

    ''' <summary>
    ''' ShPP recovery values pair with the ShPP NI compensation group that follows, whose backing
    ''' fields use the NiComp spelling.
    ''' </summary>
    Public Property ShPPRecovery1() As String

        Get

            Return mstrShPPRecovery1

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery1 = Value

        End Set

    End Property

    ''' <summary>
    ''' ShPPRecovery2 and ShPPNIComp2 are the ShPP pair for period 2. A caller combining them
    ''' converts both, for example CDec("150") + CDec("9") = 159.
    ''' </summary>
    Public Property ShPPRecovery2() As String

        Get

            Return mstrShPPRecovery2

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery2 = Value

        End Set

    End Property

    Public Property ShPPRecovery3() As String

        Get

            Return mstrShPPRecovery3

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery3 = Value

        End Set

    End Property

    Public Property ShPPRecovery4() As String

        Get

            Return mstrShPPRecovery4

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery4 = Value

        End Set

    End Property

    Public Property ShPPRecovery5() As String

        Get

            Return mstrShPPRecovery5

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery5 = Value

        End Set

    End Property

    Public Property ShPPRecovery6() As String

        Get

            Return mstrShPPRecovery6

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery6 = Value

        End Set

    End Property

    Public Property ShPPRecovery7() As String

        Get

            Return mstrShPPRecovery7

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery7 = Value

        End Set

    End Property

    Public Property ShPPRecovery8() As String

        Get

            Return mstrShPPRecovery8

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery8 = Value

        End Set

    End Property

    Public Property ShPPRecovery9() As String

        Get

            Return mstrShPPRecovery9

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery9 = Value

        End Set

    End Property

    Public Property ShPPRecovery10() As String

        Get

            Return mstrShPPRecovery10

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery10 = Value

        End Set

    End Property

    Public Property ShPPRecovery11() As String

        Get

            Return mstrShPPRecovery11

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery11 = Value

        End Set

    End Property

    Public Property ShPPRecovery12() As String

        Get

            Return mstrShPPRecovery12

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery12 = Value

        End Set

    End Property

    Public Property ShPPRecovery13() As String

        Get

            Return mstrShPPRecovery13

        End Get

        Set(ByVal Value As String)

            mstrShPPRecovery13 = Value

        End Set

    End Property

#End Region

#Region " ShPP NI Comp"

    ''' <summary>
    ''' The ShPP NI compensation properties also spell NIComp over fields spelled NiComp. A lookup
    ''' by name must use the property spelling to succeed under the default case-sensitive
    ''' reflection rules.
    ''' </summary>
    Public Property ShPPNIComp1() As String

        Get

            Return mstrShPPNiComp1

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp1 = Value

        End Set

    End Property

    ''' <summary>
    ''' A reflection loop over the ShPP NI compensation block uses "ShPPNIComp" &amp; n for
    ''' properties and "mstrShPPNiComp" &amp; n for fields. Mixing the two spellings finds nothing
    ''' when the lookup is case-sensitive.
    ''' </summary>
    Public Property ShPPNIComp2() As String

        Get

            Return mstrShPPNiComp2

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp2 = Value

        End Set

    End Property

    Public Property ShPPNIComp3() As String

        Get

            Return mstrShPPNiComp3

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp3 = Value

        End Set

    End Property

    Public Property ShPPNIComp4() As String

        Get

            Return mstrShPPNiComp4

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp4 = Value

        End Set

    End Property

    Public Property ShPPNIComp5() As String

        Get

            Return mstrShPPNiComp5

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp5 = Value

        End Set

    End Property

    Public Property ShPPNIComp6() As String

        Get

            Return mstrShPPNiComp6

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp6 = Value

        End Set

    End Property

    Public Property ShPPNIComp7() As String

        Get

            Return mstrShPPNiComp7

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp7 = Value

        End Set

    End Property

    Public Property ShPPNIComp8() As String

        Get

            Return mstrShPPNiComp8

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp8 = Value

        End Set

    End Property

    Public Property ShPPNIComp9() As String

        Get

            Return mstrShPPNiComp9

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp9 = Value

        End Set

    End Property

    Public Property ShPPNIComp10() As String

        Get

            Return mstrShPPNiComp10

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp10 = Value

        End Set

    End Property

    Public Property ShPPNIComp11() As String

        Get

            Return mstrShPPNiComp11

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp11 = Value

        End Set

    End Property

    Public Property ShPPNIComp12() As String

        Get

            Return mstrShPPNiComp12

        End Get

        Set(ByVal Value As String)

            mstrShPPNiComp12 = Value

        End Set

    End Property

    ''' <summary>
    ''' ShPPNIComp13 is the last property in the class. Once a caller has read it along with every
    ''' other property, it has seen all 274 values: the title plus 21 blocks of 13.
    ''' </summary>
    Public Property ShPPNIComp13() As String

        Get

            Return mstrShPPNiComp13

        End Get

        Set(ByVal Value As String)

            ' The class has no notion of a report being full or finished. Code that needs every
            ' period present checks each one itself.
            mstrShPPNiComp13 = Value

        End Set

    End Property

#End Region

End Class
