// Stands in for the chart URL builder library: a line chart of one data set, given as values of
// 0 to 100, becomes a chart-service URL (text encoding).
using System.Globalization;

namespace GoogleChartSharp
{
    public enum LineChartType { SingleDataSet }

    public partial class LineChart
    {
        private readonly int _width, _height;
        private float[] _data = new float[0];
        private string _title;

        public LineChart(int width, int height, LineChartType type)
        {
            _width = width;
            _height = height;
        }

        public void SetData(float[] data) { _data = data; }

        public void SetTitle(string title) { _title = title; }

        public string GetUrl()
        {
            string[] values = new string[_data.Length];
            for (int i = 0; i < _data.Length; i++) values[i] = _data[i].ToString("0.0", CultureInfo.InvariantCulture);
            string url = string.Format("http://chart.apis.google.com/chart?cht=lc&chs={0}x{1}&chd=t:{2}", _width, _height, string.Join(",", values));
            if (!string.IsNullOrEmpty(_title)) url += "&chtt=" + System.Uri.EscapeDataString(_title);
            return url;
        }
    }
}
