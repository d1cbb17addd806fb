// Stands in for the KML helpers of the outside map-interface library: the KML namespace, the
// coordinate columns of a result table, folder and point styles, and a colour palette.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Xml;

namespace SyreRa.Interfaces.Google
{
    public partial class Earth
    {
        public const string XMLNS = "http://www.opengis.net/kml/2.2";

        /// <summary>The main window builds one on the open database (its "Google" case has no tool).</summary>
        public Earth(object connection)
        {
        }

        /// <summary>The names of the latitude and longitude columns, set by setCoordColumns.</summary>
        public static string latitude = "latitude";
        public static string longitude = "longitude";

        /// <summary>Finds the latitude and longitude columns of the view's table
        /// (latitude/longitude, lat/long or y_coord/x_coord).</summary>
        public static void setCoordColumns(DataView data)
        {
            latitude = Find(data.Table, "latitude", "lat", "y_coord");
            longitude = Find(data.Table, "longitude", "long", "lon", "x_coord");
        }

        private static string Find(DataTable table, params string[] names)
        {
            foreach (string name in names)
                if (table.Columns.Contains(name)) return table.Columns[name].ColumnName;
            throw new ArgumentException("The table has no column " + names[0] + ".");
        }

        /// <summary>A style whose folders show one child at a time.</summary>
        public static XmlElement CreateRadioFolderStyle(XmlDocument document)
        {
            XmlElement style = document.CreateElement("Style", XMLNS);
            XmlElement list = document.CreateElement("ListStyle", XMLNS);
            XmlElement type = document.CreateElement("listItemType", XMLNS);
            type.InnerText = "radioFolder";
            list.AppendChild(type);
            style.AppendChild(list);
            return style;
        }

        /// <summary>A point style of the given id: a shaded dot of the colour and scale.</summary>
        public static XmlElement CreateShadedDotStyle(XmlDocument document, string id, Color color, double scale)
        {
            XmlElement style = document.CreateElement("Style", XMLNS);
            style.SetAttribute("id", id);
            XmlElement icon = document.CreateElement("IconStyle", XMLNS);
            Append(document, icon, "color", string.Format("{0:x2}{1:x2}{2:x2}{3:x2}", color.A, color.B, color.G, color.R));
            Append(document, icon, "scale", scale.ToString(CultureInfo.InvariantCulture));
            XmlElement href = document.CreateElement("Icon", XMLNS);
            Append(document, href, "href", "http://maps.google.com/mapfiles/kml/shapes/shaded_dot.png");
            icon.AppendChild(href);
            style.AppendChild(icon);
            return style;
        }

        private static void Append(XmlDocument document, XmlElement parent, string name, string text)
        {
            XmlElement element = document.CreateElement(name, XMLNS);
            element.InnerText = text;
            parent.AppendChild(element);
        }

        /// <summary>Steps colours from blue (min) to red, keyed by the lower bound of each step.</summary>
        public static SortedDictionary<double, Color> CreatePalette(double min, double max, int steps)
        {
            SortedDictionary<double, Color> palette = new SortedDictionary<double, Color>();
            for (int i = 0; i < steps; i++)
            {
                double key = min + (max - min) * i / steps;
                if (palette.ContainsKey(key)) continue;
                int red = steps > 1 ? 255 * i / (steps - 1) : 0;
                palette.Add(key, Color.FromArgb(255, red, 0, 255 - red));
            }
            return palette;
        }
    }
}
