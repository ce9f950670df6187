/*
 * Shows a modal prompt during a workflow and records whether to stop, continue, or continue while
 * skipping the current cycle; callers read the choice from ContinueWorkflow and SkipWorkflowCycle
 * after the dialog closes. Each button sets these flags and closes the dialog through its
 * DialogResult. Given a waiting period, a one-second timer counts down on a label and, when it
 * runs out, closes the dialog as if Continue had been pressed.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using EasyRaster.Properties;

namespace EasyRaster.UI
{
    public class FrmConfirm : Form
    {
        private int timeElapsed;
        private int waitingPeriod;

        private bool continueWorkflow;
        private bool skipWorkflowCycle;

        private IContainer components;
        private PanelEx panelEx1;
        private LabelX labelTimeElapsed;
        private LabelX labelConfirmText;
        private ButtonX buttonStop;
        private ButtonX buttonContinue;
        private Timer timerWaitingPeriod;
        private ButtonX buttonSkip;

        public bool ContinueWorkflow
        {
            get { return continueWorkflow; }
        }

        public bool SkipWorkflowCycle
        {
            get { return skipWorkflowCycle; }
        }

        public FrmConfirm()
        {
            InitializeComponent();

            Icon = Resources.easyRasterIcon32x32;

            buttonStop.Tooltip = "Workflow anhalten.";
            buttonContinue.Tooltip = "Im Workflow fortfahren";
            buttonSkip.Tooltip = "Aktuellen Arbeitszyklus ohne Speichern von Daten verlassen und mit nächstem Arbeitszyklus fortfahren.";

            // Without a waiting period the timer never starts, and -1 blanks the countdown label.
            SetTimeElapsed(-1);
        }

        public FrmConfirm(int waitingPeriod)
        {
            InitializeComponent();
            Icon = Resources.easyRasterIcon32x32;
            // Stored in milliseconds to match the timer interval; 5 seconds becomes 5000.
            this.waitingPeriod = (1000*waitingPeriod);

            SetTimeElapsed(0);
        }

        private void timerWaitingPeriod_Tick(object sender, EventArgs e)
        {
            // Adds the interval rather than counting ticks, so the sum stays in milliseconds: with
            // 5000, the fifth tick reaches 5000, shows 0 Sekunden and closes.
            timeElapsed += timerWaitingPeriod.Interval;

            SetTimeElapsed(timeElapsed);

            if (timeElapsed >= waitingPeriod)
            {
                continueWorkflow = true;
                Close();
            }
        }

        private void FrmManualConfirmation_Shown(object sender, EventArgs e)
        {
            // Starting on Shown rather than in the constructor keeps the countdown from running
            // before the dialog is visible.
            if (waitingPeriod > 0)
                timerWaitingPeriod.Start();
        }

        private void FrmManualConfirmation_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (waitingPeriod > 0)
                timerWaitingPeriod.Stop();
        }

        private void buttonStop_Click(object sender, EventArgs e)
        {
            continueWorkflow = false;
        }

        private void buttonContinue_Click(object sender, EventArgs e)
        {
            continueWorkflow = true;
        }

        private void buttonSkip_Click(object sender, EventArgs e)
        {
            continueWorkflow = true;
            skipWorkflowCycle = true;
        }

        private void SetTimeElapsed(int milliSeconds)
        {
            if (milliSeconds < 0)
            {
                labelTimeElapsed.Text = string.Empty;
                return;
            }

            // Integer division truncates the remaining milliseconds to whole seconds, e.g. (5000 -
            // 1000) / 1000 = 4.
            int timeLeftInSeconds = ((waitingPeriod - milliSeconds)/ 1000);
            labelTimeElapsed.Text = (timeLeftInSeconds).ToString() + " Sekunden";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new Container();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmConfirm));
            panelEx1 = new PanelEx();
            buttonSkip = new ButtonX();
            labelTimeElapsed = new LabelX();
            labelConfirmText = new LabelX();
            buttonStop = new ButtonX();
            buttonContinue = new ButtonX();
            timerWaitingPeriod = new Timer(components);
            panelEx1.SuspendLayout();
            SuspendLayout();

            // panelEx1
            panelEx1.CanvasColor = SystemColors.Control;
            panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            panelEx1.Controls.Add(buttonSkip);
            panelEx1.Controls.Add(labelTimeElapsed);
            panelEx1.Controls.Add(labelConfirmText);
            panelEx1.Controls.Add(buttonStop);
            panelEx1.Controls.Add(buttonContinue);
            panelEx1.Dock = DockStyle.Fill;
            panelEx1.Location = new Point(0, 0);
            panelEx1.Name = "panelEx1";
            panelEx1.Size = new Size(304, 115);
            panelEx1.Style.Alignment = StringAlignment.Center;
            panelEx1.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            panelEx1.Style.BackColor2.ColorSchemePart = eColorSchemePart.PanelBackground2;
            panelEx1.Style.Border = eBorderType.SingleLine;
            panelEx1.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            panelEx1.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            panelEx1.Style.GradientAngle = 90;
            panelEx1.TabIndex = 0;

            // buttonSkip
            buttonSkip.AccessibleRole = AccessibleRole.PushButton;
            buttonSkip.ColorTable = eButtonColor.OrangeWithBackground;
            buttonSkip.DialogResult = DialogResult.OK;
            buttonSkip.Image = Resources.Skip;
            buttonSkip.ImageFixedSize = new Size(16, 16);
            buttonSkip.ImagePosition = eImagePosition.Right;
            buttonSkip.Location = new Point(112, 80);
            buttonSkip.Name = "buttonSkip";
            buttonSkip.Size = new Size(80, 23);
            buttonSkip.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonSkip.TabIndex = 4;
            buttonSkip.Text = "Verwerfen";
            buttonSkip.Click += new EventHandler(buttonSkip_Click);

            // labelTimeElapsed
            labelTimeElapsed.BackgroundStyle.CornerType = eCornerType.Square;
            labelTimeElapsed.Location = new Point(12, 41);
            labelTimeElapsed.Name = "labelTimeElapsed";
            labelTimeElapsed.Size = new Size(280, 23);
            labelTimeElapsed.TabIndex = 3;
            labelTimeElapsed.Text = "10 s";
            labelTimeElapsed.TextAlignment = StringAlignment.Center;

            // labelConfirmText
            labelConfirmText.BackgroundStyle.CornerType = eCornerType.Square;
            labelConfirmText.Location = new Point(12, 12);
            labelConfirmText.Name = "labelConfirmText";
            labelConfirmText.Size = new Size(280, 23);
            labelConfirmText.TabIndex = 2;
            labelConfirmText.Text = "Warten auf Bestätigung";
            labelConfirmText.TextAlignment = StringAlignment.Center;

            // buttonStop
            buttonStop.AccessibleRole = AccessibleRole.PushButton;
            buttonStop.ColorTable = eButtonColor.OrangeWithBackground;
            buttonStop.DialogResult = DialogResult.Cancel;
            buttonStop.Image = Resources.Pause;
            buttonStop.ImageFixedSize = new Size(16, 16);
            buttonStop.ImagePosition = eImagePosition.Right;
            buttonStop.Location = new Point(12, 80);
            buttonStop.Name = "buttonStop";
            buttonStop.Size = new Size(80, 23);
            buttonStop.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonStop.TabIndex = 2;
            buttonStop.Text = "Anhalten";
            buttonStop.Click += new EventHandler(buttonStop_Click);

            // buttonContinue
            buttonContinue.AccessibleRole = AccessibleRole.PushButton;
            buttonContinue.ColorTable = eButtonColor.OrangeWithBackground;
            buttonContinue.DialogResult = DialogResult.OK;
            buttonContinue.Image = Resources.Next;
            buttonContinue.ImageFixedSize = new Size(16, 16);
            buttonContinue.ImagePosition = eImagePosition.Right;
            buttonContinue.Location = new Point(212, 80);
            buttonContinue.Name = "buttonContinue";
            buttonContinue.Size = new Size(80, 23);
            buttonContinue.Style = eDotNetBarStyle.StyleManagerControlled;
            buttonContinue.TabIndex = 1;
            buttonContinue.Text = "Weiter";
            buttonContinue.Click += new EventHandler(buttonContinue_Click);

            // timerWaitingPeriod
            timerWaitingPeriod.Interval = 1000;
            timerWaitingPeriod.Tick += new EventHandler(timerWaitingPeriod_Tick);

            // FrmConfirm
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(304, 115);
            Controls.Add(panelEx1);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmConfirm";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Manuell Bestätigen";
            FormClosed += new FormClosedEventHandler(FrmManualConfirmation_FormClosed);
            Shown += new EventHandler(FrmManualConfirmation_Shown);
            panelEx1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
