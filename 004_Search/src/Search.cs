/*
 * Gathers facts from the local machine and network and returns them as strings: files matched by
 * wildcard filters, installed products and shares read through WMI, whether a named Windows
 * service exists, and summaries of job log files. Log handling takes two steps. CreateLogSummary
 * lists the "Job #*" files newest first, using CompareFileInfo, and CheckLogFile turns one of
 * those names into a pipe-separated row. Most methods swallow exceptions and return what they had
 * built, so a failure usually shows as a short or empty result.
 */
namespace Search
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Security;
    using System.IO;
    using System.Linq;
    using System.Management;
    using System.ServiceProcess;
    using Microsoft.VisualBasic;

    /// <summary>
    /// Orders FileInfo objects by LastWriteTime, oldest first; both arguments must be FileInfo or
    /// the cast throws.
    /// </summary>
    public class CompareFileInfo : IComparer
    {
        #region IComparer Members

        public int Compare(object x, object y)
        {
            System.IO.FileInfo info1 = (FileInfo)x;
            System.IO.FileInfo info2 = (FileInfo)y;
            return DateTime.Compare(info1.LastWriteTime, info2.LastWriteTime);
        }

        #endregion
    }

    public class Search
    {
        public Search()
        {
        }

        /// <summary>
        /// Searches only the immediate subdirectories of path and everything below them, so files
        /// lying directly in path are never returned. Each filter runs separately, so a file
        /// matching both "*.txt" and "a*" is listed twice.
        /// </summary>
        public List<string> SearchWithFilter(string path, string[] filters)
        {
            if (!Directory.Exists(path))
            {
                throw new Exception("Path not found");
            }

            List<string> FilesList = new List<string>();
            string[] sourceDirectories = Directory.GetDirectories(path);
            for (int i = 0; i < sourceDirectories.Length; i++)
            {
                string currentDir = sourceDirectories[i];
                // Any exception while walking one subdirectory, such as a denied folder deep
                // inside it, drops every result from that subdirectory and moves on to the next.
                try
                {
                    var files = filters.SelectMany(filter => new DirectoryInfo(currentDir).GetFiles(filter, SearchOption.AllDirectories)).ToList();
                    foreach (FileInfo file in files)
                    {
                        FilesList.Add(file.FullName);
                    }
                }
                catch (Exception exc)
                {

                }
            }

            return FilesList;
        }

        /// <summary>
        /// Queries WMI Win32_Product and returns one "Name|InstallLocation" entry per product; if
        /// the query fails part way, the entries gathered so far are returned.
        /// </summary>
        public List<string> ListPrograms(string path)
        {
            List<string> ProductsInstalled = new List<string>();
            try
            {
                string myQuery = "Select * from Win32_Product";

                using (ManagementObjectSearcher searcher = new ManagementObjectSearcher(myQuery))
                using (ManagementObjectCollection queryCollection = searcher.Get())
                {
                    foreach (ManagementObject product in queryCollection)
                    {
                        // A null Name or InstallLocation, common for the latter, becomes "".
                        string result = product["Name"] + "|" + product["InstallLocation"];
                        ProductsInstalled.Add(result);
                    }
                }
            }
            catch (Exception ex)
            {

            }
            return ProductsInstalled;
        }

        public List<string> ListShares(string computerName)
        {
            string objectQuery = "select * from Win32_Share";
            List<string> ShareList = new List<string>();

            ConnectionOptions options = new ConnectionOptions();
            // Builds the remote WMI namespace path, so "PC1" gives \\PC1\root\cimv2.
            ManagementScope scope = new ManagementScope(@"\\" + computerName + @"\root\cimv2", options);
            try
            {
                scope.Connect();
                if (scope.IsConnected)
                {
                    ObjectQuery query = new ObjectQuery(objectQuery);
                    using (ManagementObjectSearcher searcher = new ManagementObjectSearcher(scope, query))
                    {
                        using (ManagementObjectCollection queryCollection = searcher.Get())
                        {
                            foreach (ManagementObject mObject in queryCollection)
                            {
                                ShareList.Add("Name: " + mObject.Properties["Name"].Value.ToString() + "\tPath: " + mObject.Properties["Path"].Value.ToString());
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception, whether from connecting or from reading a share, appends this one
                // entry after whatever shares were already listed.
                ShareList.Add("Access is denied");
            }


            return ShareList;
        }

        public List<string> CreateLogSummary(string Location)
        {
            List<string> logfile = new List<string>();
            try
            {
                DirectoryInfo LogFolder = new DirectoryInfo(Location);
                // Only files directly in Location whose names start with "Job #" are taken.
                FileInfo[] LogFiles = LogFolder.GetFiles("Job #*", SearchOption.TopDirectoryOnly);
                Array.Sort(LogFiles, new CompareFileInfo());
                if (LogFiles.Length < 1)
                {
                    logfile.Clear();
                    return logfile;
                }
                logfile.Clear();
                // The array is sorted oldest first and each name is inserted at the front, so the
                // list ends newest first: files written at 1:00, 2:00 and 3:00 come out as 3:00,
                // 2:00, 1:00.
                foreach (FileInfo file in LogFiles)
                    logfile.Insert(0, file.ToString());
            }
            catch (Exception ex)
            {

            }
            return logfile;
        }
        public string CheckLogFile(string Filename, string Location)
        {
            // Mid is 1-based, so this takes the 6th and 7th characters, the ones after "Job #":
            // "Job #12.log" gives "12", and "Job #7 x.log" gives "7 " trimmed to "7".
            string JobNumber = Strings.Mid(Filename, 6, 2).Trim();
            // The path is made by plain concatenation, so Location must end with a directory
            // separator.
            string StringData = File.ReadAllText(Location + Filename);
            int SyncSuccess = Strings.InStr(StringData, "bytes  received", Constants.vbTextCompare);
            int SyncTotalSize = Strings.InStr(StringData, "total size is", Constants.vbTextCompare);
            int SyncErrors = Strings.InStr(StringData, "[sender=3.0.9]", Constants.vbTextCompare);
            int SyncSummary = Strings.InStr(StringData, "bytes/sec", Constants.vbTextCompare);

            string DateTimeStart = "";
            string DateTimeEnd = "";
            string DateTimeDuration = "";
            string LogStatus = "";
            // A log counts as finished only when both "bytes  received" (two spaces) and "total
            // size is" appear, matched without regard to case; the text "[sender=3.0.9]" anywhere
            // then marks it as completed with errors.
            if (SyncSuccess > 0 & SyncTotalSize > 0)
            {
                if (SyncErrors > 0)
                {
                    LogStatus = "Completed with errors";
                }
                else
                {
                    LogStatus = "Success";
                }

                // The start stamp is the first 19 characters of the file, the length of
                // "yyyy/MM/dd HH:mm:ss". InStr gives a 1-based position, so index SyncSummary + 9
                // is the second character after "bytes/sec", where the end stamp is read.
                string Start = StringData.Substring(0, 19);
                string End = StringData.Substring(SyncSummary + 9, 19);

                System.DateTime dtStart;
                // The stamps are read with the invariant culture, whose separators are "/" and
                // ":" as in the log. A failed parse leaves DateTime.MinValue, so start, end and
                // duration are then printed from that value instead of raising an error.
                DateTime.TryParseExact(Start, new string[] { "yyyy/MM/dd HH:mm:ss" }, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out dtStart);
                System.DateTime dtFinish;
                DateTime.TryParseExact(End, new string[] { "yyyy/MM/dd HH:mm:ss" }, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out dtFinish);

                // One second is added to the difference, so a start of 10:00:00 and an end of
                // 10:00:05 give 00:00:06.
                TimeSpan Duration = dtFinish.Subtract(dtStart).Add(TimeSpan.Parse("00:00:01"));

                DateTimeStart = dtStart.ToString();
                DateTimeEnd = dtFinish.ToString();
                DateTimeDuration = Duration.ToString();
            }
            else
            {
                LogStatus = "Failed";
            }

            // Failed logs keep the three time fields empty, as in "12||||Failed|Job #12.log".
            string result = JobNumber + "|" + DateTimeStart + "|" + DateTimeEnd + "|" + DateTimeDuration + "|" + LogStatus + "|" + Filename;

            return result;
        }
        /// <summary>
        /// Matches the service's ServiceName exactly and case-sensitively, not its display name; if
        /// listing the services throws, false is returned.
        /// </summary>
        public bool CheckService(string Service)
        {
            bool ServiceInstalled = false;
            try
            {
                System.ServiceProcess.ServiceController[] installedServiceList = ServiceController.GetServices();
                foreach (System.ServiceProcess.ServiceController serviceController in installedServiceList)
                {
                    if (string.CompareOrdinal(serviceController.ServiceName, Service) == 0)
                    {
                        ServiceInstalled = true;
                        break;
                    }
                }

            }
            catch (Exception ex)
            {
                return ServiceInstalled;
            }
            return ServiceInstalled;

        }
    }
}
