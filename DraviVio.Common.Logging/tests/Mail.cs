/*
 * With polls the mail folder up to 100 times, 100 ms apart, for a message containing the text. It
 * splits each file at the first blank line and base64-decodes the body when the headers mention
 * base64. It returns the headers, a blank line and the body, or null after about ten seconds.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;

namespace DraviVio.Common.Logging.Tests
{
    /// <summary>The messages the SMTP sink of the runs (run.sh) wrote to its folder, bodies decoded.</summary>
    public static class Mail
    {
        public static string With(string text)
        {
            for (int i = 0; i < 100; i++, Thread.Sleep(100))
            {
                var found = Directory.GetFiles("/tmp/backend/mail").Select(f => File.ReadAllText(f).Split(new[] { "\r\n\r\n", "\n\n" }, 2, StringSplitOptions.None))
                    .Select(m => m[0] + "\n\n" + (m[0].Contains("base64") ? Encoding.UTF8.GetString(Convert.FromBase64String(m[1])) : m[1]))
                    .FirstOrDefault(m => m.Contains(text));
                if (found != null) return found;
            }
            return null;
        }
    }
}
