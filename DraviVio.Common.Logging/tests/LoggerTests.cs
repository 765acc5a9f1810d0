/*
 * Checks that each Logger call writes to its own target, either a dated file in the logs folder or
 * a mail the SMTP sink captures. It also checks that GetLogFilePath maps a target name to its
 * folder. Request has to run before the log calls, because the web log reads the signed-in account
 * from the session of HttpContext.Current. The finally block clears Current again. Flush runs
 * before any file is read, so that pending writes have reached disk.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Web;
using System.Web.Hosting;
using System.Web.SessionState;
using DraviVio.CommonEntities.Library;
using Xunit;

namespace DraviVio.Common.Logging.Tests
{
    public class LoggerTests
    {
        /// <summary>
        /// The folder the file assertions read, also given as the fake request's physical path.
        /// </summary>
        const string Logs = "/tmp/backend/logs";

        // A page's request in the WebSite, with the session a sign-in leaves (AccountManager's state).
        static void Request(BLAccount account)
        {
            // Application path "/", page Default.aspx, an empty query string, and page output sent
            // to a discarded StringWriter.
            var context = new HttpContext(new SimpleWorkerRequest("/", Logs, "Default.aspx", "", new StringWriter()));
            // A fresh session with a random id, a 20-minute timeout, cookie mode and in-process
            // state.
            SessionStateUtility.AddHttpSessionStateToContext(context, new HttpSessionStateContainer(Guid.NewGuid().ToString("N"),
                new SessionStateItemCollection(), new HttpStaticObjectsCollection(), 20, true, HttpCookieMode.UseCookies, SessionStateMode.InProc, false));
            // The session key AccountManager holds a dictionary whose "account" entry is the
            // account the web log reads.
            context.Session["AccountManager"] = new Dictionary<string, object> { { "account", account } };
            HttpContext.Current = context;
        }

        /// <summary>
        /// For "web", the path is Logs/web followed by today's date as yyyy-MM-dd and ".log".
        /// </summary>
        static string Today(string log) =>
            File.ReadAllText(Path.Combine(Logs, log + DateTime.Now.ToString("yyyy-MM-dd") + ".log"));

        [Fact]
        public void EachLogLandsInItsTarget()
        {
            // A unique id per run, so that Contains cannot match a line an earlier run wrote to
            // the same day's file.
            var id = Guid.NewGuid().ToString("N");
            Request(new BLAccount { OSSProvidedAccountNumber = "8155" + id, Person = new BLAccount.BLMember { FirstName = "Ann" } });
            try
            {
                Logger.WebLog("web " + id);
                Logger.ServiceLog("service " + id);
                Logger.IdTheftLog("Ann" + id, "Lee", "1 Main St", "Denver", "CO", "80202", "3035550100");
                Logger.QuartzLog("quartz " + id);
            }
            finally { HttpContext.Current = null; }
            NLog.LogManager.Flush();

            // A web line carries the message, then the person's first name, then the account
            // number, separated by pipes.
            Assert.Contains("|web " + id + "|Ann|8155" + id, Today("web"));
            Assert.Contains("|[Service],service " + id, Today("service"));
            Assert.Contains("|127.0.0.1|Ann" + id + "|Lee|1 Main St|Denver|CO|80202|3035550100", Today("idtheft"));
            // The idtheft call also sends a mail, which labels the last name.
            Assert.Contains("Last Name:  Lee", Mail.With("Ann" + id));
            // A quartz message goes out by mail with the subject "Log transfer" and the prefix
            // "[quartz],".
            Assert.Contains("Subject: Log transfer", Mail.With("[quartz],quartz " + id));
        }

        [Fact]
        public void GetLogFilePathGivesTheFolderOfANamedFileTarget()
        {
            Logger.ServiceLog("folder");
            NLog.LogManager.Flush();
            Assert.Equal(Logs, Logger.GetLogFilePath("serviceLogFile"));
            // An unknown target name throws a plain Exception whose message names that target.
            Assert.Equal("Could not find target named: nosuchLog", Assert.Throws<Exception>(() => Logger.GetLogFilePath("nosuchLog")).Message);
        }
    }
}
