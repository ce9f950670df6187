namespace EasyRaster.UI
{
    using System;
    using System.Windows.Forms;
    using EasyRaster.WF;
    using MideNo;

    /// <summary>
    /// Dialog zum Konfigurieren der Zoom-Bereiche
    /// </summary>
    public partial class FrmConfigZooms : Form
    {
        #region Instanzvariablen

        /// <summary>Control zum Konfigurieren des Zooms</summary>
        private ZoomControl zoomControl = null;

        /// <summary>Identifikation des Zoom-Regions</summary>
        private ZoomRegion zoomRegion;

        /// <summary>Zooms die in der Zeichnung vorhanden sind</summary>
        private System.Collections.Generic.IList<Zoom> zooms;

        /// <summary>Zoom der gerade aktiv ist</summary>
        private Zoom currentZoom;

        #endregion


        #region Konstruktoren

        /// <summary>
        /// Erstellen einer neuen Instanz
        /// </summary>
        /// <param name="zoomRegion">Zoom-Bereich der konfiguriert wird</param>
        /// <param name="zooms">Zooms fuer die gerade aktive Zeichnung</param>
        public FrmConfigZooms(ZoomRegion zoomRegion, System.Collections.Generic.IList<Zoom> zooms)
        {
            if (zooms == null)
            {
                throw new ArgumentNullException("zooms");
            }

            InitializeComponent();

            // Icon zuweisen
            this.Icon = global::EasyRaster.Properties.Resources.easyRasterIcon32x32;

            this.zoomControl = new ZoomControl();
            this.zoomControl.Dock = DockStyle.Fill;
            this.zoomControl.TabIndex = 0;
            this.zoomControl.TabStop = false;
            this.zoomControl.MultipleFrames = false;
            this.zoomControl.FrameAdded += new EventHandler<FrameEventArgs>(zoomCtrl_FrameAdded);
            this.zoomControl.FrameDeleted += new EventHandler<FrameEventArgs>(zoomCtrl_FrameDeleted);
            this.zoomControl.FrameSelected += new EventHandler<FrameEventArgs>(zoomCtrl_FrameSelected);
            this.panelClientArea.Controls.Add(this.zoomControl);

            this.zoomRegion = zoomRegion;
            this.zooms = zooms;
            // An empty list throws here. For ZoomRegion.Label at least four zooms are needed,
            // because indexes 0 to 3 are read without checks.
            this.currentZoom = zooms[0];

            // The designer size becomes the smallest size the user can shrink the dialog to.
            this.MinimumSize = this.Size;

            InitControls();

            // Werte auf die GUI-Controls bringen
            TransferDataToGUI();
        }

        #endregion


        #region Initialisieren

        private void InitControls()
        {
            this.labelZoomRegion.Text = EnumHelper.GetEnumDescription(zoomRegion);

            // Zoom-Namen den Radiobuttons zuweisen                
            bool visible = (zoomRegion == ZoomRegion.Label);
            this.groupPanelLabelZoom.Visible = visible;
            this.groupPanelActiveLabelZoom.Visible = visible;
            // For other regions the combo box stays empty, so currentZoom remains zooms[0] and
            // only that zoom is edited.
            if (visible)
            {
                radioButtonZoom1.Text = zooms[0].Name;
                radioButtonZoom2.Text = zooms[1].Name;
                radioButtonZoom3.Text = zooms[2].Name;
                radioButtonZoom4.Text = zooms[3].Name;

                this.comboBoxLabelZoom.DisplayMember = "Name";
                this.comboBoxLabelZoom.ValueMember = "Id";
                this.comboBoxLabelZoom.BeginUpdate();
                this.comboBoxLabelZoom.Items.Add(zooms[0]);
                this.comboBoxLabelZoom.Items.Add(zooms[1]);
                this.comboBoxLabelZoom.Items.Add(zooms[2]);
                this.comboBoxLabelZoom.Items.Add(zooms[3]);
                this.comboBoxLabelZoom.EndUpdate();
                // Setting the index raises SelectedIndexChanged, which makes zooms[0] current and
                // draws it. zoomControl must therefore exist before InitControls runs.
                this.comboBoxLabelZoom.SelectedIndex = 0;
            }
        }

        #endregion


        #region Event-Handler

        /// <summary>
        /// EventHandler fuer Dialog geladen
        /// </summary>
        /// <param name="sender">Objekt das das Ereignis ausloest.</param>
        /// <param name="e">Ereignisparameter.</param>
        private void FrmZooms_Load(object sender, EventArgs e)
        {
            // Index 0 makes the Fill-docked zoomControl dock last, so it takes only the space left
            // between panelTop and panelBottom instead of lying beneath them.
            this.panelClientArea.Controls.SetChildIndex(this.zoomControl, 0);

            // Anzeigen der Zoom-Koordinaten
            CurrentZoomChanged();
        }

        /// <summary>
        /// Handler fuer Event wenn Frame hinzugefuegt wurde.
        /// </summary>
        private void zoomCtrl_FrameAdded(object sender, FrameEventArgs e)
        {
            CurrentFrameChanged(e.Frame);
        }

        /// <summary>
        /// Handler fuer Event wenn Frame geloescht wurde
        /// </summary>
        private void zoomCtrl_FrameDeleted(object sender, FrameEventArgs e)
        {
        }

        /// <summary>
        /// Handler fuer Event wenn Frame im PictureBox ausgewaehlt wurde
        /// </summary>
        private void zoomCtrl_FrameSelected(object sender, FrameEventArgs e)
        {
            CurrentFrameChanged(e.Frame);
        }
        
        #endregion


        #region Hilfsmethoden

        /// <summary>
        /// Versorgt die UI-Controls mit Werten
        /// </summary>
        private void TransferDataToGUI()
        {
            // Label's zuweisen                
            if (this.zoomRegion == ZoomRegion.Label)
            {
                this.radioButtonZoom1.Checked = zooms[0].IsActive;
                this.radioButtonZoom2.Checked = zooms[1].IsActive;
                this.radioButtonZoom3.Checked = zooms[2].IsActive;
                this.radioButtonZoom4.Checked = zooms[3].IsActive;
            }
        }

        /// <summary>
        /// Uebernimmt die Werte aus den UI-Controls
        /// </summary>
        private void TransferDataFromGUI()
        {
            if (this.zoomRegion == ZoomRegion.Label)
            {
                // Each zoom takes the state of its own button, so the saved IsActive flags match
                // exactly what was checked, including none.
                this.zooms[0].IsActive = this.radioButtonZoom1.Checked;
                this.zooms[1].IsActive = this.radioButtonZoom2.Checked;
                this.zooms[2].IsActive = this.radioButtonZoom3.Checked;
                this.zooms[3].IsActive = this.radioButtonZoom4.Checked;
            }
        }

        /// <summary>
        /// Validiert die Daten auf der GUI
        /// </summary>
        /// <returns>True bei Erfolg, False bei Fehler</returns>
        private static bool ValidateDataOnGUI()
        {
            return true;
        }

        /// <summary>
        /// Eventhandler buttonOK: Validieren die Eingaben. Im Fehlerfall Anzeigen des 
        /// Fehlers und rueckgaengig machen des DialogResultes, ansonsten das Speichern der 
        /// GUI-Daten in das Feldobjekt.
        /// </summary>
        /// <param name="sender">Objekt das das Ereignis ausloest.</param>
        /// <param name="e">Ereignisparameter.</param>
        private void buttonOK_Click(object sender, EventArgs e)
        {
            if (ValidateDataOnGUI())
            {
                TransferDataFromGUI();
            }
            else
            {
                // Setting None cancels the close that buttonOK's DialogResult of OK would
                // otherwise cause.
                this.DialogResult = DialogResult.None;
            }
        }

        #endregion


        #region Operationen
        
        /// <summary>
        /// Aktuellen Zoom anpassen mittels der uebergebenen Frame.
        /// Die Methode wird aufgerufen wenn ein Frame hinzugefuegt wurde, bzw
        /// bei der Auswahl eines Frames.
        /// </summary>
        /// <param name="frame">Frame von dem die Zoom-Koordinaten uebernommen werden sollen</param>
        private void CurrentFrameChanged(MRectangle frame)
        {
            // The frame is written into the caller's Zoom object at once. Cancel does not restore
            // the previous coordinates; only IsActive waits for OK.
            this.currentZoom.X = frame.X;
            this.currentZoom.Y = frame.Y;
            this.currentZoom.Width = frame.Width;
            this.currentZoom.Height = frame.Height;
            CurrentZoomDisplayCoordinates();
        }

        /// <summary>
        /// Anzeigen der Koordinaten vom Aktuellen Zoom
        /// </summary>
        private void CurrentZoomDisplayCoordinates()
        {
            // Zoom values are hundredths of a percent, so 2537 shows as 25.4. ToString uses the
            // current culture, so a German system shows 25,4.
            this.textBoxX.Text = Math.Round((((double)this.currentZoom.X) / 100d), 1).ToString();
            this.textBoxWidth.Text = Math.Round((((double)this.currentZoom.Width) / 100d), 1).ToString();
            this.textBoxY.Text = Math.Round((((double)this.currentZoom.Y) / 100d), 1).ToString();
            this.textBoxHeight.Text = Math.Round((((double)this.currentZoom.Height) / 100d), 1).ToString();
        }

        /// <summary>
        /// Den aktuell selektierten Zoom-Bereich im PictureBox anzeigen
        /// </summary>
        private void CurrentZoomChanged()
        {
            // Frames im ZoomControl setzen
            this.zoomControl.Frames.Clear();
            // The control gets a new rectangle built from the values, so later drags reach
            // currentZoom only through the FrameAdded and FrameSelected events.
            this.zoomControl.Frames.Add(new MRectangle(currentZoom.X, currentZoom.Y, currentZoom.Width, currentZoom.Height));
            this.zoomControl.Invalidate();

            CurrentZoomDisplayCoordinates();
        }
        #endregion

        private void comboBoxLabelZoom_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Index -1 means nothing is selected, and the current zoom is kept.
            if (this.comboBoxLabelZoom.SelectedIndex > -1)
            {
                this.currentZoom = this.comboBoxLabelZoom.SelectedItem as Zoom;
                CurrentZoomChanged();
            }
        }
    }
}
