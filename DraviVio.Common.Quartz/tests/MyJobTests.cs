/*
 * Runs MyJob once through a real Quartz scheduler against log files the tests place in the logs
 * folder. The first test expects a log dated before today to be uploaded to the FTP folder,
 * removed and archived exactly once, while today's log stays. The second expects a failed upload
 * to leave the file in place and mail an error. Both read the job's transfer report with
 * Mail.With.
 */
using System;
using System.Collections.Specialized;
using System.IO;
using System.Threading.Tasks;
using DraviVio.Common.Logging.Tests;
using Quartz;
using Quartz.Impl;
using Xunit;

namespace DraviVio.Common.Quartz.Tests
{
    public class MyJobTests
    {
        const string Logs = "/tmp/backend/logs", Ftp = "/tmp/backend/ftp";

        // A log file of the service log's folder, of the day given.
        static string LogFile(DateTime day)
        {
            // A guid prefix keeps the name unique, and "service" plus the date follows the service
            // log's naming. The file's content names the file, so the uploaded copy can be
            // compared.
            var name = Guid.NewGuid().ToString("N") + "service" + day.ToString("yyyy-MM-dd") + ".log";
            File.WriteAllText(Path.Combine(Logs, name), "log of " + name);
            return name;
        }

        // The job as the WebSite's scheduler runs it: a trigger fires it, the scheduler waits for it.
        static async Task RunJob()
        {
            // A unique instance name makes each call build its own scheduler instead of reusing
            // one registered under the same name.
            var scheduler = await new StdSchedulerFactory(new NameValueCollection { { "quartz.scheduler.instanceName", Guid.NewGuid().ToString() } }).GetScheduler();
            var job = JobBuilder.Create<MyJob>().Build();
            await scheduler.ScheduleJob(job, TriggerBuilder.Create().StartNow().Build());
            // The loop below waits until the job, non-durable and with its single trigger spent,
            // is removed from the store.
            await scheduler.Start();
            while (await scheduler.CheckExists(job.Key)) await Task.Delay(100);
            // Passing true waits for any running job to finish.
            await scheduler.Shutdown(true);
        }

        [Fact]
        public async Task OlderLogsAreSentAndArchivedTodaysStays()
        {
            if (Directory.Exists(Path.Combine(Logs, "archive"))) Directory.Delete(Path.Combine(Logs, "archive"), true);  // the job makes its archive folder
            string old = LogFile(DateTime.Now.AddDays(-1)), today = LogFile(DateTime.Now);
            await RunJob();

            Assert.Equal("log of " + old, File.ReadAllText(Path.Combine(Ftp, old)));
            Assert.False(File.Exists(Path.Combine(Logs, old)));
            // The archive holds exactly one file named after the old log plus an extension.
            Assert.Single(Directory.GetFiles(Path.Combine(Logs, "archive"), old + ".*"));
            Assert.True(File.Exists(Path.Combine(Logs, today)));
            Assert.False(File.Exists(Path.Combine(Ftp, today)));
            // FTP status 226 means the data transfer completed.
            Assert.Contains("Upload File Complete, status code 226", Mail.With("transferring: " + Path.Combine(Logs, old)));
            // Today's file is removed here because the job leaves it in place.
            File.Delete(Path.Combine(Logs, today));
        }

        [Fact]
        public async Task AFailedUploadLeavesTheFileAndLogsTheError()
        {
            // Dated two days back, so the job treats it as older than today and tries to upload
            // it.
            string old = LogFile(DateTime.Now.AddDays(-2));
            Directory.CreateDirectory(Path.Combine(Ftp, old));  // the server cannot store a file under a folder's name
            await RunJob();

            Assert.True(File.Exists(Path.Combine(Logs, old)));
            Assert.Contains("Error in FtpFile", Mail.With("transferring: " + Path.Combine(Logs, old)));
            // The file is removed here because the job left it after the failed upload.
            File.Delete(Path.Combine(Logs, old));
        }
    }
}
