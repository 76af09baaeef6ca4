' Builds ready-to-print Crystal Reports documents for one period and one database location, with
' one function per report. Each function follows the same path. It creates a typed report template
' and an AAPCOMPONENTS object from the stored period and location, then writes the company name,
' address, city/state/zip line and usually a period caption into named text objects. Next it binds
' the DataSet produced by a matching generator class and points the document at the printer chosen
' in the constructor. The period id, database location and printer name are the only shared state;
' they are fixed at construction and each function reads them without changing them. The hiring,
' promotion and termination functions also check whether their main table has rows, suppress every
' section when it is empty and can return Nothing at print time.
Imports log4net
Imports log4net.Config
Imports EVRAZO.FUNCTIONS

''' <summary>
''' Nothing is cached between calls: each report function builds its own AAPCOMPONENTS and
''' generator, so calling two reports on one instance builds the header components twice. None of
''' the functions declares a return type, so each returns Object, and callers must cast the result
''' to the report document they expect.
''' </summary>
Public Class AAP_REPORT

    ''' <summary>
    ''' initializes the logger
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' initializes variables
    ''' </summary>
    Private Period_ID As Integer

    ''' <summary>
    ''' This is used only in the constructor, to read the machine's default printer name from
    ''' PrinterSettings; no document is ever printed through it.
    ''' </summary>
    Dim prtdoc As New System.Drawing.Printing.PrintDocument()
    ''' <summary>
    ''' The constructor sets this, and every report function copies it into
    ''' PrintOptions.PrinterName. It holds either the default printer's name or an empty string when
    ''' the machine has no default printer.
    ''' </summary>
    Private PrinterName As String

    ''' <summary>
    ''' Like Period_ID, this is passed unchanged into every components and generator object, so all
    ''' reports from one instance read from the same location.
    ''' </summary>
    Private DBLocation As String

    ''' <summary>
    ''' constructors of variables
    ''' </summary>
    Sub New(PeriodId As Integer, DB_Location As String)

        ' Configure is called before the first log call so that log4net takes its settings from
        ' the application configuration; because it runs in every constructor, each new instance
        ' configures logging again.
        XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodId
        DBLocation = DB_Location
        ' PrinterSettings reports the literal text "<no default printer>" when Windows has no
        ' default printer. Mapping it to an empty string keeps that text out of
        ' PrintOptions.PrinterName later, so the report documents receive either a real printer
        ' name or nothing.
        If prtdoc.PrinterSettings.PrinterName = "<no default printer>" Then
            PrinterName = ""
        Else
            PrinterName = prtdoc.PrinterSettings.PrinterName
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds the employee report: it sets a four-field header with an "At:" caption and binds the
    ''' DataSet from ReportStep2.Generate_ReportStep2.
    ''' </summary>
    Function Report_Step2()

        log.Debug(">>")

        ' These header values come from AAPCOMPONENTS for the stored period and location; every
        ' report function except Report_Step11 builds one of these.
        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_Employee

        ' ReportObjects is looked up by object name, so "CompanyName" must match a text object in
        ' the template exactly. CType then treats that object as a TextObject so that its Text can
        ' be assigned.
        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        ' The city, state and zip are joined with ", " and " ". For example, city "X", state "Y"
        ' and zip "Z" give "X, Y Z". If all three are empty, the object still shows the comma and
        ' the two spaces.
        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        ' This report is dated at a single point, so only the year end is shown, after "At:" and
        ' two spaces. The "Through" style captions used elsewhere need both the start and the end.
        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step2 As New ReportStep2(Period_ID, DBLocation)

        ' The header text is written before SetDataSource in every function here, so the template
        ' and its header are ready before data is attached. The generator's result is passed in
        ' directly, without checking whether it holds any rows.
        myReportDocument.SetDataSource(R_Step2.Generate_ReportStep2)
        ' An empty PrinterName here means the constructor found no default printer.
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        ' The document is returned as Object because the function has no declared type; the caller
        ' decides whether to preview, export or print it.
        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the executive summary. The template repeats the header block, so both the plain and
    ''' the "1"-suffixed text objects are filled, and each copy carries a "For the Period" caption
    ''' spanning the start and end of the year.
    ''' </summary>
    Public Function Report_ExecutiveSummary()
        log.Debug(">>")

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_ExecutiveSummary

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        ' The caption reads "For the Period: " followed by the start, " Through " and the end,
        ' taken as text straight from AAPCOMPONENTS with no date formatting applied here.
        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            "For the Period: " & aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        ' The "1"-suffixed objects are a second header inside the same template. They receive
        ' exactly the same values as the first set, so a change to one set must be repeated on the
        ' other or the two headers will differ.
        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName1"),
                       CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress1"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ1"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE1"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            "For the Period: " & aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded


        ' The generator is built from the same period and location as the header, so the header
        ' and the data describe the same period.
        Dim R_ExecutiveSumm As New ReportExecutiveSummary(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_ExecutiveSumm.Generate_ReportReportExecutiveSummary)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This follows the same header logic as Report_ExecutiveSummary, including the duplicated
    ''' "1"-suffixed header, but uses the most-favored template and data.
    ''' </summary>
    Public Function Report_ExecutiveSummary_MostFavored()
        log.Debug(">>")

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_ExecutiveSummary_MostFavored

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            "For the Period: " & aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName1"),
                       CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress1"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ1"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE1"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            "For the Period: " & aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        ' The same ReportExecutiveSummary class is used as in the plain summary; only the Generate
        ' method called below differs, which selects the most-favored data.
        Dim R_ExecutiveSumm As New ReportExecutiveSummary(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_ExecutiveSumm.Generate_ReportReportExecutiveSummary_MostFavored)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the job group report: a four-field header with an "At:" caption, bound to the DataSet
    ''' from ReportStep3.
    ''' </summary>
    Function Report_Step3()

        log.Debug(">>")

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_JobGroup

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step3 As New ReportStep3(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step3.Generate_ReportStep3)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the census data report from the ReportStep4 data, with the standard header and an
    ''' "At:" caption.
    ''' </summary>
    Function Report_Step4()

        log.Debug(">>")

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_Censusdata

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step4 As New ReportStep4(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step4.Generate_ReportStep4)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Uses the same ReportStep4 data as Report_Step4 but binds it to the weighted percentage
    ''' template. It also fills a census source text object.
    ''' </summary>
    Function Report_WeightedPercentage()

        log.Debug(">>")

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_WeightedPercentage

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        ' This text object exists only on this template. Its value is read from
        ' AAPCOMPONENTS.Census_Source_Data and set before the data is bound.
        CType(myReportDocument.ReportDefinition.ReportObjects("CensusSource"),
                                 CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.Census_Source_Data

        ' A new ReportStep4 is built here instead of reusing one from Report_Step4, so each of the
        ' two reports generates its DataSet separately.
        Dim R_Step4 As New ReportStep4(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step4.Generate_ReportStep4)


        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the availability report from ReportStep5_1. The template is created before the
    ''' components object, which only changes construction order, not the result.
    ''' </summary>
    Function Report1_Step5()

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Avl

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step5_1 As New ReportStep5_1(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step5_1.Generate_ReportStep5_1)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument
    End Function

    ''' <summary>
    ''' Builds the availability-excluding-white report from ReportStep5_2, with the same header and
    ''' "At:" caption as the other point-in-time reports.
    ''' </summary>
    Function Report2_Step5()

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Report_Availability_Excluding_White

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step5_2 As New ReportStep5_2(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step5_2.Generate_ReportStep5_2)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the prior year analysis from ReportStep6 with a caption spanning the start and end of
    ''' the year.
    ''' </summary>
    Function Report_Step6()

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Prior_Year_Analysis

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        ' The caption has no "For the Period:" prefix and uses a lowercase " through ", unlike the
        ' " Through " used in the Step7 to Step9 reports.
        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " through " & aapcom.CompanyLastAAPYearEnded


        Dim R_Step6 As New ReportStep6(Period_ID, DBLocation)
        myReportDocument.SetDataSource(R_Step6.Generate_ReportStep6)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the hiring impact analysis. When isPrintTime is True and the hiring table has no
    ''' rows, it returns Nothing so that the caller can skip the page; otherwise it returns a
    ''' document that is blank when there is no data.
    ''' </summary>
    Function Report_Step7(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_hiring_Report

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step7 As New ReportStep7(Period_ID, DBLocation)

        ' The DataSet is kept in a local variable because it is used twice: first to test for
        ' rows, then as the data source.
        Dim ds As DataSet = R_Step7.Generate_ReportStep7()

        ' The table name must match a table in the generator's DataSet. DataTableCollection
        ' returns Nothing for an unknown name, and reading Rows from Nothing then throws. The
        ' condition is true only when the count is zero.
        If ds.Tables("HiringAnalysisStep7").Rows.Count <= 0 Then

            ' Every section of the template is suppressed, with indexes running from 0 to Count -
            ' 1. This way an empty result shows a blank document instead of headers over empty
            ' columns.
            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                ' Any exception raised while suppressing one section is caught and discarded, so
                ' the loop still continues to the remaining sections.
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            ' At print time, the suppressed document is dropped and Nothing is returned, so
            ' callers that print must test for Nothing before using the result.
            If isPrintTime Then
                Return Nothing
            End If
        End If

        ' This line is reached when the table has rows, or when it is empty and isPrintTime is
        ' False. In that second case the empty DataSet is still bound, and the suppressed document
        ' is returned for display.
        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the racial-groups version of the Step7 hiring analysis, with the same empty-table
    ''' and isPrintTime handling. It writes no "&gt;&gt;" or "&lt;&lt;" log entries.
    ''' </summary>
    Function Report_Step7_RacialGroups(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New AdversImpactAnalyzer_Hiring_RacialGroups

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        ' The racial-groups data comes from Step7_RacialGroups instead of ReportStep7.
        Dim R_Step7 As New Step7_RacialGroups(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step7.Generate_ReportStep7_RacialGroups()

        ' The racial-groups generator's table is "HiringAnalysisStep1_RacialGroups", not
        ' "HiringAnalysisStep7", so the emptiness test reads a different table name from the
        ' non-racial version.
        If ds.Tables("HiringAnalysisStep1_RacialGroups").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored version of the Step7 hiring analysis, with the same header caption
    ''' and empty-data handling.
    ''' </summary>
    Function Report_Step7_MostFavored(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_hiring_ReportMostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        ' ReportStep7 is the same class used by Report_Step7; only the Generate method called
        ' below differs, and it returns a DataSet checked against the same "HiringAnalysisStep7"
        ' table.
        Dim R_Step7 As New ReportStep7(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step7.Generate_ReportStep7_MostFavored()

        If ds.Tables("HiringAnalysisStep7").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If
        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored racial-groups version of the Step7 hiring analysis. It writes no
    ''' debug log entries and returns Nothing at print time when its table is empty.
    ''' </summary>
    Function Report_Step7_RacialGroups_MostFavored(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New AdversImpactAnalyzer_Hiring_RacialGroupsMostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        ' It shares Step7_RacialGroups with Report_Step7_RacialGroups and tests the same
        ' "HiringAnalysisStep1_RacialGroups" table.
        Dim R_Step7 As New Step7_RacialGroups(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step7.Generate_ReportStep7_RacialGroups_MostFavored()

        If ds.Tables("HiringAnalysisStep1_RacialGroups").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If
        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the promotion impact analysis from ReportStep8, using the same empty-table
    ''' suppression and isPrintTime return rule as the Step7 reports.
    ''' </summary>
    Function Report_Step8(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step8 As New ReportStep8(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step8.Generate_ReportStep8()

        ' The promotion data is tested on "HiringPromotionStep8"; Report_Step85 and its
        ' most-favored version test the same table name.
        If ds.Tables("HiringPromotionStep8").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the racial-groups promotion analysis. It writes no debug log entries, and it returns
    ''' Nothing at print time when "PromotionAnalysisStep3_RacialGroups" is empty.
    ''' </summary>
    Function Report_Step8_RacialGroups(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion_RacialGroups

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        ' The data comes from Step8_RacialGroup, whose Generate method returns the DataSet tested
        ' below.
        Dim R_Step8 As New Step8_RacialGroup(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step8.Generate_ReportStep8_RacialGroups()

        If ds.Tables("PromotionAnalysisStep3_RacialGroups").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored promotion analysis. It uses ReportStep8 and tests the same
    ''' "HiringPromotionStep8" table as Report_Step8.
    ''' </summary>
    Function Report_Step8_MostFavored(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion_MostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step8 As New ReportStep8(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step8.Generate_ReportStep8_MostFavored()

        If ds.Tables("HiringPromotionStep8").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored racial-groups promotion analysis from Step8_RacialGroup. It has the
    ''' same suppression and Nothing-at-print-time rule and no debug log entries.
    ''' </summary>
    Function Report_Step8_RacialGroups_MostFavored(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion_RacialGroups_MostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step8 As New Step8_RacialGroup(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step8.Generate_ReportStep8_RacialGroups_MostFavored()

        If ds.Tables("PromotionAnalysisStep3_RacialGroups").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the Step85 promotion analysis from ReportStep85 with its own template, applying the
    ''' same empty-data handling as Report_Step8.
    ''' </summary>
    Function Report_Step85(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion85

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step85 As New ReportStep85(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step85.Generate_ReportStep85()

        ' The generator for Step85 is expected to name its table "HiringPromotionStep8", the same
        ' name used by ReportStep8, so the row test matches that name rather than one containing
        ' "85".
        If ds.Tables("HiringPromotionStep8").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the racial-groups version of the Step85 analysis, built from Step85_RacialGroup and
    ''' tested on "PromotionAnalysisStep3_RacialGroups". It writes no debug log entries.
    ''' </summary>
    Function Report_Step85_RacialGroups(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion85_RacialGroups

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step85 As New Step85_RacialGroup(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step85.Generate_ReportStep85_RacialGroups()

        If ds.Tables("PromotionAnalysisStep3_RacialGroups").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored Step85 promotion analysis from ReportStep85, tested on
    ''' "HiringPromotionStep8".
    ''' </summary>
    Function Report_Step85_MostFavored(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion85_MostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step85 As New ReportStep85(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step85.Generate_ReportStep85_MostFavored()

        If ds.Tables("HiringPromotionStep8").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored racial-groups Step85 analysis from Step85_RacialGroup, tested on
    ''' "PromotionAnalysisStep3_RacialGroups". It writes no log entries.
    ''' </summary>
    Function Report_Step85_RacialGroups_MostFavored(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New Crpt_Impact_Analysis_Promotion85_RacialGroups_MostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step85 As New Step85_RacialGroup(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step85.Generate_ReportStep85_RacialGroups_MostFavored()

        If ds.Tables("PromotionAnalysisStep3_RacialGroups").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the termination impact analysis from ReportStep9. Suppression and the
    ''' Nothing-at-print-time return depend on whether "TerminationStep9" has rows.
    ''' </summary>
    Function Report_Step9(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_Termination

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step9 As New ReportStep9(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step9.Generate_ReportStep9()

        If ds.Tables("TerminationStep9").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored termination analysis. It uses ReportStep9 and tests the same
    ''' "TerminationStep9" table.
    ''' </summary>
    Function Report_Step9_MostFavored(ByVal isPrintTime As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Impact_Analysis_Termination_MostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step9 As New ReportStep9(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step9.Generate_ReportStep9_MostFavored()

        If ds.Tables("TerminationStep9").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the racial-groups termination analysis from Step9_RacialGroup. Its emptiness test
    ''' reads "TerminationStep9_RacialGroup", and it writes no debug log entries.
    ''' </summary>
    Function Report_Step9_RacialGroups(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New Crpt_Impact_Analysis_Termination_RacialGroups

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step9 As New Step9_RacialGroup(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step9.Generate_ReportStep9_RacialGroup()

        If ds.Tables("TerminationStep9_RacialGroup").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' This is the most-favored racial-groups termination analysis. It calls a different Generate
    ''' method on Step9_RacialGroup but tests the same "TerminationStep9_RacialGroup" table.
    ''' </summary>
    Function Report_Step9_RacialGroups_MostFavored(ByVal isPrintTime As Boolean)

        Dim myReportDocument As New Crpt_Impact_Analysis_Termination_RacialGroups_MostFavored

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyLastAAPYearstart & " Through " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step9 As New Step9_RacialGroup(Period_ID, DBLocation)

        Dim ds As DataSet = R_Step9.Generate_ReportStep9_RacialGroup_MostFavored()

        If ds.Tables("TerminationStep9_RacialGroup").Rows.Count <= 0 Then

            For Index As Integer = 0 To myReportDocument.ReportDefinition.Sections.Count - 1
                Try
                    myReportDocument.ReportDefinition.Sections(Index).SectionFormat.EnableSuppress = True
                Catch ex As Exception

                End Try
            Next

            If isPrintTime Then
                Return Nothing
            End If

        End If

        myReportDocument.SetDataSource(ds)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the action-oriented plan from ReportStep10. Only the company name, address and
    ''' city/state/zip are set, with no period caption.
    ''' </summary>
    Function Report_Step10()

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Action_Oriented_Plan

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        Dim R_Step10 As New ReportStep10(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step10.Generate_ReportStep10)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the table of contents from ReportStep11. It is the only function here that sets no
    ''' header text objects and builds no AAPCOMPONENTS.
    ''' </summary>
    Function Report_Step11()

        log.Debug(">>")

        Dim myReportDocument As New CRept_TableContents

        Dim R_Step11 As New ReportStep11(Period_ID, DBLocation)
        myReportDocument.SetDataSource(R_Step11.Generate_ReportStep11)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the job group listing from ReportStep12, with the standard header and an "At:"
    ''' caption for the year end.
    ''' </summary>
    Function Report_Step12()

        log.Debug("<<")

        Dim myReportDocument As New Crpt_JobGroupListing

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        Dim R_Step12 As New ReportStep12(Period_ID, DBLocation)
        myReportDocument.SetDataSource(R_Step12.Generate_ReportStep12)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the protected veterans benchmark analysis. hasdata is passed ByRef and handed
    ''' straight to Generate_ReportStep13, so whatever that generator stores in it reaches the
    ''' caller through this argument.
    ''' </summary>
    Function Report_Step13(ByRef hasdata As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_Protecte_Veterans_BenchmarkAnalysis

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        Dim R_Step13 As New ReportStep13(Period_ID, DBLocation)

        ' hasdata is passed through rather than tested here, so the document is returned whether
        ' or not data was found; deciding what to do with an empty result is left to the caller.
        myReportDocument.SetDataSource(R_Step13.Generate_ReportStep13(hasdata))
        myReportDocument.PrintOptions.PrinterName = PrinterName

        ' Refresh is called after the data source and printer are set. It is used only by the
        ' Step13 and Step14 reports.
        myReportDocument.Refresh()

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the disabled individuals utilization analysis, with the same ByRef hasdata
    ''' pass-through and Refresh call as Report_Step13 and no period caption.
    ''' </summary>
    Function Report_Step14(ByRef hasdata As Boolean)

        log.Debug(">>")

        Dim myReportDocument As New Crpt_DisabledIndividualsDataCollectionMetricUtilizationAnalysis

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        Dim R_Step14 As New ReportStep14(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step14.Generate_ReportStep14(hasdata))
        myReportDocument.PrintOptions.PrinterName = PrinterName

        myReportDocument.Refresh()

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the workflow pie report with the standard header and "At:" caption, bound to the
    ''' DataSet from Report_WorkFlow_Pie.
    ''' </summary>
    Function Report_WorkFlow_Analysis_Pie()

        log.Debug(">>")

        ' The generator is created before the template and the header components. Its Generate
        ' method is called only at SetDataSource, after the header is filled.
        Dim rept_pie As New Report_WorkFlow_Pie(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_WorkFlow_Analysis_Pie

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        myReportDocument.SetDataSource(rept_pie.Generate_ReportWorkFlowPie)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the availability analysis by job group, taking its DataSet from
    ''' ReportJobGroupAnalysis.Generate_ReportJobGroupAnalysis.
    ''' </summary>
    Function Report_JobGroupAnalysis()

        log.Debug(">>")

        Dim myRept_JobGroupAnalysis As ReportJobGroupAnalysis

        myRept_JobGroupAnalysis = New ReportJobGroupAnalysis(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_Avl_Analysis

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        myReportDocument.SetDataSource(myRept_JobGroupAnalysis.Generate_ReportJobGroupAnalysis())

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the department-level action-oriented plan from ReportStep10_1. Like Report_Step10, it
    ''' sets only the three address-related header fields.
    ''' </summary>
    Function Report_Step10_1()

        log.Debug(">>")

        Dim myReportDocument As New Crpt_AOP_Dept_Plan

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        Dim R_Step10_1 As New ReportStep10_1(Period_ID, DBLocation)

        myReportDocument.SetDataSource(R_Step10_1.Generate_ReportStep10_1)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the internal feeder pool analysis, binding the DataSet from
    ''' ReportInternalFeederPoolAnalysis under the standard header with an "At:" caption.
    ''' </summary>
    Function Report_Internal_Feeder_Pool_Analysis()
        log.Debug(">>")

        Dim report_internal As New ReportInternalFeederPoolAnalysis(Period_ID, DBLocation)

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_InternalFeederPoolAnalysis

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        myReportDocument.SetDataSource(report_internal.GenerateInternalFeederPoolAnalysis)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the availability and utilization summary from
    ''' ReportAvailabilityandUtilizationSummery, with the standard header and "At:" caption.
    ''' </summary>
    Function Report_Avaliability_Utilization_Summery()
        log.Debug(">>")

        Dim report_utilization As New ReportAvailabilityandUtilizationSummery(Period_ID, DBLocation)

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_Availability_Utilization_Summery

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        myReportDocument.SetDataSource(report_utilization.GenerateAvailabilityandUtilization)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the placement goals summary from ReportPlacementGoalsSummary, with the standard
    ''' header and "At:" caption.
    ''' </summary>
    Function Report_PlacementGoalsSummary()
        log.Debug(">>")

        Dim rept_PlacementGoalsSummary As New ReportPlacementGoalsSummary(Period_ID, DBLocation)

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_PlacementGoalsSummary

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        myReportDocument.SetDataSource(rept_PlacementGoalsSummary.GeneratePlacementGoalsSummary)
        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the management planning report from Report_ManagementPlanning, with the standard
    ''' header and "At:" caption.
    ''' </summary>
    Function Management_Planning_Report()

        log.Debug(">>")

        Dim rept_mp As New Report_ManagementPlanning(Period_ID, DBLocation)

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_ManagementPlanning

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        myReportDocument.SetDataSource(rept_mp.Generate_ReportManagementPlanning)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function
    ''' <summary>
    ''' Builds the workflow comparison bar report from Report_WorkFlow_Bar with the standard header
    ''' and an "At:" caption.
    ''' </summary>
    Function Report_WorkFlow_Analysis_Bar()

        log.Debug(">>")

        Dim rept_bar As New Report_WorkFlow_Bar(Period_ID, DBLocation)

        Dim myReportDocument As New Crpt_WorkFlow_Comp_Bar

        Dim aapcom As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim aap_rep As New AAP_REPORT(Period_ID, DBLocation)

        Dim ds As New DataSet

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyName

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aapcom.CompanyAddress

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aapcom.CompanyCity & ", " & aapcom.CompanyState & " " & aapcom.Companyzip

        CType(myReportDocument.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aapcom.CompanyLastAAPYearEnded

        ' Only the generator's DataSet is bound here, after the header fields have been set.
        myReportDocument.SetDataSource(rept_bar.Generate_ReportWorkFlowBar)

        myReportDocument.PrintOptions.PrinterName = PrinterName

        log.Debug("<<")

        Return myReportDocument

    End Function

    ''' <summary>
    ''' Builds the workforce analysis, which adds a footnote text object and is the only report here
    ''' that sets paper orientation and size explicitly.
    ''' </summary>
    Function Report_WorkForce_Analysis()
        log.Debug(">>")

        Dim rpt_WF_Analysis As New Crpt_WorkForce_Analysis
        ' AAP_Functions is built from the same period and location as the components object and is
        ' used here only to supply the footnote text.
        Dim aap_func As New FUNCTIONS.AAP_Functions(Period_ID, DBLocation)

        Dim aap_obj As New AAPCOMPONENTS(Period_ID, DBLocation)

        Dim ds As New DataSet

        CType(rpt_WF_Analysis.ReportDefinition.ReportObjects("CompanyName"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aap_obj.CompanyName

        CType(rpt_WF_Analysis.ReportDefinition.ReportObjects("CompanyAddress"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aap_obj.CompanyAddress

        CType(rpt_WF_Analysis.ReportDefinition.ReportObjects("CompanyCSZ"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text =
            aap_obj.CompanyCity & ", " & aap_obj.CompanyState & " " & aap_obj.Companyzip

        CType(rpt_WF_Analysis.ReportDefinition.ReportObjects("CompanyLAYE"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = "At:  " & aap_obj.CompanyLastAAPYearEnded

        ' The footnote text comes from AAP_Functions.Get_WorkFootnote and is written into
        ' "txtWorkFootnote", a text object this template must contain.
        CType(rpt_WF_Analysis.ReportDefinition.ReportObjects("txtWorkFootnote"),
              CrystalDecisions.CrystalReports.Engine.TextObject).Text = aap_func.Get_WorkFootnote()


        Dim report_WF As New ReportWorkForceAnalysis(Period_ID, DBLocation)

        rpt_WF_Analysis.SetDataSource(report_WF.Generate_ReportWorkForceAnalysis)

        rpt_WF_Analysis.PrintOptions.PrinterName = PrinterName

        ' Landscape letter paper is set after the printer name; the other reports here leave
        ' orientation and paper size as their templates define them.
        rpt_WF_Analysis.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
        rpt_WF_Analysis.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter

        log.Debug("<<")

        Return rpt_WF_Analysis

    End Function

End Class
