// Stands in for the automation objects of the outside gridding and contouring program. It is a
// plain stand-in: GridData really grids the x,y,z points of a data file (inverse distance squared)
// into an ASCII grid file, a contour map reads that grid and its levels (or a level file), and the
// rest only holds the settings the caller makes. Nothing is drawn.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;

namespace Surfer
{
    public enum SrfGridFormat { srfGridFmtAscii = 1, srfGridFmtS7 = 3 }
    public enum SrfDocTypes { srfDocPlot = 1 }
    public enum SrfWindowState { srfWindowStateNormal = 1 }
    public enum SrfZoomTypes { srfZoomFitToWindow = 1 }
    public enum srfColor { srfColorBlack = 0 }

    public partial class ApplicationClass
    {
        public ApplicationClass()
        {
            Documents = new Documents();
            // This is the host application's own folder, not the installation folder of the real
            // program.
            Path = AppDomain.CurrentDomain.BaseDirectory;
        }

        public string Path { get; private set; }
        /// <summary>
        /// A fixed version string, whatever is installed.
        /// </summary>
        public string Version { get { return "9.0"; } }
        public Documents Documents { get; private set; }
        public SrfWindowState WindowState { get; set; }
        public bool Visible { get; set; }

        /// <summary>Grids the "x,y,z" lines of DataFile onto NumCols by NumRows nodes between the
        /// data's x range and yMin..yMax, and writes the grid to OutGrid.</summary>
        public bool GridData(string DataFile, int NumCols = 50, int NumRows = 50, double yMin = double.NaN, double yMax = double.NaN,
                             object Algorithm = null, bool ShowReport = true, string OutGrid = null, SrfGridFormat OutFmt = SrfGridFormat.srfGridFmtS7)
        {
            // Algorithm, ShowReport and OutFmt are ignored: the grid is always inverse distance
            // squared and always written as ASCII, even for srfGridFmtS7. The real program grids
            // by kriging unless told otherwise and writes its binary format for srfGridFmtS7.
            List<double[]> points = new List<double[]>();
            foreach (string line in File.ReadAllLines(DataFile))
            {
                string[] f = line.Split(',');
                if (f.Length == 3) points.Add(new[] { double.Parse(f[0], CultureInfo.InvariantCulture), double.Parse(f[1], CultureInfo.InvariantCulture), double.Parse(f[2], CultureInfo.InvariantCulture) });
            }
            if (points.Count == 0) throw new InvalidDataException("No data in " + DataFile);
            double xMin = double.MaxValue, xMax = double.MinValue;
            foreach (double[] p in points) { xMin = Math.Min(xMin, p[0]); xMax = Math.Max(xMax, p[0]); }
            if (double.IsNaN(yMin) || double.IsNaN(yMax))
            {
                yMin = double.MaxValue; yMax = double.MinValue;
                foreach (double[] p in points) { yMin = Math.Min(yMin, p[1]); yMax = Math.Max(yMax, p[1]); }
            }
            NumCols = Math.Max(NumCols, 2); NumRows = Math.Max(NumRows, 2);
            Grid grid = new Grid { Columns = NumCols, Rows = NumRows, XMin = xMin, XMax = xMax, YMin = yMin, YMax = yMax, Z = new double[NumRows, NumCols] };
            for (int r = 0; r < NumRows; r++)
                for (int c = 0; c < NumCols; c++)
                {
                    double x = xMin + (xMax - xMin) * c / (NumCols - 1), y = yMin + (yMax - yMin) * r / (NumRows - 1);
                    double sum = 0, weights = 0, z = double.NaN;
                    foreach (double[] p in points)
                    {
                        double d = (p[0] - x) * (p[0] - x) + (p[1] - y) * (p[1] - y);
                        if (d == 0) { z = p[2]; break; }
                        sum += p[2] / d; weights += 1 / d;
                    }
                    grid.Z[r, c] = double.IsNaN(z) ? sum / weights : z;
                }
            grid.Write(OutGrid ?? System.IO.Path.ChangeExtension(DataFile, ".grd"));
            return true;
        }
    }

    /// <summary>A grid in the ASCII "DSAA" layout.</summary>
    internal class Grid
    {
        public int Columns, Rows;
        public double XMin, XMax, YMin, YMax;
        public double[,] Z;

        public double ZMin { get { double m = double.MaxValue; foreach (double z in Z) m = Math.Min(m, z); return m; } }
        public double ZMax { get { double m = double.MinValue; foreach (double z in Z) m = Math.Max(m, z); return m; } }

        public void Write(string file)
        {
            using (StreamWriter w = new StreamWriter(file))
            {
                w.WriteLine("DSAA");
                w.WriteLine(string.Format(CultureInfo.InvariantCulture, "{0} {1}\n{2} {3}\n{4} {5}\n{6} {7}", Columns, Rows, XMin, XMax, YMin, YMax, ZMin, ZMax));
                for (int r = 0; r < Rows; r++)
                {
                    string[] row = new string[Columns];
                    for (int c = 0; c < Columns; c++) row[c] = Z[r, c].ToString(CultureInfo.InvariantCulture);
                    w.WriteLine(string.Join(" ", row));
                }
            }
        }

