/*
 * Static wrappers send messages to five NLog loggers, each looked up by name once when the class
 * is first used. Each write sits inside a try block, so a failure while logging goes only to debug
 * output and never reaches the caller. WebLog adds account details from AccountManager to each
 * event. The seven-argument IdTheftLog reads the client address from the current HTTP request,
 * then writes a structured event and a formatted email text to two separate loggers.
 * GetLogFilePath works out the directory of a named file target from the active NLog configuration
 * and throws when any step fails.
 */
using System;
using System.IO;
using System.Web;
using DraviVio.WebSite.Library;
using NLog;
using NLog.Config;
using NLog.Targets;
using NLog.Targets.Wrappers;

namespace DraviVio.Common.Logging
{
    public class Logger
    {
        /// <summary>
        /// The NLog configuration rules, not these fields, decide which targets each named logger
        /// writes to.
        /// </summary>
        static NLog.Logger webLogger = NLog.LogManager.GetLogger("webLog");
        static NLog.Logger serviceLogger = NLog.LogManager.GetLogger("serviceLog");
        static NLog.Logger idTheftLogger = NLog.LogManager.GetLogger("idTheftLog");
        static NLog.Logger idTheftEmailLogger = NLog.LogManager.GetLogger("idTheftEmailLog");
		static NLog.Logger quartzEmailLogger = NLog.LogManager.GetLogger("quartzEmailLog");

        /// <summary>
        /// Takes a target name, not a logger name, and returns only the directory of the rendered
        /// file name. It throws when there is no configuration or named target, the name is
        /// unknown, the target is not a file target, or the directory does not exist.
        /// </summary>
        public static string GetLogFilePath(string targetName)
        {
            string retVal = null;

            if (LogManager.Configuration != null && LogManager.Configuration.ConfiguredNamedTargets.Count != 0)
            {
                Target target = LogManager.Configuration.FindTargetByName(targetName);
                if (target == null)
                {
                    throw new Exception("Could not find target named: " + targetName);
                }

                FileTarget fileTarget = null;
                // Only one level of wrapping is removed. If the wrapped target is not itself a
                // FileTarget, fileTarget stays null and the exception below is thrown.
                WrapperTargetBase wrapperTarget = target as WrapperTargetBase;

                // Unwrap the target if necessary.
                if (wrapperTarget == null)
                {
                    fileTarget = target as FileTarget;
                }
                else
                {
                    fileTarget = wrapperTarget.WrappedTarget as FileTarget;
                }

                if (fileTarget == null)
                {
                    throw new Exception("Could not get a FileTarget from " + target.GetType());
                }

                // The timestamp must be set for the file name to render with the current date
                var logEvent = new LogEventInfo { TimeStamp = DateTime.Now };
                retVal = fileTarget.FileName.Render(logEvent);
            }
            else
            {
                throw new Exception("LogManager contains no Configuration or there are no named targets");
            }

            // For example, a rendered path of C:\logs\web.log gives C:\logs, which must already
            // exist on disk.
            string dir = Path.GetDirectoryName(retVal);
            if (!Directory.Exists(dir))
            {
                throw new Exception("Directory " + dir + " does not exist");
            }
            return dir;
        }


        /// <summary>
        /// Log info for a service (web service, wcf)
        /// </summary>
        /// <param name="message">The message to log</param>
        public static void ServiceLog(string message)
        {
            // Produces "[Service],message", a comma-separated prefix and text.
            string entry = string.Format("{0},{1}", "[Service]", message);

            try
            {
                serviceLogger.Log(LogLevel.Info, entry);
            }
            catch (Exception ex)
            {
                //nothing we can really do here.. log might be missing
                System.Diagnostics.Debug.WriteLine("Log error: " + ex.Message);
            }
        } 

