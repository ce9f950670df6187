/*
 * Fills WinForms list controls. Enum values are bound as key/display pairs through DataSource, and
 * FindItemIndex searches that same bound list, so it finds items only in controls filled by
 * FillListControl. The DPI combo box instead receives plain strings from Rasterize.CommonDPIs.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using EasyRaster.WF;

namespace EasyRaster.UI
{
    internal static class UIHelper
    {
        internal static void FillListControl(ListControl listControl, Enum[] enumValues)
        {
            // Each pair holds the enum value as Key and the text from EnumToString as Value.
            List<KeyValuePair<Enum, string>> lkp = new List<KeyValuePair<Enum, string>>(enumValues.Length);
            for (int i = 0; i < enumValues.Length; ++i)
            {
                lkp.Add(new KeyValuePair<Enum, string>(enumValues[i], enumValues[i].EnumToString()));
            }
            
            // These names refer to the KeyValuePair properties, so the control shows the text
            // while SelectedValue yields the enum value.
            listControl.DisplayMember = "Value";
            listControl.ValueMember = "Key";
            listControl.DataSource = lkp;
        }

        /// <summary>
        /// Returns the position of enumValue in the bound list, or -1 when DataSource is not an
        /// IList or holds no match; each item is cast to KeyValuePair&lt;Enum, string&gt;, so a
        /// list of other items throws.
        /// </summary>
        internal static int FindItemIndex(ListControl listControl, Enum enumValue)
        {
            int ix = -1;
            if (listControl.DataSource is System.Collections.IList)
            {
                System.Collections.IList items = listControl.DataSource as System.Collections.IList;
                for (int i = 0; i < items.Count; ++i)
                {
                    if (((KeyValuePair<Enum, string>)(items[i])).Key.Equals(enumValue))
                    {
                        ix = i;
                        break;
                    }
                }
            }
            return ix;
        }

        internal static void FillListControlPickPoints(ListControl listControl)
        {
            Enum[] enumValues = EnumHelper.GetEnumValues(typeof(PickPoint));
            FillListControl(listControl, enumValues);
        }

        internal static void FillListControlYesNo(ListControl listControl)
        {
            Enum[] enumValues = EnumHelper.GetEnumValues(typeof(BooleanValue));
            FillListControl(listControl, enumValues);
        }

        internal static void FillComboBoxDPI(ComboBox cbx)
        {
            Int32[] dpis = Rasterize.CommonDPIs;

            cbx.BeginUpdate();
            // Items are stored as strings rather than Int32, so a selected entry must be parsed
            // back into a number.
            for (Int32 i = 0; i < dpis.Length; i++)
            {
                cbx.Items.Add(dpis[i].ToString());
            }
            cbx.EndUpdate();
            
        }
    }
}
