/*
 * Batch helpers that add, remove, replace or read back typed items in a WinForms ListBox, wrapping
 * each change in BeginUpdate/EndUpdate so the control redraws once rather than per item.
 */
using System.Collections.Generic;
using System.Windows.Forms;

namespace EasyRaster.UI
{
    internal static class ListBoxUtils<T>
    {
        internal static void AddItems(ListBox listBox, IList<T> items)
        {
            listBox.BeginUpdate();
            foreach (T item in items)
                listBox.Items.Add(item);
            listBox.EndUpdate();
        }

        internal static void RemoveItems(ListBox listBox, IList<T> items)
        {
            listBox.BeginUpdate();
            foreach (T item in items)
                listBox.Items.Remove(item);
            listBox.EndUpdate();
        }


        /// <summary>
        /// Clears existing items first, so the box ends up showing exactly the given items in their
        /// order.
        /// </summary>
        internal static void Fill(ListBox listBox, IList<T> items)
        {
            listBox.BeginUpdate();
            listBox.Items.Clear();
            foreach (T item in items)
                listBox.Items.Add(item);
            listBox.EndUpdate();
        }

        /// <summary>
        /// Appends to the caller's list instead of replacing it; each selected item is cast to T,
        /// so a selected item of another type throws InvalidCastException.
        /// </summary>
        internal static void GetSelectedItems(ListBox listBox, IList<T> selectedItems)
        {
            for (int i = 0; i < listBox.SelectedItems.Count; i++)
                selectedItems.Add((T)listBox.SelectedItems[i]);
        }

    }
}
