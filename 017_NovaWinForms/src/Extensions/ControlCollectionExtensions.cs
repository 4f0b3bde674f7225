/*
 * Removes and disposes every child control of a collection while a layout pause is held on the
 * owning control, released when the using scope ends.
 */
using System.Windows.Forms;
using PELNOVAN.Tools.Extensions;

namespace Nova.WinForms.Extensions
{
    public static class ControlCollectionExtensions
    {
        public static void ClearAndDispose(this Control.ControlCollection collection)
        {
            collection.Check4ArgumentNull();

            using var _ = collection.Owner.StartLayoutPause();

            ClearAndDispose_Internal(collection);
        }

        private static void ClearAndDispose_Internal(Control.ControlCollection collection)
        {
            // Walking from the last index down means each removal does not shift the positions of
            // items not yet visited.
            for (var i = collection.Count - 1; i >= 0; i--)
            {
                var control = collection[i];

                collection.Remove(control);

                // If Remove left the control in the collection, the code recurses into that
                // control's children instead of disposing it.
                if (collection.Contains(control))
                    ClearAndDispose_Internal(control.Controls);
                else
                    control?.Dispose();
            }
        }
    }
}
