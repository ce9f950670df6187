#region USING

///////////////////////////////////////////////////////////////////////////////
//                               USING
///////////////////////////////////////////////////////////////////////////////

using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Collections.Generic;
using DevComponents.DotNetBar;
using EasyRaster.UI;
using EasyRaster.WF;
using Leadtools.ImageProcessing.Color;
using MideNo;
using Leadtools.WinForms;

#endregion

namespace EasyRaster
{
    public partial class FrmEasyRaster : Form
    {
        #region ATTRIBUTES

        ///////////////////////////////////////////////////////////////////////////////
        //                               ATTRIBUTES
        ///////////////////////////////////////////////////////////////////////////////

        private ImageControl imageControl;
        /// <summary>
        /// Tracks whether an image is loaded; the HasImage property returns this flag as stored,
        /// without asking the image control.
        /// </summary>
        private bool hasImage;
        private bool busy;
        private bool canceled;
        private WF.Workflow workflow;
        private WorkflowController workflowController;
        private NumericInputWrapper numericInputWrapperScaleDPI;
        private NumericInputWrapper numericInputWrapperScaleFactor;
        private bool suppressComboBoxItemScaleEvents;
        private bool autoZoomReset;
        private Cursor prevCursor;
        private int dataEntryDlgExecCount;
        private FrmDataEntry frmDataEntry;
        private int manualConfirmResult;

        /// <summary>
        /// Workflows are read and written through the abstract WorkflowStore type, and the
        /// XML-backed implementation is the one chosen here.
        /// </summary>
        private WorkflowStore workflowStore = new WorkflowXmlStore();
        /// <summary>
        /// Maps each toolbar ButtonX to the work step it runs, so a single click handler can find
        /// the right IWorkStep from the sender.
        /// </summary>
        private Dictionary<ButtonX, IWorkStep> toolButtonToCommand = new Dictionary<ButtonX, IWorkStep>();
        /// <summary>
        /// Fixed identifiers for the toolbar commands, one per command; they are constant across
        /// runs so a command can be matched by Guid rather than by object reference.
        /// </summary>
        private Guid guidToolBarCommandDeskew = new Guid("10000000-0000-0000-0000-000000000000");
        private Guid guidToolBarCommandCrop = new Guid("20000000-0000-0000-0000-000000000000");
        private Guid guidToolBarCommandDespeckle1 = new Guid("30000000-0000-0000-0000-000000000000");
        private Guid guidToolBarCommandDespeckle2 = new Guid("40000000-0000-0000-0000-000000000000");
        private Guid guidToolBarCommandDespeckle3 = new Guid("50000000-0000-0000-0000-000000000000");
        private Guid guidToolBarCommandDespeckle4 = new Guid("60000000-0000-0000-0000-000000000000");
        /// <summary>
        /// Two separate ErrorProviders, one for the DPI input and one for the factor input, so an
        /// error icon on one combo box does not clear or replace the other's.
        /// </summary>
        private ErrorProvider errorProviderScaleDPI = new ErrorProvider();
        private ErrorProvider errorProviderScaleFactor = new ErrorProvider();
        /// <summary>
        /// Starts as true, so zoom changes are allowed until something clears this flag.
        /// </summary>
        private bool canChangeZoom = true;
        /// <summary>
        /// Created once with the form; the PaperFormats property hands out this same reference.
        /// </summary>
        private WF.PaperFormats paperFormats = new WF.PaperFormats();
        private ImageLoadOptions loadOptions = new ImageLoadOptions();
        private ImageSaveOptions saveOptions = new ImageSaveOptions();
        /// <summary>
        /// The default values are Size.Empty and Point(0,0), which count as "not set yet" for the
        /// data entry dialog's remembered size and position.
        /// </summary>
        private System.Drawing.Size dataEntryDlgSize = default(System.Drawing.Size);
        private System.Drawing.Point dataEntryDlgLocation = default(System.Drawing.Point);

