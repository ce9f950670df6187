/*
 * Shows the product name, its major.minor version and the licence state in a fixed dialog. The
 * single button is both accept and cancel button and returns DialogResult.OK, so Enter, Escape and
 * a click all close it alike.
 */
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    /// <summary>
    /// Info: product, version and the licence state.
    /// </summary>
    public class FrmAbout : Form
    {
        private PanelEx panelEx1;
        private LabelX labelProduct;
        private LabelX labelLicense;
        private ButtonX buttonOK;

        public FrmAbout()
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
            labelProduct.Text = AssemblyInfo.Product + " " + AssemblyInfo.VersionMajor + "." + AssemblyInfo.VersionMinor;
            // When IsDemo is set, the remaining days are shown; for example, 12 gives "Testversion
            // (noch 12 Tage gültig)".
            labelLicense.Text = License.IsDemo ? "Testversion (noch " + License.TimeRemaining + " Tage gültig)" : "Vollversion";
        }

        private void InitializeComponent()
        {
            panelEx1 = new PanelEx();
            labelProduct = new LabelX();
            labelLicense = new LabelX();
            buttonOK = new ButtonX();
            panelEx1.SuspendLayout();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(labelProduct);
            panelEx1.Controls.Add(labelLicense);
            panelEx1.Controls.Add(buttonOK);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Name = "panelEx1";

            // labelProduct
            labelProduct.Location = new Point(12, 12);
            labelProduct.Name = "labelProduct";
            labelProduct.Size = new Size(236, 20);

            // labelLicense
            labelLicense.Location = new Point(12, 38);
            labelLicense.Name = "labelLicense";
            labelLicense.Size = new Size(236, 20);

            // buttonOK
            buttonOK.ColorTable = eButtonColor.OrangeWithBackground;
            buttonOK.DialogResult = DialogResult.OK;
            buttonOK.Location = new Point(168, 70);
            buttonOK.Name = "buttonOK";
            buttonOK.Size = new Size(80, 22);
            buttonOK.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonOK.TabIndex = 0;
            buttonOK.Text = "&OK";

            // FrmAbout
            AcceptButton = buttonOK;
            CancelButton = buttonOK;
            ClientSize = new Size(260, 104);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmAbout";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Info";
            panelEx1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
