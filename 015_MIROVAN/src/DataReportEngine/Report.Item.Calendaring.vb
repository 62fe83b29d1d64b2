Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Xml.Serialization


Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Drawing.Image
Imports MIROVAN.DrawingLibrary

Namespace DataReportEngine
    ''' <summary>
    ''' Represents a <see cref="ReportBaseTable">Report Table</see> for Calendaring.
    ''' </summary>
    ''' <remarks>
    ''' The <see cref="ReportBaseTable">Report Table</see> Class is used to develop in Report Outputs as HTML and Text Outputs of 
    ''' Data Tables, Lists, Calendars and other Data related Documents for the Report Document.
    ''' </remarks>
    <System.Serializable()>
    Public Class ReportCalendaring

        Inherits ReportBaseTable

        ''' <summary>
        ''' The class is marked Serializable, so binary serialization writes every instance field
        ''' that is not marked NonSerialized. This keeps the Web Forms Calendar control out of that
        ''' output. After deserialization the field is Nothing, so any code that uses it has to
        ''' handle Nothing. Being WithEvents, any Handles clauses for this control stay attached
        ''' when a new Calendar is assigned to the field.
        ''' </summary>
        <NonSerialized>
        <Browsable(False)>
        <XmlIgnore>
        Private WithEvents Calendar As WebControls.Calendar
        ''' <summary>
        ''' These fields are not marked NonSerialized, so they are part of the binary-serialized
        ''' form of the Report Calendar. Every field type listed here must itself be serializable,
        ''' or serializing the item fails. Renaming, removing or retyping a field changes that form,
        ''' and data stored with the old layout may then fail to deserialize.
        ''' </summary>
        Private mOutput As String
        Private mForeColor As Color
        Private mFont As ReportFont
        Private mShowGridLines As Boolean
        Private mShowTitle As Boolean = True
        Private mShowDayHeader As Boolean = True
        Private mShowNextPrevMonth As Boolean
        Private mVisibleDate As ReportDate
        Private mSelectedDate As ReportDate
        Private mSelectedDates As ReportDates
        Private mSelectedDayStyle As ReportTableItemStyle
        Private mSelectionMode As WebControls.CalendarSelectionMode
        Private mSelectorStyle As ReportTableItemStyle
        Private mSelectWeekText As String
        Private mSelectMonthText As String
        Private mDayNameFormat As DayNameFormat
        Private mDayStyle As ReportTableItemStyle
        Private mDayHeaderStyle As ReportTableItemStyle
        Private mFirstDayOfWeek As WebControls.FirstDayOfWeek
        Private mNextMonthText As String
        Private mPrevMonthText As String
        Private mNextPrevFormat As NextPrevFormat
        Private mNextPrevStyle As ReportTableItemStyle
        Private mTitleFormat As TitleFormat
        Private mTitleStyle As ReportTableItemStyle
        Private mTodayDayStyle As ReportTableItemStyle
        Private mWeekendDayStyle As ReportTableItemStyle
        Private mTodaysDate As ReportDate
        Private mOtherMonthDayStyle As ReportTableItemStyle
        Private mLineBreak As HTML.LineBreaks
        Private mOutputType As Report.OutputTypes

#Region "Calendaring Report Output Properties"

        ''' <summary>
        ''' Gets or Sets the <see cref="LineBreaks">Line Breaks</see> for the <see cref="ReportCalendaring">Calendar</see>.
        ''' </summary>
        <Category("Report Output")>
        <DisplayName("Line Break")>
        <Description("The Line Break option for the Report Item.")>
        <RefreshProperties(RefreshProperties.All)>
        <Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Property LineBreak As HTML.LineBreaks
            Get
                Return Nothing
            End Get
            Set(value As HTML.LineBreaks)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the <see cref="Report.OutputTypes">Output Type</see> for the <see cref="ReportCalendaring">Calendar</see>.
        ''' </summary>
        <DisplayName("Output Type")>
        <Description("The Output Type as HTML, Text or CSV Content.")>
        <Category("Report Table")>
        Public Property OutputType As Report.OutputTypes
            Get
                Return Nothing
            End Get
            Set(value As Report.OutputTypes)
            End Set
        End Property

#End Region