        private IContainer components;
        private RibbonControl ribbonControl;
        private RibbonPanel ribbonPanelWorkflow;
        private RibbonBar ribbonBarWorkSteps;
        private ItemContainer itemContainerWorkSteps;
        private RibbonBar ribbonBarWorkflow;
        private RibbonPanel ribbonPanelStart;
        private RibbonTabItem tabWorkflow;
        private RibbonTabItem tabStart;
        private QatCustomizeItem qatCustomizeItem1;
        private StyleManager styleManager1;
        private SplitContainer splitContainer1;
        private RibbonBar ribbonBarFile;
        private ButtonItem buttonItemFileOpen;
        private ButtonItem buttonItemFileSave;
        private ButtonItem buttonItemFilePrint;
        private RibbonBar ribbonBarSymmetry;
        private ButtonItem buttonItemRotate90;
        private ButtonItem buttonItemRotate180;
        private ButtonItem buttonItemRotate270;
        private RibbonBar ribbonBarRaster;
        private RibbonBar ribbonBarDespeckle;
        private ButtonItem buttonItemDespeckle2x2;
        private ButtonItem buttonItemDespeckle3x3;
        private ButtonItem buttonItemDespeckle4x4;
        private RibbonBar ribbonBarZoom;
        private ButtonItem buttonItemZoomMinus;
        private ButtonItem buttonItemZoomPlus;
        private ButtonItem buttonItemZoomFull;
        private RibbonBar ribbonBarPicture;
        private ButtonItem buttonItemWorkflowManager;
        private ButtonItem buttonItemWorkflowStart;
        private OpenFileDialog openFileDialog;
        private SaveFileDialog saveFileDialog;
        private RibbonPanel ribbonPanelSettings;
        private RibbonTabItem tabSettings;
        private PanelEx panelToolbar;
        private ButtonX buttonCommandZoomFull;
        private ButtonX buttonCommandDespeckle4;
        private ButtonX buttonCommandDespeckle3;
        private ButtonX buttonCommandDespeckle2;
        private ButtonX buttonCommandDespeckle1;
        private ButtonX buttonCommandRotate90;
        private ButtonX buttonCommandRotate270;
        private ButtonX buttonCommandRotate180;
        private ButtonX buttonCommandFlip;
        private ButtonX buttonCommandCrop;
        private ButtonX buttonCommandDeskew;
        private ButtonX buttonCommandDeskewAuto;
        private ButtonItem buttonItemCrop;
        private ButtonItem buttonItemDeskew;
        private ButtonItem buttonItemCropDIN;
        private ButtonItem buttonItemFileClose;
        private ButtonItem buttonItemWorkflowPause;
        private ButtonItem buttonItemWorkflowStop;
        private LabelItem labelItem1;
        private ButtonItem buttonItemWorkflowClose;
        private ButtonItem buttonItemFlipHorizontal;
        private ButtonItem buttonItemFlipVertical;
        private FolderBrowserDialog folderBrowserDialog;
        private RibbonBar ribbonBarHelp;
        private ButtonItem buttonItemInfo;
        private ButtonItem buttonItemCropDINA4;
        private ButtonItem buttonItemDeskewAuto;
        private Bar statusBar;
        private RibbonBar ribbonBarColors;
        private ComboBoxItem comboBoxItemThemes;
        private ColorPickerDropDown colorPickerDropDownColors;
        private RibbonBar ribbonBarSystem;
        private ButtonItem buttonItemConfigGlobalZoom;
        private ButtonItem buttonItemConfigPaperFormats;
        private ButtonItem buttonItemLanguage;
        private SliderItem sliderItemZoom;
        private ButtonItem buttonItemCommandDespeckle4Cfg;
        private ButtonItem buttonItemCommandCropCfg;
        private ButtonItem buttonItemCommandDespeckle3Cfg;
        private ButtonItem buttonItemCommandDespeckle2Cfg;
        private ButtonItem buttonItemCommandDespeckle1Cfg;
        private ButtonItem buttonItemCommandDeskewCfg;
        private SuperTooltip superTooltip;
        private ButtonItem buttonItemCropAuto;
        private ControlContainerItem controlContainerItem1;
        private ApplicationButton applicationButton1;
        private ItemContainer itemContainer3;
        private ItemContainer itemContainer4;
        private ItemContainer itemContainer5;
        private ButtonItem buttonItem3;
        private ButtonItem buttonItem4;
        private ButtonItem buttonItem5;
        private ButtonItem buttonItem6;
        private ButtonItem buttonItem7;
        private ButtonItem buttonItem8;
        private GalleryContainer galleryContainer1;
        private LabelItem labelItem8;
        private ButtonItem buttonItem9;
        private ButtonItem buttonItem10;
        private ButtonItem buttonItem11;
        private ButtonItem buttonItem12;
        private ItemContainer itemContainer6;
        private ButtonItem buttonItem13;
        private ButtonItem buttonItem14;
        private ButtonItem buttonItem2;
        private ButtonItem buttonItemWorkflowNext;
        private ProgressBarItem progressBarItem;
        private LabelItem statusLabelItem1;
        private LabelItem statusLabelItem2;
        private LabelItem statusLabelItem3;
        private LabelItem statusLabelItem4;
        private ButtonItem buttonItemWorkflowRepeat;
        private ItemContainer itemContainerRasterize;
        private ComboBoxItem comboBoxItemScaleImageDPI;
        private ComboBoxItem comboBoxItemScaleImageDIN;
        private ComboBoxItem comboBoxItemScaleImageFactor;
        private ItemContainer itemContainer1;
        private LabelItem labelItemScaleImageDPI;
        private LabelItem labelItemScaleImageDIN;
        private LabelItem labelItemScaleImageFactor;
        private ButtonItem buttonItemFileSaveOptions;
        private ButtonItem buttonItemHelp;
        private ButtonItem buttonItemWorkflowSkip;
        private ButtonItem buttonItemFileLoadOptions;
        private ButtonItem buttonItem1;
        private RibbonBar ribbonBar1;
        private ControlContainerItem controlContainerItem2;
        private RibbonBar ribbonBarAnalysis;
        private ButtonItem buttonItemOCR;

