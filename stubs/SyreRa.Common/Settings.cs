// Stands in for the common library's settings: the database server the program signs in to,
// the local working folder and the program's registry key (Mono keeps the registry in files).
// A database setting comes from the environment (LIMNO_DB_SERVER, LIMNO_DB_PORT, LIMNO_DB_USER,
// LIMNO_DB_PASSWORD, LIMNO_DB_NAME), else from the program's .config appSettings (dbServer,
// dbPort, dbUser, dbPassword, dbName), else from the defaults below.
using System;
using System.Configuration;
using System.IO;
using System.Reflection;
using Microsoft.Win32;

namespace SyreRa.Common
{
    public static partial class Settings
    {
        public enum Level { Application }

        public static string DatabaseServer { get { return Get("LIMNO_DB_SERVER", "dbServer", "127.0.0.1"); } }
        public static int DatabasePort { get { return int.Parse(Get("LIMNO_DB_PORT", "dbPort", "5432")); } }
        public static string DatabaseUser { get { return Get("LIMNO_DB_USER", "dbUser", "limno"); } }
        public static string DatabasePassword { get { return Get("LIMNO_DB_PASSWORD", "dbPassword", "limno"); } }
        public static string DatabaseName { get { return Get("LIMNO_DB_NAME", "dbName", "limno"); } }

        /// <summary>The program's key (Software\SyreRa\program name) under the hive, created when
        /// missing.</summary>
        public static RegistryKey GetRegistryKey(RegistryHive hive, Level level)
        {
            Assembly program = Assembly.GetEntryAssembly() ?? Assembly.GetExecutingAssembly();
            return RegistryKey.OpenBaseKey(hive, RegistryView.Default).CreateSubKey(@"Software\SyreRa\" + program.GetName().Name);
        }

        /// <summary>The folder for files the user makes, ending with a path separator.</summary>
        public static string GetLocalWorkingFolder()
        {
            string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Limnology");
            Directory.CreateDirectory(folder);
            return folder + Path.DirectorySeparatorChar;
        }

        /// <summary>The working folder of the connection's database.</summary>
        public static string GetLocalWorkingFolder(Data.Connection connection)
        {
            string folder = Path.Combine(GetLocalWorkingFolder(), connection.Database);
            Directory.CreateDirectory(folder);
            return folder + Path.DirectorySeparatorChar;
        }

        private static string Get(string variable, string key, string fallback)
        {
            string value = Environment.GetEnvironmentVariable(variable);
            if (string.IsNullOrEmpty(value)) value = ConfigurationManager.AppSettings[key];
            return string.IsNullOrEmpty(value) ? fallback : value;
        }
    }
}
