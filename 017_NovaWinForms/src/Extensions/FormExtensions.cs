using System.Drawing;
using System.Windows.Forms;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.Extensions
{
    public static class FormExtensions
    {
        private static readonly Icon DefaultIcon;

        static FormExtensions()
        {
            // This reads the non-public static Form.DefaultIcon by reflection; Mono's Form has no
            // such property and keeps the shared icon in its static field default_icon instead.
            DefaultIcon = (Icon)(typeof(Form)
                .GetProperty("DefaultIcon", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic)
                ?.GetValue(null) ?? typeof(Form).GetField("default_icon", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic)?.GetValue(null));
        }

        public static bool HasDefaultIcon(this Form form)
        {
            form.Check4ArgumentNull();

            // Reference comparison matches only when the form still uses the shared default icon
            // instance.
            return form.Icon == DefaultIcon;
        }
    }
}
