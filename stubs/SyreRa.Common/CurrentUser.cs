// Stands in for the common library's per-user settings: named values kept for the signed-in
// operating system user in a file under the user's application-data folder.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Xml;

namespace SyreRa.Common
{
    public partial class CurrentUser
    {
        private static CurrentUser _current;
        private readonly string _file;
        private readonly Dictionary<string, string> _values = new Dictionary<string, string>();

        private CurrentUser(string file)
        {
            _file = file;
            if (!File.Exists(file)) return;
            XmlDocument doc = new XmlDocument();
            doc.Load(file);
            foreach (XmlElement e in doc.DocumentElement.ChildNodes)
                _values[e.GetAttribute("key")] = e.GetAttribute("value");
        }

        public static CurrentUser GetCurrentUser()
        {
            if (_current == null)
                _current = new CurrentUser(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SyreRa", "CurrentUser.xml"));
            return _current;
        }

        /// <summary>The stored value (text), or Nothing when none is stored.</summary>
        public object GetValue(string key)
        {
            return GetValue(key, null);
        }

        public object GetValue(string key, object defaultValue)
        {
            string value;
            return _values.TryGetValue(key, out value) ? value : defaultValue;
        }

        /// <summary>Stores the value as text and writes the file.</summary>
        public void SetValue(string key, object value)
        {
            _values[key] = Convert.ToString(value, CultureInfo.InvariantCulture);
            XmlDocument doc = new XmlDocument();
            doc.AppendChild(doc.CreateElement("values"));
            foreach (KeyValuePair<string, string> v in _values)
            {
                XmlElement e = doc.CreateElement("value");
                e.SetAttribute("key", v.Key);
                e.SetAttribute("value", v.Value);
                doc.DocumentElement.AppendChild(e);
            }
            Directory.CreateDirectory(Path.GetDirectoryName(_file));
            doc.Save(_file);
        }
    }
}
