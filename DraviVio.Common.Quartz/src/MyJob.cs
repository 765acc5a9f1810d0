/*
 * Uploads the files in the service log directory to an FTP server and moves each uploaded file
 * into an archive subfolder. Progress and errors go into a shared report, which the logger writes
 * out when the run ends. Execute sets the directories and creates the report buffer before
 * FtpFiles runs. FtpFiles skips any file whose name ends in today's date and hands the others to
 * FtpFile. FtpFile catches its own exceptions, so one failed upload does not stop the rest.
 */
using Quartz;
using System;
using System.Text;
using DraviVio.Common.Logging;
using System.IO;
using System.Net;

namespace DraviVio.Common.Quartz
{
	public class MyJob : IJob
	{
		protected string transferDir = @"C:\temp\logs";
		protected string archiveDir = @"C:\temp\logs\archive";
		/// <summary>
		/// Null until Execute assigns it, so both transfer methods depend on Execute running first.
		/// </summary>
		protected StringBuilder sbLogFileText;

		protected void FtpFile(FileInfo fileInfo)
		{
			try
			{
				string FtpHost = "files.example";
				string FtpUserName = "<FTP_USERNAME>";
				string FtpPassword = "<FTP_PASSWORD>";

				// Get the object used to communicate with the server.
				sbLogFileText.AppendLine($"    Start Transfer {fileInfo.FullName}...");

				FtpWebRequest request = (FtpWebRequest)WebRequest.Create(new Uri("ftp://" + FtpHost + "/" + fileInfo.Name));
				request.Method = WebRequestMethods.Ftp.UploadFile;

				request.Credentials = new NetworkCredential(FtpUserName, FtpPassword);
				// Copy the contents of the file to the request stream.
				StreamReader sourceStream = new StreamReader(fileInfo.FullName);
				byte[] fileContents = Encoding.UTF8.GetBytes(sourceStream.ReadToEnd());
				sourceStream.Close();
				request.ContentLength = fileContents.Length;

				using (Stream requestStream = request.GetRequestStream())
				{
					requestStream.Write(fileContents, 0, fileContents.Length);
				}

				FtpWebResponse response = (FtpWebResponse)request.GetResponse();
				int statusCode = (int)response.StatusCode;
				string statusDescription = response.StatusDescription;

				response.Close();
				sbLogFileText.AppendLine($"    Upload File Complete, status code {statusCode}: desc: {statusDescription}");

				/** we are done with it so move it to the archive dir **/
				Directory.CreateDirectory(archiveDir);
				// The hour is not zero-padded, so app.log moved at 9:05:07 gets a suffix ending in
				// -90507.
				fileInfo.MoveTo(Path.Combine(archiveDir, string.Format("{0}.{1}", fileInfo.Name, DateTime.Now.ToString("yyyyMMdd-Hmmss"))));
			}
			catch (Exception ex)
			{
				// A failed file stays in transferDir and is listed again on the next run.
				sbLogFileText.AppendLine($"    Error in FtpFile: {ex.Message}");
			}
		}
		private void FtpFiles()
		{
			string[] Filenames = System.IO.Directory.GetFiles(transferDir, "*.*");

			sbLogFileText.AppendLine("--- Transfer Files: ---");
			foreach (string name in Filenames)
			{
				FileInfo fileInfo = new FileInfo(System.IO.Path.Combine(transferDir, name));
				sbLogFileText.AppendLine(fileInfo.FullName);
			}

			sbLogFileText.AppendLine("--- Starting to Transfer Files ---");
			string todaysDate = DateTime.Now.ToString("yyyy-MM-dd");

			foreach (string name in Filenames)
			{
				FileInfo fileInfo = new FileInfo(Path.Combine(transferDir, name));
				// The last ten characters of the name without extension are compared with today's
				// yyyy-MM-dd text. A name stem shorter than ten characters is compared whole by
				// Right, so it never matches and is transferred.
				if (!string.Equals(todaysDate, Path.GetFileNameWithoutExtension(fileInfo.Name).Right(10), StringComparison.InvariantCultureIgnoreCase))
				{
					sbLogFileText.AppendLine($"    transferring: {fileInfo.FullName}");
					FtpFile(fileInfo);
				}
				else
				{
					sbLogFileText.AppendLine($"    skipping: {fileInfo.FullName}");
				}
				sbLogFileText.AppendLine();
			}

			sbLogFileText.AppendLine("--- Done Transfering Files ---");
		}
		public System.Threading.Tasks.Task Execute(IJobExecutionContext context)
		{
			transferDir = Logger.GetLogFilePath("serviceLogFile");
			// GetFiles reads only the top level of transferDir, so files in this subfolder are not
			// uploaded again.
			archiveDir = Path.Combine(transferDir, "archive");
			sbLogFileText = new StringBuilder();
			sbLogFileText.AppendLine("Quartz Job Running...");
			FtpFiles();
			sbLogFileText.AppendLine("Quartz Job finished.");
			// The report is written in a single logger call after every file has been handled.
			Logger.QuartzLog(sbLogFileText.ToString());
			return System.Threading.Tasks.Task.CompletedTask;
		}
	}
}
