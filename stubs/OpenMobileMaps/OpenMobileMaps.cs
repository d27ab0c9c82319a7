// Stand-in for OpenMobileMaps, the map program that Pocket eRelevé starts from Utilities → Map
// (frmUtilityChoix.PctCarte_Click runs "/Program Files/OpenMobileMaps/OpenMobileMaps.exe").
// The real program is not available: this one only opens a window that says what it is.
// Built on its own (with mcs, see the README) into that path.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace OpenMobileMapsStandIn
{
    public static class Program
    {
        [STAThread]
        public static void Main(string[] args)
        {
            var form = new Form { Text = "OpenMobileMaps", ClientSize = new Size(240, 294) };
            form.Controls.Add(new Label
            {
                Dock = DockStyle.Fill,
                TextAlign = ContentAlignment.MiddleCenter,
                Text = "OpenMobileMaps (stand-in)\r\n\r\nThe map program is not available here; this window stands in for it."
                    + (args.Length > 0 ? "\r\n\r\nArguments: " + string.Join(" ", args) : "")
            });
            Application.Run(form);
        }
    }
}
