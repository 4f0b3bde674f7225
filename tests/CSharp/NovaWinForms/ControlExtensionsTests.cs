using System.Drawing;
using System.Windows.Forms;
using Nova.WinForms.Controls;
using Nova.WinForms.Extensions;
using Xunit;

namespace NORROVIO.Tests.NovaWinForms
{
    public class ControlExtensionsTests
    {
        [Fact]
        public void ClearAndDisposeEmptiesTheControlUnderALayoutPause()
        {
            using var form = new Form();
            var child = new Panel();
            child.Controls.Add(new Button());
            form.Controls.Add(child);

            form.Controls.ClearAndDispose();

            Assert.Empty(form.Controls);
            Assert.True(child.IsDisposed);
            Assert.False(ControlLayoutPause.IsPauseActive);
        }

        [Fact]
        public void AFormKnowsWhetherItStillHasTheDefaultIcon()
        {
            using var form = new Form();
            Assert.True(form.HasDefaultIcon());

            form.Icon = (Icon)SystemIcons.Application.Clone();
            Assert.False(form.HasDefaultIcon());
        }
    }
}
