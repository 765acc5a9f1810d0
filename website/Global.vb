Imports System.Configuration
Imports System.Web

''' <summary>
''' The web site's start: DraviVio.WebSite.Library's managers and handlers read their settings from Application state.
''' </summary>
Public Class [Global]
    Inherits HttpApplication

    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        For Each key As String In ConfigurationManager.AppSettings.AllKeys
            Application(key) = ConfigurationManager.AppSettings(key)
        Next
        Application("Receivers") = ConfigurationManager.GetSection("Receivers")
        ' The security questions offered are read as a list.
        Application("MYACCOUNT_GENERALQUESTIONLIST") = New List(Of String)(CStr(Application("MYACCOUNT_GENERALQUESTIONLIST")).Split("|"c))
        DraviVio.WebSite.Library.Common.RegisterChannels()
        ' MyJob (DraviVio.Common.Quartz) sends the older log files by FTP on the schedule of QUARTZ_SCHEDULE (a cron expression).
        Dim scheduler As Quartz.IScheduler = New Quartz.Impl.StdSchedulerFactory().GetScheduler().Result
        scheduler.ScheduleJob(Quartz.JobBuilder.Create(Of DraviVio.Common.Quartz.MyJob)().Build(), Quartz.TriggerBuilder.Create().WithSchedule(Quartz.CronScheduleBuilder.CronSchedule(CStr(Application("QUARTZ_SCHEDULE")))).Build()).Wait()
        scheduler.Start().Wait()
    End Sub
End Class