#Region "Calendaring Report Properties"

        ''' <summary>
        ''' Gets or Sets the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Editor")>
        <XmlIgnore>
        <Editor(GetType(ReportCalendarTableEditor), GetType(Drawing.Design.UITypeEditor))>
        <Category("Report Item")>
        <Description("The Report Properties Page Editor for the Report Item.")>
        Public Property Editor As MIROVAN.DataReportEngine.ReportCalendaring
            Get
                ' This property has the Report Calendar type itself and is XmlIgnore, so XML
                ' output never contains a nested copy of the item. Its Editor attribute is what
                ' links this grid entry to ReportCalendarTableEditor.
                Return Nothing
            End Get
            Set(value As MIROVAN.DataReportEngine.ReportCalendaring)
            End Set
        End Property

#End Region

#Region "Report Properties"

#Region "Namespace"

        ''' <summary>
        ''' Gets or Sets the Report Item Namespace.
        ''' </summary>
        <DisplayName("Namespace")>
        <Description("The Report Item Namespace.")>
        <TypeConverter(GetType(ReportDataNamespacesList))>
        <Category("Report Data")>
        Public Property [Namespace] As String
            Get
                ' The property is named with brackets because Namespace is a Visual Basic keyword.
                ' The returned String is Nothing, so String.IsNullOrEmpty is the check that covers
                ' both an unset and an empty namespace.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region

#Region "Data Context"

        ''' <summary>
        ''' Gets or Sets the <see cref="ReportDataContext">Data Context</see> for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Data Context")>
        <Description("The Data Context for the Report Calendar.")>
        <Category("Report Data")>
        Public Property DataContext As ReportDataContext
            Get
                Return Nothing
            End Get
            Set(value As ReportDataContext)
            End Set
        End Property

#End Region

#Region "Context Source"

        ''' <summary>
        ''' Gets or Sets the <see cref="ReportDataSourceContext.ContextSources">Type of Data Context Source</see> for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")>
        <DisplayName("Context Source")>
        <Category("Report Data")>
        Public Property ContextSource As ReportDataSourceContext.ContextSources
            Get
                Return Nothing
            End Get
            Set(value As ReportDataSourceContext.ContextSources)
            End Set
        End Property

#End Region

#Region "Context Name"

        ''' <summary>
        ''' Gets or Sets the Item Data Context Name for the Report Item as the Report Shared Data Context.
        ''' </summary>
        <Category("Report Data")>
        <DisplayName("Context Name")>
        <Description("The Data Context Name for the Report Item as the Report Shared Data Context.")>
        <TypeConverter(GetType(ReportDataContextsList))>
        Public Property ContextName As String
            Get
                ' Per its Description, the Context Name applies when ContextSource selects the
                ' Report Shared Named Data Context. The returned String is Nothing, not an empty
                ' name.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region

#End Region

#Region "Calendaring Font Properties"

#Region "Font"

        ''' <summary>
        ''' Gets or Sets the <see cref="ReportFont">Font</see> for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Font")>
        <Description("The Font for the Report Calendar.")>
        <Category("Report Calendar")>
        Public Property Font As ReportFont
            Get
                Return Nothing
            End Get
            Set(value As ReportFont)
            End Set
        End Property

#End Region

#End Region

#Region "Calendaring Behaviour Properties"

