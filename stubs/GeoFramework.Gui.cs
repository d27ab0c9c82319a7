// Stand-in for the GeoFramework GUI controls (GeoFramework.Gui.Compass and SatelliteViewer) that
// frmUtilitycompass holds: plain WinForms controls that draw the value they are given.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using GeoFramework.Gps;

namespace GeoFramework.Gui
{
    /// <summary>Shared drawing helpers: a square dial centred in the control.</summary>
    public abstract class DialControl : Control
    {
        protected DialControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer |
                     ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        /// <summary>Kept for the caller; painting always happens on the UI thread here.</summary>
        public bool IsPaintingOnSeparateThread { get; set; }

        protected PointF Centre { get { return new PointF(ClientSize.Width / 2f, ClientSize.Height / 2f); } }
        protected float Radius { get { return Math.Max(1f, Math.Min(ClientSize.Width, ClientSize.Height) / 2f - 14f); } }

        /// <summary>The point at a bearing (degrees from north, clockwise) and distance from the centre.</summary>
        protected PointF At(double degrees, float distance)
        {
            double r = degrees * Math.PI / 180;
            return new PointF(Centre.X + (float)(Math.Sin(r) * distance), Centre.Y - (float)(Math.Cos(r) * distance));
        }

        protected void DrawCentred(Graphics g, string text, Brush brush, PointF p)
        {
            SizeF s = g.MeasureString(text, Font);
            g.DrawString(text, Font, brush, p.X - s.Width / 2, p.Y - s.Height / 2);
        }

        protected void DrawDial(Graphics g)
        {
            float r = Radius;
            g.DrawEllipse(Pens.Black, Centre.X - r, Centre.Y - r, 2 * r, 2 * r);
            string[] points = { "N", "E", "S", "W" };
            for (int i = 0; i < 4; i++) DrawCentred(g, points[i], Brushes.Black, At(i * 90, r + 8));
        }

        protected void UpdateView()
        {
            if (InvokeRequired) BeginInvoke(new MethodInvoker(Invalidate));
            else Invalidate();
        }
    }

    /// <summary>A compass rose with a needle pointing at Value and the bearing written under it.</summary>
    public class Compass : DialControl
    {
        Azimuth value = new Azimuth(double.NaN);

        public Azimuth Value
        {
            get { return value; }
            set { this.value = value; UpdateView(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            DrawDial(g);
            if (double.IsNaN(value.DecimalDegrees)) return;
            using (var pen = new Pen(Color.Red, 3))
            {
                g.DrawLine(pen, Centre, At(value.DecimalDegrees, Radius - 4));
            }
            g.DrawLine(Pens.Gray, Centre, At(value.DecimalDegrees + 180, Radius / 2));
            DrawCentred(g, value.ToString() + " " + value.ToString("c"), Brushes.Black,
                        new PointF(Centre.X, Centre.Y + Radius / 2));
        }
    }

    /// <summary>A sky view: the horizon circle, 30° and 60° elevation rings, and each satellite's
    /// number at its azimuth and elevation (green when its signal is used, grey otherwise).</summary>
    public class SatelliteViewer : DialControl
    {
        List<Satellite> satellites = new List<Satellite>();

        public List<Satellite> Satellites
        {
            get { return satellites; }
            set { satellites = value ?? new List<Satellite>(); UpdateView(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            DrawDial(g);
            foreach (float ring in new[] { 2f / 3, 1f / 3 })
            {
                float r = Radius * ring;
                g.DrawEllipse(Pens.LightGray, Centre.X - r, Centre.Y - r, 2 * r, 2 * r);
            }
            foreach (Satellite s in satellites)
            {
                if (double.IsNaN(s.Elevation) || double.IsNaN(s.Azimuth.DecimalDegrees)) continue;
                float distance = Radius * (float)((90 - Math.Max(0, Math.Min(90, s.Elevation))) / 90);
                PointF p = At(s.Azimuth.DecimalDegrees, distance);
                Brush brush = s.SignalToNoiseRatio > 0 ? Brushes.Green : Brushes.Gray;
                g.FillEllipse(brush, p.X - 3, p.Y - 3, 6, 6);
                DrawCentred(g, s.PseudorandomNumber.ToString(), Brushes.Black, new PointF(p.X, p.Y - 9));
            }
        }
    }
}