        #endregion

        #region CONSTRUCTOR

        ///////////////////////////////////////////////////////////////////////////////
        //                               CONSTRUCTOR
        ///////////////////////////////////////////////////////////////////////////////

        #region PUBLIC METHODS

        /// <summary>
        /// Constructor
        /// </summary>
        public FrmEasyRaster()
        {
            // Must run first, because it creates splitContainer1, the ribbon items and the combo
            // boxes that every later line uses.
            InitializeComponent();
            // The image control is created in code rather than by the designer, and docking it
            // with Fill makes it take up the whole right-hand panel of the splitter.
            this.imageControl = new ImageControl();
            splitContainer1.Panel2.Controls.Add(this.imageControl);
            imageControl.Dock = DockStyle.Fill;

            // Fills the scale combo boxes and the crop submenu, then sets up tooltips and zoom
            // controls, before any image control events are wired.
            InitRibbonBarControls();
            InitRibbonBarTooltips();
            InitZoomControls();

            // Each handler is attached only once, here, so the form reacts to busy/ready state,
            // interactive results, progress, zoom and right-click from the image control for as
            // long as the form lives.
            imageControl.Busy += new EventHandler<EventArgs>(ucImageControl_Busy);
            imageControl.Ready += new EventHandler<EventArgs>(ucImageControl_Ready);
            imageControl.InteractiveResult += new EventHandler<InteractionEventArgs>(ucImageControl_InteractiveResult);
            imageControl.Progress += new EventHandler<ProgressEventArgs>(ucImageControl_Progress);
            imageControl.ZoomValueChanged += new EventHandler<ZoomEventArgs>(ucImageControl_ZoomValueChanged);
            imageControl.RMouseDown += new EventHandler<EventArgs>(ucImageControl_RMouseDown);

            // The analysis bar and OCR button are hidden at start, and nothing in this constructor
            // makes them visible again.
            ribbonBarAnalysis.Visible = false;
            buttonItemOCR.Visible = false;
            // The three scale inputs start disabled; nothing in this constructor enables them.
            comboBoxItemScaleImageDPI.Enabled = false;
            comboBoxItemScaleImageDIN.Enabled = false;
            comboBoxItemScaleImageFactor.Enabled = false;

            // The title is built from assembly metadata, for example "Product 1.2" for major
            // version 1 and minor version 2.
            this.Text = AssemblyInfo.Product + " " + AssemblyInfo.VersionMajor + "." + AssemblyInfo.VersionMinor;
            // In demo mode the title gets a German suffix meaning "test version (valid for N more
            // days)", where N is License.TimeRemaining.
            if (License.IsDemo)
            {
                this.Text += " - Testversion (noch " + License.TimeRemaining + " Tage gültig)";
            }
        }

        #endregion

        #region PRIVATE METHODS