        /// <summary>
        /// Log web messages
        /// </summary>
        /// <param name="message">The message to log</param>
        public static void WebLog(string message)
        {
            // These default to empty so both event properties are always set, even when there is
            // no account or person.
            string strAccountNumber = string.Empty;
            string strFirstName = string.Empty;

            // This lookup runs outside the try block, so any exception it raises reaches the
            // caller.
            var account = AccountManager.Instance().GetAccount();
            if (account != null)
            {
                strAccountNumber = account.OSSProvidedAccountNumber;
                var member = account.Person;
                if(member != null)
                {
                    strFirstName = member.FirstName;
                }
            }
            try
            {
                // The event is written through webLogger. Layouts can read the two properties
                // below by name, and accountname holds the first name.
                var ev = new LogEventInfo(LogLevel.Info, "", message);
                ev.Properties["accountname"] = strFirstName;
                ev.Properties["accountnumber"] = strAccountNumber;
                webLogger.Log(ev);
            }
            catch (Exception ex)
            {
                //nothing we can really do here.. log might be missing
                System.Diagnostics.Debug.WriteLine("Log error: " + ex.Message);
            }
        }       
		
		/// <summary>
        /// Log generic Id theft messages
        /// </summary>
        /// <param name="message">The message to log</param>
        public static void IdTheftLog(string message)
        {
            // Produces "[idtheft]:,message". Unlike the other prefixes, this one has a colon
            // before the comma.
            string entry = string.Format("{0}:,{1}", "[idtheft]", message);

            try
            {
                idTheftLogger.Log(LogLevel.Info, entry);
            }
            catch (Exception ex)
            {
                //nothing we can really do here.. log might be missing
                System.Diagnostics.Debug.WriteLine("Log error: " + ex.Message);
            }
        }

        /// <summary>
        /// Log Id theft specific messages
        /// </summary>
        /// <param name="FirstNameValue">First name</param>
        /// <param name="LastNameValue">Last name</param>
        /// <param name="AddressValue">Address</param>
        /// <param name="CityValue">City</param>
        /// <param name="StateValue">State</param>
        /// <param name="ZipValue">Zip code</param>
        /// <param name="PhoneNumberValue">Phone number</param>
        public static void IdTheftLog(string FirstNameValue, string LastNameValue, string AddressValue, string CityValue, string StateValue, string ZipValue, string PhoneNumberValue)
        {
            DateTime dateTimeToLog = DateTime.Now;
            // This runs outside the try block. With no current HTTP request, HttpContext.Current
            // is null and the caller gets a NullReferenceException.
            string ipAddress = HttpContext.Current.Request.ServerVariables["REMOTE_ADDR"];

            // A line-per-field text with short date and time, used only for the email logger
            // below.
            string emailMessage = string.Format("Date: {0}\nTime: {1}\nIP Address: {2}\n\nFirst Name: {3}\nLast Name:  {4}\nAddress:    {5}\nCity:       {6}\nState:      {7}\nZip:        {8}\nPhone:      {9}",
                        dateTimeToLog.ToShortDateString(), dateTimeToLog.ToShortTimeString(),
                        ipAddress, FirstNameValue, LastNameValue, AddressValue,
                        CityValue, StateValue, ZipValue, PhoneNumberValue);

            try
            {
                // The message is empty. All the data travels in the properties, which the
                // configured layout must reference to show it.
                var ev = new LogEventInfo(LogLevel.Info, "", "");
                ev.Properties["ipaddress"] = ipAddress;
                ev.Properties["firstname"] = FirstNameValue;
                ev.Properties["lastname"] = LastNameValue;
                ev.Properties["address"] = AddressValue;
                ev.Properties["city"] = CityValue;
                ev.Properties["state"] = StateValue;
                ev.Properties["zip"] = ZipValue;
                ev.Properties["phonenumber"] = PhoneNumberValue;

                // The structured event is written first. If it throws, the email text is skipped
                // and the error goes only to debug output.
                idTheftLogger.Log(ev);
                idTheftEmailLogger.Log(LogLevel.Info, emailMessage);
            }
            catch (Exception ex)
            {
                System.Diagnostics.Debug.WriteLine("Log error: " + ex.Message);
            }
        }
		
		/// <summary>
        /// Log Quartz specific messages
        /// </summary>
        /// <param name="message">The message to log</param>
        public static void QuartzLog(string message)
        {
            // Produces "[quartz],message", which is written only to the Quartz email logger.
            string entry = string.Format("{0},{1}", "[quartz]", message);

            try
            {
                quartzEmailLogger.Log(LogLevel.Info, entry);
            }
            catch (Exception ex)
            {
                //nothing we can really do here.. log might be missing
                System.Diagnostics.Debug.WriteLine("Log error: " + ex.Message);
            }
        }
    }
}
