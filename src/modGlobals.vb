' The values the rest of the inventory system set before it opened a report form, and the start
' that sets them here from App.config.
Module modGlobals

    Public sComponentPath As String = ""
    Public sMenudesc As String = ""
    Public sCompName As String = ""
    Public scompnameprint As String = ""
    Public sUserId As String = ""
    Public sAccess As String = ""
    Public sBranCode As String = ""
    Public mdatefm As Date = Today
    Public mdateto As Date = Today
    Public dtbranches As DataTable
    Public dsnCompType As String = ""
    Public dsnCompStr As String = ""
    Public sYearTag As String = ""
    Public sReportLimitDays As Integer = 0
    Public sDTDefaultFMT As String = "dd/MMM/yyyy"
    Public sDtQuery As String = "yyyy-MM-dd"
    Public sbranlist As String = ""

    Public Sub Main()
        ' The settings and the branch table are loaded before the form is built, the same order
        ' that the tests' OpenForm follows.
        LoadSettings()
        Application.Run(New ICNegaStck)
    End Sub

    Public Sub LoadSettings()
        With System.Configuration.ConfigurationManager.AppSettings
            sComponentPath = Application.StartupPath
            dsnCompType = .Item("dsnCompType")
            dsnCompStr = .Item("dsnCompStr")
            sUserId = .Item("sUserId")
            sAccess = .Item("sAccess")
            sBranCode = .Item("sBranCode")
            sMenudesc = .Item("sMenudesc")
            sCompName = .Item("sCompName")
            scompnameprint = .Item("scompnameprint")
            ' Appending "" turns a missing key into an empty string, so table names built as
            ' "icitems" & sYearTag stay plain; every other key here stays Nothing when it is
            ' missing.
            sYearTag = .Item("sYearTag") & ""
            ' Val gives 0 for a missing or non-numeric value.
            sReportLimitDays = Val(.Item("sReportLimitDays"))
        End With
        ' The branch list is read once, at start; a connection failure throws here, before any
        ' window opens.
        dtbranches = getdata(dsnCompType, dsnCompStr, "select brancode,brandesc from branch order by brancode")
    End Sub
End Module