        /// <summary>
        /// Initializes Ribbon Bar controls.
        /// </summary>
        private void InitRibbonBarControls()
        {
            // Funktion ScaleImage: Skalierung auf DPI oder DINFormat oder Faktor
            // Befüllen der Comboboxen comboBoxItemScaleImageDIN und comboBoxItemScaleImageDPI
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA0));
            // Eight entries are added, A0 through A7, in size order from largest to smallest, each
            // shown with the text from EnumHelper.DinFormatToString. The combo box holds these
            // strings, not DinFormat values.
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA1));
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA2));
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA3));
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA4));
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA5));
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA6));
            this.comboBoxItemScaleImageDIN.Items.Add(EnumHelper.DinFormatToString(DinFormat.DinA7));
            // The DPI list is filled from Rasterize.CommonDPIs in that sequence's order, and each
            // entry is stored as a boxed int.
            foreach (int dpi in Rasterize.CommonDPIs)
            {
                this.comboBoxItemScaleImageDPI.Items.Add(dpi);
            }
            // Interface NumericInput: macht einen String numerisch Entweder nur tatsächliche Zahlen (DPI)
            // oder Zahlen mit Vorzeichen vorne (Faktor)  
            numericInputWrapperScaleDPI = new NumericInputWrapper(this.comboBoxItemScaleImageDPI.ComboBoxEx, false);
            // KeyUp fires after the wrapper has had the key, so the handler sees the text the
            // wrapper let through.
            this.comboBoxItemScaleImageDPI.ComboBoxEx.KeyUp += new KeyEventHandler(comboBoxItemScaleImageDPI_KeyUp);
            // Befüllen der Combobox comboBoxItemScaleImageFactor
            numericInputWrapperScaleFactor = new NumericInputWrapper(this.comboBoxItemScaleImageFactor.ComboBoxEx, true);
            this.comboBoxItemScaleImageFactor.ComboBoxEx.KeyUp += new KeyEventHandler(comboBoxItemScaleImageFactor_KeyUp);
            // Seven preset factors are stored as boxed floats: four reductions and enlargements on
            // either side of 1. The value 1.0 is left out of the list.
            this.comboBoxItemScaleImageFactor.Items.Add(0.25F);
            this.comboBoxItemScaleImageFactor.Items.Add(0.5F);
            this.comboBoxItemScaleImageFactor.Items.Add(0.75F);
            this.comboBoxItemScaleImageFactor.Items.Add(1.25F);
            this.comboBoxItemScaleImageFactor.Items.Add(1.5F);
            this.comboBoxItemScaleImageFactor.Items.Add(1.75F);
            this.comboBoxItemScaleImageFactor.Items.Add(2.0F);
            // Ende Funktion ScaleImage: Skalierung auf DPI oder DINFormat oder Faktor 
            // Befüllen des SubItems des Buttons zum Croppen
            this.buttonItemCropDIN.SubItems.Clear();             
            
            // The crop submenu offers only A0 to A5, fewer formats than the eight in the scale
            // combo box.
            foreach (DinFormat format in new DinFormat[] { DinFormat.DinA0, DinFormat.DinA1, DinFormat.DinA2, DinFormat.DinA3, DinFormat.DinA4, DinFormat.DinA5 })
            {
                // The item name joins a fixed prefix with the enum name, for example
                // "buttonItemDINFrameDinA4", so each submenu item gets its own name.
                ButtonItem buttonItem = new ButtonItem("buttonItemDINFrame" + format.ToString(), EnumHelper.DinFormatToString(format));
                // The DinFormat is kept in Tag so the one shared click handler can read which
                // format was chosen from the sender, without checking names.
                buttonItem.Tag = format;
                buttonItem.Click += new EventHandler(buttonItemCropDINA_Click);
                // Only A4 starts checked, which makes it the crop format selected before the user
                // picks another one.
                buttonItem.Checked = (format == DinFormat.DinA4);
                buttonItemCropDIN.SubItems.Add(buttonItem);
            }
            // Befüllen der Combobox für die Themenfarben
            foreach (eStyle eThemes in System.Enum.GetValues(typeof(eStyle)))
            {
                this.comboBoxItemThemes.Items.Add(eThemes);
            }
        }
        #endregion

        #endregion

        #region PUBLIC PROPERTIES

        ///////////////////////////////////////////////////////////////////////////////
        //                               PUBLIC PROPERTIES
        ///////////////////////////////////////////////////////////////////////////////

        internal WF.Workflow Workflow
        {
            // Callers get the same Workflow reference the form uses internally, not a copy.
            get
            {
                // Null until SetWorkflow loads a workflow and again after it is closed, so callers
                // must handle null.
                return this.workflow;
            }
        }

        /// <summary>
        /// Returns whether the image control has an Image loaded.
        /// </summary>
        public bool HasImage
        {
            // Reflects the hasImage field as last assigned by the form, not a live check of the
            // image control.
            get
            {
                return this.hasImage;
            }
        }


        /// <summary>
        /// Returns the ImageInfo of the seleceted Image.
        /// </summary>
        public ImageInfo ImageInfo
        {
            // Passes through to the image control, so the result depends entirely on what the
            // control currently holds.
            get
            {
                return this.imageControl.ImageInfo;
            }
        }

        /// <summary>
        /// Returns the settings of the image save process.
        /// </summary>
        public ImageSaveOptions ImageSaveOptions
        {
            // Returns the image control's save options, not the saveOptions field declared on this
            // form; the two are separate objects.
            get
            {
                return this.imageControl.ImageSaveOptions;
            }
        }

        /// <summary>
        /// Returns a collection of standard paper formats and their font sizes.
        /// </summary>
        public WF.PaperFormats PaperFormats
	    {
            // Returns the field's reference, not a copy, so changes made by a caller are also seen
            // by the form.
            get { return this.paperFormats; }
	    }

        /// <summary>
        /// Returns the open main form of the application.
        /// </summary>
        internal static FrmEasyRaster Instance
        {
            // Static access to the main form from anywhere in the assembly, without passing the
            // form instance around.
            get
            {
                // Application.OpenForms is searched by the form's Name property, so this finds the
                // form only while it is open and named "FrmEasyRaster". When no open form matches,
                // the indexer returns null and so does this property.
                return (FrmEasyRaster)Application.OpenForms["FrmEasyRaster"];
            }
        }

        #endregion
    }
}