        public static Grid Read(string file)
        {
            string[] t = File.ReadAllText(file).Split(new[] { ' ', '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries);
            Func<int, double> n = i => double.Parse(t[i], CultureInfo.InvariantCulture);
            Grid g = new Grid { Columns = (int)n(1), Rows = (int)n(2), XMin = n(3), XMax = n(4), YMin = n(5), YMax = n(6) };
            g.Z = new double[g.Rows, g.Columns];
            for (int i = 0; i < g.Rows * g.Columns; i++) g.Z[i / g.Columns, i % g.Columns] = n(9 + i);
            return g;
        }
    }

    public partial class Documents
    {
        /// <summary>The files opened, in order.</summary>
        public readonly List<string> Opened = new List<string>();
        public readonly List<PlotDocument> Plots = new List<PlotDocument>();

        /// <summary>
        /// Options is ignored, and the file name is returned where the real call returns the opened
        /// document object.
        /// </summary>
        public object Open(string FileName, string Options)
        {
            if (!File.Exists(FileName)) throw new FileNotFoundException(FileName);
            Opened.Add(FileName);
            return FileName;
        }

        public PlotDocument Add(SrfDocTypes DocType)
        {
            PlotDocument plot = new PlotDocument();
            Plots.Add(plot);
            return plot;
        }
    }

    public partial class PlotDocument
    {
        public PlotDocument() { Shapes = new Shapes(); }
        public Shapes Shapes { get; private set; }
        /// <summary>
        /// Each call makes a fresh window whatever the index, so a zoom set through one window is
        /// not seen through another.
        /// </summary>
        public PlotWindow Windows(int index) { return new PlotWindow(); }
    }

    public partial class PlotWindow
    {
        public SrfZoomTypes ZoomType { get; private set; }
        public void Zoom(SrfZoomTypes type) { ZoomType = type; }
    }

    public partial class Shapes
    {
        public readonly List<ContourMap> Maps = new List<ContourMap>();

        public ContourMap AddContourMap(string GridFileName)
        {
            ContourMap map = new ContourMap(Grid.Read(GridFileName));
            Maps.Add(map);
            return map;
        }
    }

    /// <summary>The map frame and its one contour overlay.</summary>
    public partial class ContourMap
    {
        private readonly Axis[] _axes = { new Axis(), new Axis(), new Axis(), new Axis() };
        private readonly ContourOverlay _overlay;

        internal ContourMap(Grid grid)
        {
            _overlay = new ContourOverlay(grid);
            BackgroundFill = new Fill();
        }

        public string Name { get; set; }
        public Fill BackgroundFill { get; private set; }
        public bool Selected { get; private set; }
        public Axis Axes(int index) { return _axes[index - 1]; }
        /// <summary>
        /// The index is ignored; every call gives the map's single overlay.
        /// </summary>
        public ContourOverlay Overlays(int index) { return _overlay; }
        public void Select() { Selected = true; }
    }

    public partial class Axis
    {
        public string Title { get; set; }
        public bool ShowLabels { get; set; }
    }

    public partial class Fill
    {
        public string Pattern { get; set; }
        public int ForeColor { get; set; }
    }

    public partial class ContourOverlay
    {
        internal ContourOverlay(Grid grid)
        {
            Grid = grid;
            LabelFont = new Font();
            Levels = new Levels();
            // Ten levels evenly spaced from the lowest to the highest node value, where the real
            // program picks rounded contour intervals.
            for (int i = 0; i < 10; i++) Levels.Add(grid.ZMin + (grid.ZMax - grid.ZMin) * i / 9);
        }

        internal Grid Grid { get; private set; }
        public Levels Levels { get; private set; }
        public bool FillContours { get; set; }
        public bool ShowColorScale { get; set; }
        public Font LabelFont { get; private set; }
        public double LabelTolerance { get; set; }
        public double LabelLabelDist { get; set; }
        public double LabelEdgeDist { get; set; }
    }

    public partial class Font
    {
        public srfColor Color { get; set; }
        public double Size { get; set; }
    }

    public partial class Levels
    {
        private readonly List<Level> _levels = new List<Level>();

        public int Count { get { return _levels.Count; } }
        public Level this[int index] { get { return _levels[index - 1]; } }
        public int FirstLabel, LabelsSet, LabelsSkipped;

        internal void Add(double value) { _levels.Add(new Level { Value = value }); }

        public void SetLabelFrequency(int FirstIndex, int NumberToSet, int NumberToSkip)
        {
            FirstLabel = FirstIndex; LabelsSet = NumberToSet; LabelsSkipped = NumberToSkip;
        }

        /// <summary>Reads the levels of a level file: two header lines, then one level a line.</summary>
        public void LoadFile(string FileName)
        {
            _levels.Clear();
            string[] lines = File.ReadAllLines(FileName);
            for (int i = 2; i < lines.Length; i++)
                if (lines[i].Trim().Length > 0) Add(double.Parse(lines[i].Trim().Split(' ')[0], CultureInfo.InvariantCulture));
        }
    }

    public partial class Level
    {
        public Level() { Line = new LineFormat(); }
        public double Value { get; set; }
        public LineFormat Line { get; private set; }
    }

    public partial class LineFormat
    {
        public int ForeColor { get; set; }
    }
}
