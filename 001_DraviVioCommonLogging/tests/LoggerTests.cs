using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using System.Web;
using System.Web.Hosting;
using System.Web.SessionState;
using DraviVio.CommonEntities.Library;
using Xunit;

namespace DraviVio.Common.Logging.Tests
{
    public class LoggerTests
    {
        const string Logs = "/tmp/backend/logs", Mail = "/tmp/backend/mail";

        // A page's request in the WebSite, with the session a sign-in leaves (AccountManager's state).
        static void Request(BLAccount account)
        {
            var context = new HttpContext(new SimpleWorkerRequest("/", Logs, "Default.aspx", "", new StringWriter()));
            SessionStateUtility.AddHttpSessionStateToContext(context, new HttpSessionStateContainer(Guid.NewGuid().ToString("N"),
                new SessionStateItemCollection(), new HttpStaticObjectsCollection(), 20, true, HttpCookieMode.UseCookies, SessionStateMode.InProc, false));
            context.Session["AccountManager"] = new Dictionary<string, object> { { "account", account } };
            HttpContext.Current = context;
        }

        static string Today(string log) =>
            File.ReadAllText(Path.Combine(Logs, log + DateTime.Now.ToString("yyyy-MM-dd") + ".log"));

        static string MailWith(string text)
        {
            for (int i = 0; i < 50; i++, Thread.Sleep(100))
            {
                var found = Directory.GetFiles(Mail).Select(File.ReadAllText).FirstOrDefault(m => m.Contains(text));
                if (found != null) return found;
            }
            return null;
        }

        [Fact]
        public void EachLogLandsInItsTarget()
        {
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

            Assert.Contains("|web " + id + "|Ann|8155" + id, Today("web"));
            Assert.Contains("|[Service],service " + id, Today("service"));
            Assert.Contains("|Ann" + id + "|Lee|1 Main St|Denver|CO|80202|3035550100", Today("idtheft"));
            Assert.Contains("Last Name:  Lee", MailWith("Ann" + id));
            Assert.Contains("Subject: Log transfer", MailWith("[quartz],quartz " + id));
        }

        [Fact]
        public void GetLogFilePathGivesTheFolderOfANamedFileTarget()
        {
            Logger.ServiceLog("folder");
            Assert.Equal(Logs, Logger.GetLogFilePath("serviceLogFile"));
            Assert.Equal("Could not find target named: nosuchLog", Assert.Throws<Exception>(() => Logger.GetLogFilePath("nosuchLog")).Message);
        }
    }
}
