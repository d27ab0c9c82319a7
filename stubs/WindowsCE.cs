// Stand-in for Microsoft.WindowsCE.Forms (the .NET Compact Framework's device forms library):
// InputPanel (the on-screen keyboard) only keeps its Enabled state, and SystemSettings.Platform
// reports a Pocket PC.
using System;
using System.ComponentModel;

namespace Microsoft.WindowsCE.Forms
{
    public enum WinCEPlatform { Unknown, PocketPC, Smartphone }

    public static class SystemSettings
    {
        public static WinCEPlatform Platform { get { return WinCEPlatform.PocketPC; } }
    }

    /// <summary>The soft input panel. There is none on a desktop; Enabled is kept and reported.</summary>
    public class InputPanel : Component
    {
        bool enabled;

        public InputPanel() { }
        public InputPanel(IContainer container) { if (container != null) container.Add(this); }

        public event EventHandler EnabledChanged;

        public bool Enabled
        {
            get { return enabled; }
            set
            {
                if (enabled == value) return;
                enabled = value;
                EnabledChanged?.Invoke(this, EventArgs.Empty);
            }
        }
    }
}