#Region "ShowGridLines"

        ''' <summary>
        ''' Gets or Sets the Show Grid Lines for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("Show Grid Lines for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("Show Grid Lines")>
        Public Property ShowGridLines As Boolean
            Get
                Return mShowGridLines
            End Get
            Set(value As Boolean)
                mShowGridLines = value
            End Set
        End Property

#End Region

#Region "ShowTitle"

        ''' <summary>
        ''' Gets or Sets the Show Title for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <DisplayName("Show Title")>
        <Description("Show Title for the Report Calendar.")>
        Public Property ShowTitle As Boolean
            Get
                Return mShowTitle
            End Get
            Set(value As Boolean)
                mShowTitle = value
            End Set
        End Property

#End Region

#Region "ShowDayHeader"

        ''' <summary>
        ''' Gets or Sets the Show Day Header for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <Description("Show Day Header for the Report Calendar.")>
        <DisplayName("Show Day Header")>
        Public Property ShowDayHeader As Boolean
            Get
                Return mShowDayHeader
            End Get
            Set(value As Boolean)
                mShowDayHeader = value
            End Set
        End Property

#End Region

#Region "ShowNextPrevMonth"

        ''' <summary>
        ''' Gets or Sets the Show Next Prev Month for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <DisplayName("Show Next Prev Month")>
        <Description("Show Next Prev Month for the Report Calendar.")>
        Public Property ShowNextPrevMonth As Boolean
            Get
                Return mShowNextPrevMonth
            End Get
            Set(value As Boolean)
                mShowNextPrevMonth = value
            End Set
        End Property

#End Region

#Region "VisibleDate"

        ''' <summary>
        ''' Gets or Sets the Visible Date for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <DisplayName("Visible Date")>
        <TypeConverter(GetType(ReportDatePropertiesConverter))>
        <Description("The Visible Date for the Report Calendar.")>
        Public Property VisibleDate As ReportDate
            Get
                Return mVisibleDate
            End Get
            Set(value As ReportDate)
                mVisibleDate = value
            End Set
        End Property

#End Region

#Region "SelectedDate"

        ''' <summary>
        ''' Gets or Sets the Selected Date for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Selected Date")>
        <Category("Report Calendar")>
        <Description("The Selected Date for the Report Calendar.")>
        <TypeConverter(GetType(ReportDatePropertiesConverter))>
        Public Property SelectedDate As ReportDate
            Get
                Return mSelectedDate
            End Get
            Set(value As ReportDate)
                mSelectedDate = value
            End Set
        End Property

#End Region

#Region "SelectedDates"

        ''' <summary>
        ''' Gets or Sets the <see cref="ReportDates">Selected Dates</see> for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Selected Dates")>
        <TitleAttribute("Report Dates")>
        <Description("The Selected Dates for the Report Calendar.")>
        <Category("Report Calendar")>
        Public Property SelectedDates As ReportDates

#End Region

#Region "SelectedDayStyle"

        ''' <summary>
        ''' Gets or Sets the Selected Day Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Selected Day Style")>
        <Description("The Selected Day Style for the Report Calendar.")>
        <Category("Report Calendar")>
        Public Property SelectedDayStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "SelectionMode"

        ''' <summary>
        ''' Gets or Sets the Selection Mode for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Selection Mode")>
        <Category("Report Calendar")>
        <Description("The Selection Mode for the Report Calendar.")>
        Public Property SelectionMode As CalendarSelectionMode
            Get
                ' CalendarSelectionMode is a Web Forms enumeration, so Nothing here yields the
                ' member whose value is 0, not a null.
                Return Nothing
            End Get
            Set(value As CalendarSelectionMode)
            End Set
        End Property

#End Region

#Region "SelectorStyle"

        ''' <summary>
        ''' Gets or Sets the Selector Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Selector Style")>
        <Description("The Selector Style for the Report Calendar.")>
        <Category("Report Calendar")>
        Public Property SelectorStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "SelectWeekText"

        ''' <summary>
        ''' Gets or Sets the Select Week Text for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Select Week Text for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("Select Week Text")>
        Public Property SelectWeekText As String
            Get
                ' The Select Week Text is returned as Nothing rather than an empty string. Calling
                ' a String member on it directly throws.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region

#Region "SelectMonthText"

        ''' <summary>
        ''' Gets or Sets the Select Month Text for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Select Month Text")>
        <Description("The Select Month Text for the Report Calendar.")>
        <Category("Report Calendar")>
        Public Property SelectMonthText As String
            Get
                ' The Select Month Text is returned as Nothing rather than an empty string.
                ' Calling a String member on it directly throws.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region

#Region "DayNameFormat"

        ''' <summary>
        ''' Gets or Sets the Day Name Format for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <DisplayName("Day Name Format")>
        <Description("The Day Name Format for the Report Calendar.")>
        Public Property DayNameFormat As DayNameFormat
            Get
                ' DayNameFormat is a Web Forms enumeration, so Nothing yields the member whose
                ' value is 0.
                Return Nothing
            End Get
            Set(value As DayNameFormat)
            End Set
        End Property

#End Region

#Region "DayStyle"

        ''' <summary>
        ''' Gets or Sets the Day Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <Description("The Day Style for the Report Calendar.")>
        <DisplayName("Day Style")>
        Public Property DayStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "DayHeaderStyle"

        ''' <summary>
        ''' Gets or Sets the Day Header Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Day Header Style for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("Day Header Style")>
        Public Property DayHeaderStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "FirstDayOfWeek"

        ''' <summary>
        ''' Gets or Sets the First Day Of Week for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The First Day Of Week for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("First Day Of Week")>
        Public Property FirstDayOfWeek As WebControls.FirstDayOfWeek
            Get
                ' FirstDayOfWeek is a Web Forms enumeration, so Nothing yields the member whose
                ' value is 0. Code that reads this property always receives a defined day value,
                ' never a null.
                Return Nothing
            End Get
            Set(value As WebControls.FirstDayOfWeek)
            End Set
        End Property

#End Region

#Region "ForeColor"

        ''' <summary>
        ''' Gets or Sets the Fore Color of the <see cref="ReportCalendaring">Report Calendar</see> as an HTML Color.
        ''' </summary>
        <Browsable(False)>
        Public Property HTMLForeColor As String
            Get
                ' This property is hidden from the property grid but is public and not XmlIgnore,
                ' so XML serialization writes it. ForeColor is XmlIgnore, so in XML output this
                ' string is the only form of the fore colour. Both properties must agree, or a
                ' saved report loses or alters its colour.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Fore Color of the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <XmlIgnore>
        <Category("Report Calendar")>
        <DisplayName("Fore Color")>
        <Description("The Fore Color of the Report Calendar.")>
        Public Property ForeColor As Color
            Get
                ' A Color is a structure, so Nothing here yields the default Color, which equals
                ' Color.Empty and has IsEmpty set to True. It is not a null reference. Code that
                ' checks for an unset colour should test IsEmpty rather than compare with Nothing.
                Return Nothing
            End Get
            Set(value As Color)
            End Set
        End Property

#End Region

#Region "NextMonthText"

        ''' <summary>
        ''' Gets or Sets the Next Month Text for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <Description("The Next Month Text for the Report Calendar.")>
        <DisplayName("Next Month Text")>
        Public Property NextMonthText As String
            Get
                ' The Next Month Text is returned as Nothing rather than an empty string. In
                ' Visual Basic, Nothing = "" evaluates to True.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region

#Region "PrevMonthText"

        ''' <summary>
        ''' Gets or Sets the Prev Month Text for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Prev Month Text for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("Prev Month Text")>
        Public Property PrevMonthText As String
            Get
                ' The Prev Month Text is returned as Nothing rather than an empty string. In
                ' Visual Basic, Nothing = "" evaluates to True.
                Return Nothing
            End Get
            Set(value As String)
            End Set
        End Property

#End Region

#Region "NextPrevFormat"

        ''' <summary>
        ''' Gets or Sets the Next Prev Format for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Next Prev Format for the Report Calendar.")>
        <DisplayName("Next Prev Format")>
        <Category("Report Calendar")>
        Public Property NextPrevFormat As NextPrevFormat
            Get
                ' NextPrevFormat is a Web Forms enumeration, so Nothing yields the member whose
                ' value is 0.
                Return Nothing
            End Get
            Set(value As NextPrevFormat)
            End Set
        End Property

#End Region

#Region "NextPrevStyle"

        ''' <summary>
        ''' Gets or Sets the Next Prev Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <Description("The Next Prev Style for the Report Calendar.")>
        <DisplayName("Next Prev Style")>
        Public Property NextPrevStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "TitleFormat"

        ''' <summary>
        ''' Gets or Sets the Title Format for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Title Format for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("Title Format")>
        Public Property TitleFormat As TitleFormat
            Get
                ' TitleFormat is a Web Forms enumeration, so Nothing yields the member whose value
                ' is 0.
                Return Nothing
            End Get
            Set(value As TitleFormat)
            End Set
        End Property

#End Region

#Region "TitleStyle"

        ''' <summary>
        ''' Gets or Sets the Title Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <DisplayName("Title Style")>
        <Description("The Title Style for the Report Calendar.")>
        Public Property TitleStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "TodayDayStyle"

        ''' <summary>
        ''' Gets or Sets the Today Day Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Today Day Style")>
        <Description("The Today Day Style for the Report Calendar.")>
        <Category("Report Calendar")>
        Public Property TodayDayStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "WeekendDayStyle"

        ''' <summary>
        ''' Gets or Sets the Weekend Day Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <DisplayName("Weekend Day Style")>
        <Category("Report Calendar")>
        <Description("The Weekend Day Style for the Report Calendar.")>
        Public Property WeekendDayStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#Region "TodaysDate"

        ''' <summary>
        ''' Gets or Sets the Todays Date for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Description("The Todays Date for the Report Calendar.")>
        <Category("Report Calendar")>
        <DisplayName("Todays Date")>
        <TypeConverter(GetType(ReportDatePropertiesConverter))>
        Public Property TodaysDate As ReportDate
            Get
                Return Nothing
            End Get
            Set(value As ReportDate)
            End Set
        End Property

#End Region

#Region "OtherMonthDayStyle"

        ''' <summary>
        ''' Gets or Sets the Other Month Day Style for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        <Category("Report Calendar")>
        <Description("The Other Month Day Style for the Report Calendar.")>
        <DisplayName("Other Month Day Style")>
        Public Property OtherMonthDayStyle As ReportTableItemStyle
            Get
                Return Nothing
            End Get
            Set(value As ReportTableItemStyle)
            End Set
        End Property

#End Region

#End Region

#Region "New"

        ''' <summary>
        ''' Creates a New Report <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

#Region "ReportCalendaring Dispose Method"

        ''' <summary>
        ''' Disposes of the Resources used by the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)

        End Sub

#End Region

#Region "ReportCalendaring Cleanup Method(s)"

        ''' <summary>
        ''' Clears the contents of the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        Public Sub Clear()

        End Sub

#End Region

#Region "ReportCalendaring Output Methods"

        ''' <summary>
        ''' The left offset, in pixels, at which the calendar is placed in its paragraph.
        ''' </summary>
        <Category("Report Output"), DisplayName("Left"), Description("The Left offset of the Report Calendar in its Report Paragraph, in pixels.")>
        Public Property ActualLeft As Integer

        ''' <summary>
        ''' The top offset, in pixels, at which the calendar is placed in its paragraph.
        ''' </summary>
        <Category("Report Output"), DisplayName("Top"), Description("The Top offset of the Report Calendar in its Report Paragraph, in pixels.")>
        Public Property ActualTop As Integer

        ''' <summary>
        ''' Returns the Output Contents for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        Public Function ToOutput() As String

            Calendar = New WebControls.Calendar With {.ShowGridLines = mShowGridLines, .ShowTitle = mShowTitle,
                .ShowDayHeader = mShowDayHeader, .ShowNextPrevMonth = mShowNextPrevMonth}
            If mVisibleDate IsNot Nothing Then Calendar.VisibleDate = mVisibleDate.Value
            If mSelectedDate IsNot Nothing Then Calendar.SelectedDate = mSelectedDate.Value
            Using writer As New IO.StringWriter(), html As New System.Web.UI.HtmlTextWriter(writer)
                Calendar.RenderControl(html)
                mOutput = writer.ToString()
            End Using
            Return mOutput

        End Function

        ''' <summary>
        ''' Creates the Output Document Contents for the <see cref="ReportCalendaring">Report Calendar</see>.
        ''' </summary>
        Public Sub Build()

        End Sub

#End Region

#Region "Calendar Calendaring Properties Procedure"

        Private Sub SetTableItemStyle(e As System.Web.UI.WebControls.TableItemStyle, p As ReportTableItemStyle)

        End Sub

#End Region

#Region "Calendar Calendaring Font Properties Procedure"

        ''' <summary>
        ''' Here the first parameter is the Web Forms FontInfo and the second is the ReportFont.
        ''' SetReportFont takes the same two types in the opposite order. Callers must match the
        ''' types and not rely on the parameter names e and p.
        ''' </summary>
        Private Sub SetFontInfo(e As FontInfo, p As ReportFont)

        End Sub

        ''' <summary>
        ''' The parameter order is reversed from SetFontInfo: the ReportFont comes first and the
        ''' FontInfo second. Swapping the arguments at a call site will not compile, because the
        ''' types differ.
        ''' </summary>
        Private Sub SetReportFont(e As ReportFont, p As FontInfo)

        End Sub

#End Region

#Region "Calendar Calendaring Set Properties Procedure"

#Region "Set Report Calendar"

        ''' <summary>
        ''' Sets the <see cref="ReportCalendaring">Calendar</see> to the <see cref="Report">Report</see> source.
        ''' </summary>
        Overrides Sub SetReport(Owner As Report)

        End Sub

#End Region

#Region "Set Report Parent"

        ''' <summary>
        ''' Sets a Parent to the <see cref="ReportCalendaring">Calendar</see> from the <see cref="ReportBase">Report Base</see> source.
        ''' </summary>
        Overrides Sub SetParent(Parent As ReportBase)

        End Sub

#End Region

#Region "Set Report Item"

        ''' <summary>
        ''' Sets the <see cref="ReportCalendaring">Calendar</see> to the <see cref="ReportBase">Report Object</see> source.
        ''' </summary>
        ''' <param name="Owner"><see cref="Report">Report</see> source.</param>
        ''' <param name="Parent"><see cref="ReportBase">Report Base</see> source.</param>
        Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the <see cref="ReportCalendaring">Calendar</see> to the <see cref="ReportBase">Report Object</see> source.
        ''' </summary>
        ''' <param name="Owner"><see cref="Report">Report</see> source.</param>
        ''' <param name="contextItem">Object source.</param>
        ''' <param name="Parent"><see cref="ReportBase">Report Base</see> source.</param>
        Overrides Sub SetItem(Owner As Report, Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

#End Region
        ''' <summary>
        ''' Gets whether the Calendar's display rule is True; the calendar column (ReportTableColumnCalendar) overrides it
        ''' with its own rule and calls this one for the plain case.
        ''' </summary>
        Public Overridable Overloads Function RuleToBoolean() As Boolean
            Return Not Me.Hidden
        End Function

    End Class

#Region "Calendaring Properties Converter"
#Region "Report Calendar Properties Converter Class"

    ''' <summary>
    ''' This Class provides the Calendar Properties Converter for the <see cref="ReportCalendaring">Report Table</see>.
    ''' </summary>
    Public Class ReportCalendarPropertiesConverter

        Inherits ExpandableObjectConverter

#Region "ReportCalendar Properties Converter Constructor"

        ''' <summary>
        ''' Creates a new <see cref="ReportCalendarPropertiesConverter">Report Calendar Converter</see>.
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

#Region "ReportCalendar Properties Converter Can Convert Methods"

        ''' <summary>
        ''' Returns whether the <see cref="ReportCalendarPropertiesConverter">Converter</see> can convert from a <see cref="String">String</see> object to the expected <see cref="Type">type</see> for the <see cref="ReportCalendarPropertiesConverter">Converter</see>.
        ''' </summary>
        Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            ' ConvertFrom is not overridden in this class, so only the source types the inherited
            ' ExpandableObjectConverter converts are reported.
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        ''' <summary>
        ''' Returns whether the <see cref="ReportCalendarPropertiesConverter">Converter</see> can convert to a <see cref="String">String</see> object from the expected <see cref="Type">type</see> for the <see cref="ReportCalendarPropertiesConverter">Converter</see>.
        ''' </summary>
        Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            ' This answers True for every destination type, not only String. Any destination type
            ' asked for is therefore passed on to ConvertTo below.
            Return True
        End Function

#End Region

#Region "ReportCalendar Properties Converter Convert Methods"

        ''' <summary>
        ''' Converts to a <see cref="String">String</see> object for the <see cref="ReportCalendarPropertiesConverter">Converter</see>.
        ''' </summary>
        Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            Return Nothing
        End Function

#End Region

    End Class

#End Region

#Region "Report Calendar Table Type Editor"

    ''' <summary>
    ''' Provides a <see cref="ReportCalendarPropertiesConverter">Report Calendaring Properties Editor</see> for the <see cref="ReportCalendaring">Report Table</see>.
    ''' </summary>
    Public Class ReportCalendarTableEditor

        Inherits UITypeEditor

#Region "ReportCalendar Table Type Editor Constructor"

        ''' <summary>
        ''' Creates a new <see cref="ReportCalendarPropertiesConverter">Report Calendar Table Type Editor</see>.
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

#Region "ReportCalendar Table Type Editor Style Method"

        ''' <summary>
        ''' Returns the <see cref="UITypeEditorEditStyle">Edit Style</see> for the <see cref="ReportCalendarPropertiesConverter">Calendaring Properties Editor</see>.
        ''' </summary>
        Overrides Function GetEditStyle(context As ITypeDescriptorContext) As Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

#End Region

#Region "ReportCalendar Table Type Edit Value Method"

        ''' <summary>
        ''' Edits the Value for the <see cref="ReportCalendarPropertiesConverter">Calendaring Properties Editor</see>.
        ''' </summary>
        Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

#End Region

    End Class

#End Region
#End Region

End Namespace
