using System.Drawing;
using System.IO;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace EasyRaster
{
    public partial class FrmEasyRaster : Form
    {
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmEasyRaster));
            this.ribbonControl = new DevComponents.DotNetBar.RibbonControl();
            this.ribbonPanelStart = new DevComponents.DotNetBar.RibbonPanel();
            this.ribbonBarAnalysis = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemOCR = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarHelp = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemHelp = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemInfo = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarDespeckle = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemDespeckle2x2 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemDespeckle3x3 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemDespeckle4x4 = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarZoom = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemZoomMinus = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemZoomPlus = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemZoomFull = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarRaster = new DevComponents.DotNetBar.RibbonBar();
            this.itemContainer1 = new DevComponents.DotNetBar.ItemContainer();
            this.labelItemScaleImageDPI = new DevComponents.DotNetBar.LabelItem();
            this.labelItemScaleImageDIN = new DevComponents.DotNetBar.LabelItem();
            this.labelItemScaleImageFactor = new DevComponents.DotNetBar.LabelItem();
            this.itemContainerRasterize = new DevComponents.DotNetBar.ItemContainer();
            this.comboBoxItemScaleImageDPI = new DevComponents.DotNetBar.ComboBoxItem();
            this.comboBoxItemScaleImageDIN = new DevComponents.DotNetBar.ComboBoxItem();
            this.comboBoxItemScaleImageFactor = new DevComponents.DotNetBar.ComboBoxItem();
            this.ribbonBarSymmetry = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemRotate90 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemRotate180 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemRotate270 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFlipHorizontal = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFlipVertical = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarPicture = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemDeskew = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemDeskewAuto = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemCrop = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemCropAuto = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemCropDIN = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemCropDINA4 = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarFile = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemFileOpen = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFileLoadOptions = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFileSave = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFileSaveOptions = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFilePrint = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemFileClose = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonPanelWorkflow = new DevComponents.DotNetBar.RibbonPanel();
            this.ribbonBarWorkSteps = new DevComponents.DotNetBar.RibbonBar();
            this.itemContainerWorkSteps = new DevComponents.DotNetBar.ItemContainer();
            this.ribbonBarWorkflow = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemWorkflowManager = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowStart = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowPause = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowStop = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowRepeat = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowSkip = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowNext = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemWorkflowClose = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonPanelSettings = new DevComponents.DotNetBar.RibbonPanel();
            this.ribbonBarSystem = new DevComponents.DotNetBar.RibbonBar();
            this.buttonItemConfigGlobalZoom = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemConfigPaperFormats = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItemLanguage = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBarColors = new DevComponents.DotNetBar.RibbonBar();
            this.comboBoxItemThemes = new DevComponents.DotNetBar.ComboBoxItem();
            this.colorPickerDropDownColors = new DevComponents.DotNetBar.ColorPickerDropDown();
            this.applicationButton1 = new DevComponents.DotNetBar.ApplicationButton();
            this.itemContainer3 = new DevComponents.DotNetBar.ItemContainer();
            this.itemContainer4 = new DevComponents.DotNetBar.ItemContainer();
            this.itemContainer5 = new DevComponents.DotNetBar.ItemContainer();
            this.buttonItem3 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem4 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem5 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem6 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem7 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem8 = new DevComponents.DotNetBar.ButtonItem();
            this.galleryContainer1 = new DevComponents.DotNetBar.GalleryContainer();
            this.labelItem8 = new DevComponents.DotNetBar.LabelItem();
            this.buttonItem9 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem10 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem11 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem12 = new DevComponents.DotNetBar.ButtonItem();
            this.itemContainer6 = new DevComponents.DotNetBar.ItemContainer();
            this.buttonItem13 = new DevComponents.DotNetBar.ButtonItem();
            this.buttonItem14 = new DevComponents.DotNetBar.ButtonItem();
            this.tabStart = new DevComponents.DotNetBar.RibbonTabItem();
            this.tabWorkflow = new DevComponents.DotNetBar.RibbonTabItem();
            this.tabSettings = new DevComponents.DotNetBar.RibbonTabItem();
            this.buttonItem2 = new DevComponents.DotNetBar.ButtonItem();
            this.qatCustomizeItem1 = new DevComponents.DotNetBar.QatCustomizeItem();
            this.styleManager1 = new DevComponents.DotNetBar.StyleManager(this.components);
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.panelToolbar = new DevComponents.DotNetBar.PanelEx();
            this.buttonCommandZoomFull = new DevComponents.DotNetBar.ButtonX();
            this.buttonCommandDespeckle4 = new DevComponents.DotNetBar.ButtonX();
            this.buttonItemCommandDespeckle4Cfg = new DevComponents.DotNetBar.ButtonItem();
            this.buttonCommandDespeckle3 = new DevComponents.DotNetBar.ButtonX();
            this.buttonItemCommandDespeckle3Cfg = new DevComponents.DotNetBar.ButtonItem();
            this.buttonCommandDespeckle2 = new DevComponents.DotNetBar.ButtonX();
            this.buttonItemCommandDespeckle2Cfg = new DevComponents.DotNetBar.ButtonItem();
            this.buttonCommandDespeckle1 = new DevComponents.DotNetBar.ButtonX();
            this.buttonItemCommandDespeckle1Cfg = new DevComponents.DotNetBar.ButtonItem();
            this.buttonCommandRotate90 = new DevComponents.DotNetBar.ButtonX();
            this.buttonCommandRotate270 = new DevComponents.DotNetBar.ButtonX();
            this.buttonCommandRotate180 = new DevComponents.DotNetBar.ButtonX();
            this.buttonCommandFlip = new DevComponents.DotNetBar.ButtonX();
            this.buttonCommandCrop = new DevComponents.DotNetBar.ButtonX();
            this.buttonItemCommandCropCfg = new DevComponents.DotNetBar.ButtonItem();
            this.buttonCommandDeskew = new DevComponents.DotNetBar.ButtonX();
            this.buttonItemCommandDeskewCfg = new DevComponents.DotNetBar.ButtonItem();
            this.buttonCommandDeskewAuto = new DevComponents.DotNetBar.ButtonX();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.labelItem1 = new DevComponents.DotNetBar.LabelItem();
            this.folderBrowserDialog = new System.Windows.Forms.FolderBrowserDialog();
            this.statusBar = new DevComponents.DotNetBar.Bar();
            this.statusLabelItem1 = new DevComponents.DotNetBar.LabelItem();
            this.statusLabelItem2 = new DevComponents.DotNetBar.LabelItem();
            this.statusLabelItem3 = new DevComponents.DotNetBar.LabelItem();
            this.statusLabelItem4 = new DevComponents.DotNetBar.LabelItem();
            this.progressBarItem = new DevComponents.DotNetBar.ProgressBarItem();
            this.sliderItemZoom = new DevComponents.DotNetBar.SliderItem();
            this.superTooltip = new DevComponents.DotNetBar.SuperTooltip();
            this.controlContainerItem1 = new DevComponents.DotNetBar.ControlContainerItem();
            this.buttonItem1 = new DevComponents.DotNetBar.ButtonItem();
            this.ribbonBar1 = new DevComponents.DotNetBar.RibbonBar();
            this.controlContainerItem2 = new DevComponents.DotNetBar.ControlContainerItem();
            this.ribbonControl.SuspendLayout();
            this.ribbonPanelStart.SuspendLayout();
            this.ribbonPanelWorkflow.SuspendLayout();
            this.ribbonPanelSettings.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.panelToolbar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.statusBar)).BeginInit();
            this.SuspendLayout();
            // 
            // ribbonControl
            // 
            this.ribbonControl.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.ribbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonControl.Controls.Add(this.ribbonPanelStart);
            this.ribbonControl.Controls.Add(this.ribbonPanelWorkflow);
            this.ribbonControl.Controls.Add(this.ribbonPanelSettings);
            this.ribbonControl.Dock = System.Windows.Forms.DockStyle.Top;
            this.ribbonControl.ForeColor = System.Drawing.Color.Black;
            this.ribbonControl.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.applicationButton1,
            this.tabStart,
            this.tabWorkflow,
            this.tabSettings});
            this.ribbonControl.KeyTipsFont = new System.Drawing.Font("Tahoma", 7F);
            this.ribbonControl.Location = new System.Drawing.Point(0, 0);
            this.ribbonControl.Name = "ribbonControl";
            this.ribbonControl.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            // 
            // 
            // 
            this.ribbonControl.QuickToolbarItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItem2,
            this.qatCustomizeItem1});
            this.ribbonControl.Size = new System.Drawing.Size(1527, 120);
            this.ribbonControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            // 
            // 
            // 
            this.ribbonControl.SystemText.MaximizeRibbonText = "&Maximize the Ribbon";
            this.ribbonControl.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon";
            this.ribbonControl.SystemText.QatAddItemText = "&Add to Quick Access Toolbar";
            this.ribbonControl.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>";
            this.ribbonControl.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar...";
            this.ribbonControl.SystemText.QatDialogAddButton = "&Add >>";
            this.ribbonControl.SystemText.QatDialogCancelButton = "Cancel";
            this.ribbonControl.SystemText.QatDialogCaption = "Customize Quick Access Toolbar";
            this.ribbonControl.SystemText.QatDialogCategoriesLabel = "&Choose commands from:";
            this.ribbonControl.SystemText.QatDialogOkButton = "OK";
            this.ribbonControl.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon";
            this.ribbonControl.SystemText.QatDialogRemoveButton = "&Remove";
            this.ribbonControl.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon";
            this.ribbonControl.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon";
            this.ribbonControl.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar";
            this.ribbonControl.TabGroupHeight = 14;
            this.ribbonControl.TabIndex = 1;
            this.ribbonControl.Text = "ribbonControl1";
            // 
            // ribbonPanelStart
            // 
            this.ribbonPanelStart.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonPanelStart.Controls.Add(this.ribbonBarAnalysis);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarHelp);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarDespeckle);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarZoom);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarRaster);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarSymmetry);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarPicture);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarFile);
            this.ribbonPanelStart.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelStart.Location = new System.Drawing.Point(0, 25);
            this.ribbonPanelStart.Name = "ribbonPanelStart";
            this.ribbonPanelStart.Padding = new System.Windows.Forms.Padding(3, 0, 3, 3);
            this.ribbonPanelStart.Size = new System.Drawing.Size(1527, 92);
            // 
            // 
            // 
            this.ribbonPanelStart.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonPanelStart.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonPanelStart.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelStart.TabIndex = 2;
            // 
            // ribbonBarAnalysis
            // 
            this.ribbonBarAnalysis.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarAnalysis.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarAnalysis.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarAnalysis.ContainerControlProcessDialogKey = true;
            this.ribbonBarAnalysis.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemOCR});
            this.ribbonBarAnalysis.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarAnalysis.Location = new System.Drawing.Point(1384, 0);
            this.ribbonBarAnalysis.Name = "ribbonBarAnalysis";
            this.ribbonBarAnalysis.Size = new System.Drawing.Size(94, 89);
            this.ribbonBarAnalysis.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarAnalysis.TabIndex = 7;
            this.ribbonBarAnalysis.Text = "Analyse";
            // 
            // 
            // 
            this.ribbonBarAnalysis.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarAnalysis.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemOCR
            // 
            this.buttonItemOCR.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemOCR.Image = global::EasyRaster.Properties.Resources.Workflow;
            this.buttonItemOCR.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemOCR.Name = "buttonItemOCR";
            this.buttonItemOCR.SubItemsExpandWidth = 14;
            this.buttonItemOCR.Text = "OCR-Lesen";
            this.buttonItemOCR.Click += new System.EventHandler(buttonItemOCR_Click);
            // 
            // ribbonBarHelp
            // 
            this.ribbonBarHelp.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarHelp.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarHelp.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarHelp.ContainerControlProcessDialogKey = true;
            this.ribbonBarHelp.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemHelp,
            this.buttonItemInfo});
            this.ribbonBarHelp.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarHelp.Location = new System.Drawing.Point(1216, 0);
            this.ribbonBarHelp.Name = "ribbonBarHelp";
            this.ribbonBarHelp.Size = new System.Drawing.Size(162, 90);
            this.ribbonBarHelp.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarHelp.TabIndex = 6;
            this.ribbonBarHelp.Text = "Hilfe";
            // 
            // 
            // 
            this.ribbonBarHelp.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarHelp.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemHelp
            // 
            this.buttonItemHelp.Image = global::EasyRaster.Properties.Resources.Help;
            this.buttonItemHelp.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemHelp.Name = "buttonItemHelp";
            this.buttonItemHelp.SubItemsExpandWidth = 14;
            this.buttonItemHelp.Text = "Handbuch";
            this.buttonItemHelp.Click += new System.EventHandler(buttonItemHelp_Click);
            // 
            // buttonItemInfo
            // 
            this.buttonItemInfo.Image = global::EasyRaster.Properties.Resources.Info;
            this.buttonItemInfo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemInfo.Name = "buttonItemInfo";
            this.buttonItemInfo.SubItemsExpandWidth = 14;
            this.buttonItemInfo.Text = "Info";
            this.buttonItemInfo.Click += new System.EventHandler(buttonItemInfo_Click);
            // 
            // ribbonBarDespeckle
            // 
            this.ribbonBarDespeckle.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarDespeckle.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarDespeckle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarDespeckle.ContainerControlProcessDialogKey = true;
            this.ribbonBarDespeckle.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemDespeckle2x2,
            this.buttonItemDespeckle3x3,
            this.buttonItemDespeckle4x4});
            this.ribbonBarDespeckle.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarDespeckle.Location = new System.Drawing.Point(981, 0);
            this.ribbonBarDespeckle.Name = "ribbonBarDespeckle";
            this.ribbonBarDespeckle.Size = new System.Drawing.Size(99, 90);
            this.ribbonBarDespeckle.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarDespeckle.TabIndex = 5;
            this.ribbonBarDespeckle.Text = "Bereinigen";
            // 
            // 
            // 
            this.ribbonBarDespeckle.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarDespeckle.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemDespeckle2x2
            // 
            this.buttonItemDespeckle2x2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemDespeckle2x2.Image = global::EasyRaster.Properties.Resources.Despeckle2x2;
            this.buttonItemDespeckle2x2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemDespeckle2x2.Name = "buttonItemDespeckle2x2";
            this.buttonItemDespeckle2x2.Text = "2x2";
            this.buttonItemDespeckle2x2.Tooltip = "Bereinigen 2x2";
            this.buttonItemDespeckle2x2.Click += new System.EventHandler(buttonItemDespeckle2x2_Click);
            // 
            // buttonItemDespeckle3x3
            // 
            this.buttonItemDespeckle3x3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemDespeckle3x3.Image = global::EasyRaster.Properties.Resources.Despeckle3x3;
            this.buttonItemDespeckle3x3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemDespeckle3x3.Name = "buttonItemDespeckle3x3";
            this.buttonItemDespeckle3x3.Text = "3x3";
            this.buttonItemDespeckle3x3.Tooltip = "Bereinigen 3x3";
            this.buttonItemDespeckle3x3.Click += new System.EventHandler(buttonItemDespeckle3x3_Click);
            // 
            // buttonItemDespeckle4x4
            // 
            this.buttonItemDespeckle4x4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemDespeckle4x4.Image = ((System.Drawing.Image)(resources.GetObject("buttonItemDespeckle4x4.Image")));
            this.buttonItemDespeckle4x4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemDespeckle4x4.Name = "buttonItemDespeckle4x4";
            this.buttonItemDespeckle4x4.Text = "4x4";
            this.buttonItemDespeckle4x4.Tooltip = "Bereinigen 4x4";
            this.buttonItemDespeckle4x4.Click += new System.EventHandler(buttonItemDespeckle4x4_Click);
            // 
            // ribbonBarZoom
            // 
            this.ribbonBarZoom.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarZoom.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarZoom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarZoom.ContainerControlProcessDialogKey = true;
            this.ribbonBarZoom.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemZoomMinus,
            this.buttonItemZoomPlus,
            this.buttonItemZoomFull});
            this.ribbonBarZoom.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarZoom.Location = new System.Drawing.Point(1082, 0);
            this.ribbonBarZoom.Name = "ribbonBarZoom";
            this.ribbonBarZoom.Size = new System.Drawing.Size(132, 90);
            this.ribbonBarZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarZoom.TabIndex = 4;
            this.ribbonBarZoom.Text = "Zoom";
            // 
            // 
            // 
            this.ribbonBarZoom.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarZoom.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemZoomMinus
            // 
            this.buttonItemZoomMinus.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemZoomMinus.Image = global::EasyRaster.Properties.Resources.Minus;
            this.buttonItemZoomMinus.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemZoomMinus.Name = "buttonItemZoomMinus";
            this.buttonItemZoomMinus.Text = "Kleiner";
            this.buttonItemZoomMinus.Tooltip = "Verkleinern";
            this.buttonItemZoomMinus.Click += new System.EventHandler(buttonItemZoomMinus_Click);
            // 
            // buttonItemZoomPlus
            // 
            this.buttonItemZoomPlus.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemZoomPlus.Image = global::EasyRaster.Properties.Resources.Plus;
            this.buttonItemZoomPlus.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemZoomPlus.Name = "buttonItemZoomPlus";
            this.buttonItemZoomPlus.Text = "Größer";
            this.buttonItemZoomPlus.Tooltip = "Vergrößern";
            this.buttonItemZoomPlus.Click += new System.EventHandler(buttonItemZoomPlus_Click);
            // 
            // buttonItemZoomFull
            // 
            this.buttonItemZoomFull.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemZoomFull.Image = global::EasyRaster.Properties.Resources.Zoom100;
            this.buttonItemZoomFull.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemZoomFull.Name = "buttonItemZoomFull";
            this.buttonItemZoomFull.Text = "100%";
            this.buttonItemZoomFull.Tooltip = "Vollbild\\n\\n  Das Dokument auf 100% der normalen Größe zoomen.";
            this.buttonItemZoomFull.Click += new System.EventHandler(buttonItemZoomFull_Click);
            // 
            // ribbonBarRaster
            // 
            this.ribbonBarRaster.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarRaster.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarRaster.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarRaster.ContainerControlProcessDialogKey = true;
            this.ribbonBarRaster.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.ribbonBarRaster.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer1,
            this.itemContainerRasterize});
            this.ribbonBarRaster.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarRaster.Location = new System.Drawing.Point(793, 0);
            this.ribbonBarRaster.Name = "ribbonBarRaster";
            this.ribbonBarRaster.Size = new System.Drawing.Size(186, 90);
            this.ribbonBarRaster.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarRaster.TabIndex = 2;
            this.ribbonBarRaster.Text = "Rasterisieren";
            // 
            // 
            // 
            this.ribbonBarRaster.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarRaster.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainer1
            // 
            // 
            // 
            // 
            this.itemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer1.FixedSize = new System.Drawing.Size(100, 72);
            this.itemContainer1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.itemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer1.Name = "itemContainer1";
            this.itemContainer1.ResizeItemsToFit = false;
            this.itemContainer1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.labelItemScaleImageDPI,
            this.labelItemScaleImageDIN,
            this.labelItemScaleImageFactor});
            // 
            // 
            // 
            this.itemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // labelItemScaleImageDPI
            // 
            this.labelItemScaleImageDPI.Name = "labelItemScaleImageDPI";
            this.labelItemScaleImageDPI.PaddingTop = 5;
            this.labelItemScaleImageDPI.Text = "Auflösung ändern";
            // 
            // labelItemScaleImageDIN
            // 
            this.labelItemScaleImageDIN.Name = "labelItemScaleImageDIN";
            this.labelItemScaleImageDIN.PaddingTop = 10;
            this.labelItemScaleImageDIN.Text = "Format ändern";
            // 
            // labelItemScaleImageFactor
            // 
            this.labelItemScaleImageFactor.Name = "labelItemScaleImageFactor";
            this.labelItemScaleImageFactor.PaddingTop = 10;
            this.labelItemScaleImageFactor.Text = "Skalieren";
            // 
            // itemContainerRasterize
            // 
            // 
            // 
            // 
            this.itemContainerRasterize.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainerRasterize.FixedSize = new System.Drawing.Size(76, 72);
            this.itemContainerRasterize.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainerRasterize.Name = "itemContainerRasterize";
            this.itemContainerRasterize.ResizeItemsToFit = false;
            this.itemContainerRasterize.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.comboBoxItemScaleImageDPI,
            this.comboBoxItemScaleImageDIN,
            this.comboBoxItemScaleImageFactor});
            // 
            // 
            // 
            this.itemContainerRasterize.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // comboBoxItemScaleImageDPI
            // 
            this.comboBoxItemScaleImageDPI.AlwaysShowCaption = true;
            this.comboBoxItemScaleImageDPI.ComboWidth = 60;
            this.comboBoxItemScaleImageDPI.DropDownHeight = 106;
            this.comboBoxItemScaleImageDPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown;
            this.comboBoxItemScaleImageDPI.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center;
            this.comboBoxItemScaleImageDPI.Name = "comboBoxItemScaleImageDPI";
            this.comboBoxItemScaleImageDPI.SelectedIndexChanged += new System.EventHandler(this.comboBoxItemScaleImageDPI_SelectedIndexChanged);
            this.comboBoxItemScaleImageDPI.LostFocus += new System.EventHandler(this.comboBoxItemScaleImageDPI_LostFocus);
            // 
            // comboBoxItemScaleImageDIN
            // 
            this.comboBoxItemScaleImageDIN.AlwaysShowCaption = true;
            this.comboBoxItemScaleImageDIN.CanCustomize = false;
            this.comboBoxItemScaleImageDIN.ComboWidth = 60;
            this.comboBoxItemScaleImageDIN.DropDownHeight = 106;
            this.comboBoxItemScaleImageDIN.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center;
            this.comboBoxItemScaleImageDIN.Name = "comboBoxItemScaleImageDIN";
            this.comboBoxItemScaleImageDIN.SelectedIndexChanged += new System.EventHandler(this.comboBoxItemScaleImageDIN_SelectedIndexChanged);
            // 
            // comboBoxItemScaleImageFactor
            // 
            this.comboBoxItemScaleImageFactor.AlwaysShowCaption = true;
            this.comboBoxItemScaleImageFactor.ComboWidth = 60;
            this.comboBoxItemScaleImageFactor.DropDownHeight = 106;
            this.comboBoxItemScaleImageFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown;
            this.comboBoxItemScaleImageFactor.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center;
            this.comboBoxItemScaleImageFactor.Name = "comboBoxItemScaleImageFactor";
            this.comboBoxItemScaleImageFactor.SelectedIndexChanged += new System.EventHandler(this.comboBoxItemScaleImageFactor_SelectedIndexChanged);
            this.comboBoxItemScaleImageFactor.LostFocus += new System.EventHandler(this.comboBoxItemScaleImageFactor_LostFocus);
            // 
            // ribbonBarSymmetry
            // 
            this.ribbonBarSymmetry.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarSymmetry.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarSymmetry.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarSymmetry.ContainerControlProcessDialogKey = true;
            this.ribbonBarSymmetry.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemRotate90,
            this.buttonItemRotate180,
            this.buttonItemRotate270,
            this.buttonItemFlipHorizontal,
            this.buttonItemFlipVertical});
            this.ribbonBarSymmetry.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarSymmetry.Location = new System.Drawing.Point(571, 0);
            this.ribbonBarSymmetry.Name = "ribbonBarSymmetry";
            this.ribbonBarSymmetry.Size = new System.Drawing.Size(216, 90);
            this.ribbonBarSymmetry.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarSymmetry.TabIndex = 1;
            this.ribbonBarSymmetry.Text = "Symmetrie-Operationen";
            // 
            // 
            // 
            this.ribbonBarSymmetry.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarSymmetry.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemRotate90
            // 
            this.buttonItemRotate90.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemRotate90.Image = global::EasyRaster.Properties.Resources.Rotate90;
            this.buttonItemRotate90.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemRotate90.Name = "buttonItemRotate90";
            this.buttonItemRotate90.Text = "90°";
            this.buttonItemRotate90.Tooltip = "Drehen um 90°";
            this.buttonItemRotate90.Click += new System.EventHandler(this.buttonItemRotate90_Click);
            // 
            // buttonItemRotate180
            // 
            this.buttonItemRotate180.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemRotate180.Image = global::EasyRaster.Properties.Resources.Rotate180;
            this.buttonItemRotate180.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemRotate180.Name = "buttonItemRotate180";
            this.buttonItemRotate180.Text = "180°";
            this.buttonItemRotate180.Tooltip = "Drehen um 180°";
            this.buttonItemRotate180.Click += new System.EventHandler(this.buttonItemRotate180_Click);
            // 
            // buttonItemRotate270
            // 
            this.buttonItemRotate270.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemRotate270.Image = global::EasyRaster.Properties.Resources.Rotate270;
            this.buttonItemRotate270.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemRotate270.Name = "buttonItemRotate270";
            this.buttonItemRotate270.Text = "270°";
            this.buttonItemRotate270.Tooltip = "Drehen um 270°";
            this.buttonItemRotate270.Click += new System.EventHandler(this.buttonItemRotate270_Click);
            // 
            // buttonItemFlipHorizontal
            // 
            this.buttonItemFlipHorizontal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemFlipHorizontal.Image = global::EasyRaster.Properties.Resources.FlipH;
            this.buttonItemFlipHorizontal.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemFlipHorizontal.Name = "buttonItemFlipHorizontal";
            this.buttonItemFlipHorizontal.Text = "Horizontal Spiegeln";
            this.buttonItemFlipHorizontal.Tooltip = "Horizontal Spiegeln";
            this.buttonItemFlipHorizontal.Click += new System.EventHandler(this.buttonItemFlipHorizontal_Click);
            // 
            // buttonItemFlipVertical
            // 
            this.buttonItemFlipVertical.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemFlipVertical.Image = global::EasyRaster.Properties.Resources.FlipV;
            this.buttonItemFlipVertical.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemFlipVertical.Name = "buttonItemFlipVertical";
            this.buttonItemFlipVertical.Text = "Vertikal Spiegeln";
            this.buttonItemFlipVertical.Tooltip = "Vertikal Spiegeln";
            this.buttonItemFlipVertical.Click += new System.EventHandler(this.buttonItemFlipVertical_Click);
            // 
            // ribbonBarPicture
            // 
            this.ribbonBarPicture.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarPicture.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarPicture.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarPicture.ContainerControlProcessDialogKey = true;
            this.ribbonBarPicture.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemDeskew,
            this.buttonItemDeskewAuto,
            this.buttonItemCrop,
            this.buttonItemCropAuto,
            this.buttonItemCropDIN});
            this.ribbonBarPicture.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarPicture.Location = new System.Drawing.Point(222, 0);
            this.ribbonBarPicture.Name = "ribbonBarPicture";
            this.ribbonBarPicture.Size = new System.Drawing.Size(347, 90);
            this.ribbonBarPicture.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarPicture.TabIndex = 3;
            this.ribbonBarPicture.Text = "Korrektur-Operationen";
            // 
            // 
            // 
            this.ribbonBarPicture.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarPicture.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemDeskew
            // 
            this.buttonItemDeskew.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemDeskew.Image = global::EasyRaster.Properties.Resources.Deskew;
            this.buttonItemDeskew.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemDeskew.Name = "buttonItemDeskew";
            this.buttonItemDeskew.Text = "Ausrichten";
            this.buttonItemDeskew.Tooltip = "Ausrichten manuell";
            this.buttonItemDeskew.Click += new System.EventHandler(this.buttonItemDeskew_Click);
            // 
            // buttonItemDeskewAuto
            // 
            this.buttonItemDeskewAuto.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemDeskewAuto.Image = global::EasyRaster.Properties.Resources.DeskewAuto;
            this.buttonItemDeskewAuto.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemDeskewAuto.Name = "buttonItemDeskewAuto";
            this.buttonItemDeskewAuto.Text = "Ausrichten \r\nautomatisch";
            this.buttonItemDeskewAuto.Tooltip = "Ausrichten automatisch";
            this.buttonItemDeskewAuto.Click += new System.EventHandler(this.buttonItemDeskewAuto_Click);
            // 
            // buttonItemCrop
            // 
            this.buttonItemCrop.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemCrop.Image = global::EasyRaster.Properties.Resources.Crop;
            this.buttonItemCrop.ImagePaddingHorizontal = 6;
            this.buttonItemCrop.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemCrop.Name = "buttonItemCrop";
            this.buttonItemCrop.Text = "Beschneiden";
            this.buttonItemCrop.Tooltip = "Beschneiden manuell";
            this.buttonItemCrop.Click += new System.EventHandler(this.buttonItemCrop_Click);
            // 
            // buttonItemCropAuto
            // 
            this.buttonItemCropAuto.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemCropAuto.Image = global::EasyRaster.Properties.Resources.CropAuto;
            this.buttonItemCropAuto.ImagePaddingHorizontal = 6;
            this.buttonItemCropAuto.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemCropAuto.Name = "buttonItemCropAuto";
            this.buttonItemCropAuto.Text = "Beschneiden automatisch";
            this.buttonItemCropAuto.Tooltip = "Beschneiden automatisch";
            this.buttonItemCropAuto.Click += new System.EventHandler(this.buttonItemCropAuto_Click);
            // 
            // buttonItemCropDIN
            // 
            this.buttonItemCropDIN.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemCropDIN.Image = global::EasyRaster.Properties.Resources.CropFrame;
            this.buttonItemCropDIN.ImagePaddingHorizontal = 15;
            this.buttonItemCropDIN.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemCropDIN.Name = "buttonItemCropDIN";
            this.buttonItemCropDIN.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCropDINA4});
            this.buttonItemCropDIN.Text = "Beschneiden DIN";
            this.buttonItemCropDIN.Tooltip = "Beschneiden mit DIN-Rahmen";
            this.buttonItemCropDIN.Click += new System.EventHandler(this.buttonItemCropDIN_Click);
            // 
            // buttonItemCropDINA4
            // 
            this.buttonItemCropDINA4.Name = "buttonItemCropDINA4";
            this.buttonItemCropDINA4.Text = "DIN A4";
            // 
            // ribbonBarFile
            // 
            this.ribbonBarFile.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarFile.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarFile.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarFile.ContainerControlProcessDialogKey = true;
            this.ribbonBarFile.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemFileOpen,
            this.buttonItemFileSave,
            this.buttonItemFilePrint,
            this.buttonItemFileClose});
            this.ribbonBarFile.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarFile.Location = new System.Drawing.Point(3, 0);
            this.ribbonBarFile.Name = "ribbonBarFile";
            this.ribbonBarFile.Size = new System.Drawing.Size(217, 90);
            this.ribbonBarFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarFile.TabIndex = 0;
            this.ribbonBarFile.Text = "Datei-Operationen";
            // 
            // 
            // 
            this.ribbonBarFile.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarFile.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemFileOpen
            // 
            this.buttonItemFileOpen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemFileOpen.Image = global::EasyRaster.Properties.Resources.Load;
            this.buttonItemFileOpen.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemFileOpen.Name = "buttonItemFileOpen";
            this.buttonItemFileOpen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlO);
            this.buttonItemFileOpen.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemFileLoadOptions});
            this.buttonItemFileOpen.SubItemsExpandWidth = 14;
            this.buttonItemFileOpen.Text = "Öffnen";
            this.buttonItemFileOpen.Tooltip = "Öffnen (Strg + O)";
            this.buttonItemFileOpen.PopupOpen += new DevComponents.DotNetBar.DotNetBarManager.PopupOpenEventHandler(this.buttonItemFileOpen_PopupOpen);
            this.buttonItemFileOpen.Click += new System.EventHandler(this.buttonItemFileOpen_Click);
            // 
            // buttonItemFileLoadOptions
            // 
            this.buttonItemFileLoadOptions.Name = "buttonItemFileLoadOptions";
            this.buttonItemFileLoadOptions.Text = "Optionen...";
            this.buttonItemFileLoadOptions.Click += new System.EventHandler(this.buttonItemFileLoadOptions_Click);
            // 
            // buttonItemFileSave
            // 
            this.buttonItemFileSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemFileSave.Image = global::EasyRaster.Properties.Resources.Save;
            this.buttonItemFileSave.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemFileSave.Name = "buttonItemFileSave";
            this.buttonItemFileSave.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlS);
            this.buttonItemFileSave.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemFileSaveOptions});
            this.buttonItemFileSave.Text = "Speichern";
            this.buttonItemFileSave.Tooltip = "Speichern (Strg + S)";
            this.buttonItemFileSave.PopupOpen += new DevComponents.DotNetBar.DotNetBarManager.PopupOpenEventHandler(this.buttonItemFileSave_PopupOpen);
            this.buttonItemFileSave.Click += new System.EventHandler(this.buttonItemFileSave_Click);
            // 
            // buttonItemFileSaveOptions
            // 
            this.buttonItemFileSaveOptions.Name = "buttonItemFileSaveOptions";
            this.buttonItemFileSaveOptions.Text = "Optionen...";
            this.buttonItemFileSaveOptions.Click += new System.EventHandler(this.buttonItemFileSaveOptions_Click);
            // 
            // buttonItemFilePrint
            // 
            this.buttonItemFilePrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemFilePrint.Enabled = false;
            this.buttonItemFilePrint.Image = global::EasyRaster.Properties.Resources.Print;
            this.buttonItemFilePrint.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemFilePrint.Name = "buttonItemFilePrint";
            this.buttonItemFilePrint.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlP);
            this.superTooltip.SetSuperTooltip(this.buttonItemFilePrint, new DevComponents.DotNetBar.SuperTooltipInfo("Drucken (Ctrl+P)", "", "Das aktuelle Dokument an den Drucker schicken.", null, null, DevComponents.DotNetBar.eTooltipColor.Magenta));
            this.buttonItemFilePrint.Text = "Drucken";
            this.buttonItemFilePrint.Click += new System.EventHandler(this.buttonItemFilePrint_Click);
            // 
            // buttonItemFileClose
            // 
            this.buttonItemFileClose.Image = global::EasyRaster.Properties.Resources.Close;
            this.buttonItemFileClose.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemFileClose.Name = "buttonItemFileClose";
            this.buttonItemFileClose.SubItemsExpandWidth = 14;
            this.buttonItemFileClose.Text = "Schließen";
            this.buttonItemFileClose.Tooltip = "Schließen";
            this.buttonItemFileClose.Click += new System.EventHandler(this.buttonItemFileClose_Click);
            // 
            // ribbonPanelWorkflow
            // 
            this.ribbonPanelWorkflow.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonPanelWorkflow.Controls.Add(this.ribbonBarWorkSteps);
            this.ribbonPanelWorkflow.Controls.Add(this.ribbonBarWorkflow);
            this.ribbonPanelWorkflow.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelWorkflow.Location = new System.Drawing.Point(0, 25);
            this.ribbonPanelWorkflow.Name = "ribbonPanelWorkflow";
            this.ribbonPanelWorkflow.Padding = new System.Windows.Forms.Padding(3, 0, 3, 3);
            this.ribbonPanelWorkflow.Size = new System.Drawing.Size(1527, 92);
            // 
            // 
            // 
            this.ribbonPanelWorkflow.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonPanelWorkflow.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonPanelWorkflow.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelWorkflow.TabIndex = 1;
            this.ribbonPanelWorkflow.Visible = false;
            // 
            // ribbonBarWorkSteps
            // 
            this.ribbonBarWorkSteps.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarWorkSteps.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarWorkSteps.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarWorkSteps.ContainerControlProcessDialogKey = true;
            this.ribbonBarWorkSteps.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarWorkSteps.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainerWorkSteps});
            this.ribbonBarWorkSteps.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarWorkSteps.Location = new System.Drawing.Point(416, 0);
            this.ribbonBarWorkSteps.Name = "ribbonBarWorkSteps";
            this.ribbonBarWorkSteps.Size = new System.Drawing.Size(580, 89);
            this.ribbonBarWorkSteps.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarWorkSteps.TabIndex = 1;
            this.ribbonBarWorkSteps.Text = "Arbeitsschritte";
            // 
            // 
            // 
            this.ribbonBarWorkSteps.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarWorkSteps.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainerWorkSteps
            // 
            // 
            // 
            // 
            this.itemContainerWorkSteps.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainerWorkSteps.FixedSize = new System.Drawing.Size(400, 0);
            this.itemContainerWorkSteps.MinimumSize = new System.Drawing.Size(100, 50);
            this.itemContainerWorkSteps.Name = "itemContainerWorkSteps";
            // 
            // 
            // 
            this.itemContainerWorkSteps.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // ribbonBarWorkflow
            // 
            this.ribbonBarWorkflow.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarWorkflow.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarWorkflow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarWorkflow.ContainerControlProcessDialogKey = true;
            this.ribbonBarWorkflow.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarWorkflow.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemWorkflowManager,
            this.buttonItemWorkflowStart,
            this.buttonItemWorkflowPause,
            this.buttonItemWorkflowStop,
            this.buttonItemWorkflowRepeat,
            this.buttonItemWorkflowSkip,
            this.buttonItemWorkflowNext,
            this.buttonItemWorkflowClose});
            this.ribbonBarWorkflow.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarWorkflow.Location = new System.Drawing.Point(3, 0);
            this.ribbonBarWorkflow.Name = "ribbonBarWorkflow";
            this.ribbonBarWorkflow.Size = new System.Drawing.Size(413, 89);
            this.ribbonBarWorkflow.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarWorkflow.TabIndex = 0;
            this.ribbonBarWorkflow.Text = "Workflow";
            // 
            // 
            // 
            this.ribbonBarWorkflow.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarWorkflow.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemWorkflowManager
            // 
            this.buttonItemWorkflowManager.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemWorkflowManager.Image = global::EasyRaster.Properties.Resources.Workflow;
            this.buttonItemWorkflowManager.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowManager.Name = "buttonItemWorkflowManager";
            this.buttonItemWorkflowManager.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowManager.Text = "Manager...";
            this.buttonItemWorkflowManager.Tooltip = "Workflows verwalten, konfigurieren und laden";
            this.buttonItemWorkflowManager.Click += new System.EventHandler(this.buttonItemWorkflowManager_Click);
            // 
            // buttonItemWorkflowStart
            // 
            this.buttonItemWorkflowStart.Enabled = false;
            this.buttonItemWorkflowStart.Image = global::EasyRaster.Properties.Resources.Start;
            this.buttonItemWorkflowStart.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowStart.Name = "buttonItemWorkflowStart";
            this.buttonItemWorkflowStart.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowStart.Text = "Start";
            this.buttonItemWorkflowStart.Tooltip = "Workflow starten";
            this.buttonItemWorkflowStart.Click += new System.EventHandler(this.buttonItemWorkflowStart_Click);
            // 
            // buttonItemWorkflowPause
            // 
            this.buttonItemWorkflowPause.Enabled = false;
            this.buttonItemWorkflowPause.Image = global::EasyRaster.Properties.Resources.Pause;
            this.buttonItemWorkflowPause.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowPause.Name = "buttonItemWorkflowPause";
            this.buttonItemWorkflowPause.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowPause.Text = "Pause";
            this.buttonItemWorkflowPause.Tooltip = "Workflow anhalten/fortführen";
            this.buttonItemWorkflowPause.Click += new System.EventHandler(this.buttonItemWorkflowPause_Click);
            // 
            // buttonItemWorkflowStop
            // 
            this.buttonItemWorkflowStop.Enabled = false;
            this.buttonItemWorkflowStop.Image = global::EasyRaster.Properties.Resources.Stop;
            this.buttonItemWorkflowStop.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowStop.Name = "buttonItemWorkflowStop";
            this.buttonItemWorkflowStop.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowStop.Text = "Stop";
            this.buttonItemWorkflowStop.Tooltip = "Workflow beenden";
            this.buttonItemWorkflowStop.Click += new System.EventHandler(this.buttonItemWorkflowStop_Click);
            // 
            // buttonItemWorkflowRepeat
            // 
            this.buttonItemWorkflowRepeat.Enabled = false;
            this.buttonItemWorkflowRepeat.Image = global::EasyRaster.Properties.Resources.Repeat;
            this.buttonItemWorkflowRepeat.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowRepeat.Name = "buttonItemWorkflowRepeat";
            this.buttonItemWorkflowRepeat.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowRepeat.Text = "Nochmal";
            this.buttonItemWorkflowRepeat.Click += new System.EventHandler(this.buttonItemWorkflowRepeat_Click);
            // 
            // buttonItemWorkflowSkip
            // 
            this.buttonItemWorkflowSkip.Enabled = false;
            this.buttonItemWorkflowSkip.Image = global::EasyRaster.Properties.Resources.Skip;
            this.buttonItemWorkflowSkip.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowSkip.Name = "buttonItemWorkflowSkip";
            this.buttonItemWorkflowSkip.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowSkip.Text = "Verwerfen";
            this.buttonItemWorkflowSkip.Click += new System.EventHandler(this.buttonItemWorkflowSkip_Click);
            // 
            // buttonItemWorkflowNext
            // 
            this.buttonItemWorkflowNext.Enabled = false;
            this.buttonItemWorkflowNext.Image = global::EasyRaster.Properties.Resources.Next;
            this.buttonItemWorkflowNext.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowNext.Name = "buttonItemWorkflowNext";
            this.buttonItemWorkflowNext.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowNext.Text = "Nächster";
            this.buttonItemWorkflowNext.Tooltip = "Mit nächstem Arbeitsschritt fortfahren";
            this.buttonItemWorkflowNext.Click += new System.EventHandler(this.buttonItemWorkflowNext_Click);
            // 
            // buttonItemWorkflowClose
            // 
            this.buttonItemWorkflowClose.Enabled = false;
            this.buttonItemWorkflowClose.Image = global::EasyRaster.Properties.Resources.Eject;
            this.buttonItemWorkflowClose.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemWorkflowClose.Name = "buttonItemWorkflowClose";
            this.buttonItemWorkflowClose.SubItemsExpandWidth = 14;
            this.buttonItemWorkflowClose.Text = "Entladen";
            this.buttonItemWorkflowClose.Tooltip = "Workflow entladen";
            this.buttonItemWorkflowClose.Click += new System.EventHandler(this.buttonItemWorkflowClose_Click);
            // 
            // ribbonPanelSettings
            // 
            this.ribbonPanelSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonPanelSettings.Controls.Add(this.ribbonBarSystem);
            this.ribbonPanelSettings.Controls.Add(this.ribbonBarColors);
            this.ribbonPanelSettings.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelSettings.Location = new System.Drawing.Point(0, 25);
            this.ribbonPanelSettings.Name = "ribbonPanelSettings";
            this.ribbonPanelSettings.Padding = new System.Windows.Forms.Padding(3, 0, 3, 3);
            this.ribbonPanelSettings.Size = new System.Drawing.Size(1527, 92);
            // 
            // 
            // 
            this.ribbonPanelSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonPanelSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonPanelSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelSettings.TabIndex = 3;
            this.ribbonPanelSettings.Visible = false;
            // 
            // ribbonBarSystem
            // 
            this.ribbonBarSystem.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarSystem.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarSystem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarSystem.ContainerControlProcessDialogKey = true;
            this.ribbonBarSystem.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarSystem.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemConfigGlobalZoom,
            this.buttonItemConfigPaperFormats,
            this.buttonItemLanguage});
            this.ribbonBarSystem.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarSystem.Location = new System.Drawing.Point(3, 0);
            this.ribbonBarSystem.Name = "ribbonBarSystem";
            this.ribbonBarSystem.Size = new System.Drawing.Size(320, 89);
            this.ribbonBarSystem.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarSystem.TabIndex = 1;
            this.ribbonBarSystem.Text = "System";
            // 
            // 
            // 
            this.ribbonBarSystem.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarSystem.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItemConfigGlobalZoom
            // 
            this.buttonItemConfigGlobalZoom.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemConfigGlobalZoom.Image = global::EasyRaster.Properties.Resources.Zoom;
            this.buttonItemConfigGlobalZoom.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemConfigGlobalZoom.Name = "buttonItemConfigGlobalZoom";
            this.buttonItemConfigGlobalZoom.SubItemsExpandWidth = 14;
            this.buttonItemConfigGlobalZoom.Text = "Zoom";
            this.buttonItemConfigGlobalZoom.Tooltip = "Zoom-Einstellungen bearbeiten";
            this.buttonItemConfigGlobalZoom.Click += new System.EventHandler(this.buttonItemConfigGlobalZoom_Click);
            // 
            // buttonItemConfigPaperFormats
            // 
            this.buttonItemConfigPaperFormats.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemConfigPaperFormats.Image = global::EasyRaster.Properties.Resources.Format;
            this.buttonItemConfigPaperFormats.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemConfigPaperFormats.Name = "buttonItemConfigPaperFormats";
            this.buttonItemConfigPaperFormats.SubItemsExpandWidth = 14;
            this.buttonItemConfigPaperFormats.Text = "Formate";
            this.buttonItemConfigPaperFormats.Tooltip = "Papier-Formate bearbeiten";
            this.buttonItemConfigPaperFormats.Click += new System.EventHandler(this.buttonItemConfigPaperFormats_Click);
            // 
            // buttonItemLanguage
            // 
            this.buttonItemLanguage.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItemLanguage.Enabled = false;
            this.buttonItemLanguage.Image = global::EasyRaster.Properties.Resources.Language;
            this.buttonItemLanguage.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItemLanguage.Name = "buttonItemLanguage";
            this.buttonItemLanguage.SubItemsExpandWidth = 14;
            this.buttonItemLanguage.Text = "Sprache";
            this.buttonItemLanguage.Tooltip = "Sprache einstellen";
            // 
            // ribbonBarColors
            // 
            this.ribbonBarColors.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBarColors.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarColors.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarColors.ContainerControlProcessDialogKey = true;
            this.ribbonBarColors.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.comboBoxItemThemes,
            this.colorPickerDropDownColors});
            this.ribbonBarColors.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarColors.Location = new System.Drawing.Point(329, 0);
            this.ribbonBarColors.Name = "ribbonBarColors";
            this.ribbonBarColors.Size = new System.Drawing.Size(390, 88);
            this.ribbonBarColors.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBarColors.TabIndex = 0;
            this.ribbonBarColors.Text = "Darstellung";
            // 
            // 
            // 
            this.ribbonBarColors.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBarColors.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // comboBoxItemThemes
            // 
            this.comboBoxItemThemes.AlwaysShowCaption = true;
            this.comboBoxItemThemes.Caption = "Schema";
            this.comboBoxItemThemes.ComboWidth = 180;
            this.comboBoxItemThemes.DropDownHeight = 106;
            this.comboBoxItemThemes.Name = "comboBoxItemThemes";
            this.comboBoxItemThemes.SelectedIndexChanged += new System.EventHandler(this.comboBoxItemThemes_SelectedIndexChanged);
            // 
            // colorPickerDropDownColors
            // 
            this.colorPickerDropDownColors.Name = "colorPickerDropDownColors";
            this.colorPickerDropDownColors.SubItemsExpandWidth = 14;
            this.colorPickerDropDownColors.Text = "Farben";
            this.colorPickerDropDownColors.SelectedColorChanged += new System.EventHandler(this.colorPickerDropDownColors_SelectedColorChanged);
            // 
            // applicationButton1
            // 
            this.applicationButton1.AutoExpandOnClick = true;
            this.applicationButton1.CanCustomize = false;
            this.applicationButton1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Glow;
            this.applicationButton1.Image = ((System.Drawing.Image)(resources.GetObject("applicationButton1.Image")));
            this.applicationButton1.ImageFixedSize = new System.Drawing.Size(16, 16);
            this.applicationButton1.ImagePaddingHorizontal = 0;
            this.applicationButton1.ImagePaddingVertical = 0;
            this.applicationButton1.Name = "applicationButton1";
            this.applicationButton1.ShowSubItems = false;
            this.applicationButton1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer3});
            this.applicationButton1.Text = "&File";
            this.applicationButton1.Visible = false;
            // 
            // itemContainer3
            // 
            // 
            // 
            // 
            this.itemContainer3.BackgroundStyle.Class = "RibbonFileMenuContainer";
            this.itemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer3.Name = "itemContainer3";
            this.itemContainer3.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer4,
            this.itemContainer6});
            // 
            // 
            // 
            this.itemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainer4
            // 
            // 
            // 
            // 
            this.itemContainer4.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer";
            this.itemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer4.ItemSpacing = 0;
            this.itemContainer4.Name = "itemContainer4";
            this.itemContainer4.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer5,
            this.galleryContainer1});
            // 
            // 
            // 
            this.itemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainer5
            // 
            // 
            // 
            // 
            this.itemContainer5.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer";
            this.itemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer5.MinimumSize = new System.Drawing.Size(120, 0);
            this.itemContainer5.Name = "itemContainer5";
            this.itemContainer5.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItem3,
            this.buttonItem4,
            this.buttonItem5,
            this.buttonItem6,
            this.buttonItem7,
            this.buttonItem8});
            // 
            // 
            // 
            this.itemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItem3
            // 
            this.buttonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem3.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem3.Image")));
            this.buttonItem3.Name = "buttonItem3";
            this.buttonItem3.SubItemsExpandWidth = 24;
            this.buttonItem3.Text = "&New";
            // 
            // buttonItem4
            // 
            this.buttonItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem4.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem4.Image")));
            this.buttonItem4.Name = "buttonItem4";
            this.buttonItem4.SubItemsExpandWidth = 24;
            this.buttonItem4.Text = "&Open...";
            // 
            // buttonItem5
            // 
            this.buttonItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem5.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem5.Image")));
            this.buttonItem5.Name = "buttonItem5";
            this.buttonItem5.SubItemsExpandWidth = 24;
            this.buttonItem5.Text = "&Save...";
            // 
            // buttonItem6
            // 
            this.buttonItem6.BeginGroup = true;
            this.buttonItem6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem6.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem6.Image")));
            this.buttonItem6.Name = "buttonItem6";
            this.buttonItem6.SubItemsExpandWidth = 24;
            this.buttonItem6.Text = "S&hare...";
            // 
            // buttonItem7
            // 
            this.buttonItem7.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem7.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem7.Image")));
            this.buttonItem7.Name = "buttonItem7";
            this.buttonItem7.SubItemsExpandWidth = 24;
            this.buttonItem7.Text = "&Print...";
            // 
            // buttonItem8
            // 
            this.buttonItem8.BeginGroup = true;
            this.buttonItem8.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem8.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem8.Image")));
            this.buttonItem8.Name = "buttonItem8";
            this.buttonItem8.SubItemsExpandWidth = 24;
            this.buttonItem8.Text = "&Close";
            // 
            // galleryContainer1
            // 
            // 
            // 
            // 
            this.galleryContainer1.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer";
            this.galleryContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.galleryContainer1.EnableGalleryPopup = false;
            this.galleryContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.galleryContainer1.MinimumSize = new System.Drawing.Size(180, 240);
            this.galleryContainer1.MultiLine = false;
            this.galleryContainer1.Name = "galleryContainer1";
            this.galleryContainer1.PopupUsesStandardScrollbars = false;
            this.galleryContainer1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.labelItem8,
            this.buttonItem9,
            this.buttonItem10,
            this.buttonItem11,
            this.buttonItem12});
            // 
            // 
            // 
            this.galleryContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // labelItem8
            // 
            this.labelItem8.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom;
            this.labelItem8.BorderType = DevComponents.DotNetBar.eBorderType.DoubleLine;
            this.labelItem8.CanCustomize = false;
            this.labelItem8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.labelItem8.Name = "labelItem8";
            this.labelItem8.PaddingBottom = 2;
            this.labelItem8.PaddingTop = 2;
            this.labelItem8.Stretch = true;
            this.labelItem8.Text = "Recent Documents";
            // 
            // buttonItem9
            // 
            this.buttonItem9.Name = "buttonItem9";
            this.buttonItem9.Text = "&1. Short News 5-7.rtf";
            // 
            // buttonItem10
            // 
            this.buttonItem10.Name = "buttonItem10";
            this.buttonItem10.Text = "&2. Prospect Email.rtf";
            // 
            // buttonItem11
            // 
            this.buttonItem11.Name = "buttonItem11";
            this.buttonItem11.Text = "&3. Customer Email.rtf";
            // 
            // buttonItem12
            // 
            this.buttonItem12.Name = "buttonItem12";
            this.buttonItem12.Text = "&4. example.rtf";
            // 
            // itemContainer6
            // 
            // 
            // 
            // 
            this.itemContainer6.BackgroundStyle.Class = "RibbonFileMenuBottomContainer";
            this.itemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer6.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right;
            this.itemContainer6.Name = "itemContainer6";
            this.itemContainer6.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItem13,
            this.buttonItem14});
            // 
            // 
            // 
            this.itemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItem13
            // 
            this.buttonItem13.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem13.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonItem13.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem13.Image")));
            this.buttonItem13.Name = "buttonItem13";
            this.buttonItem13.SubItemsExpandWidth = 24;
            this.buttonItem13.Text = "Opt&ions";
            // 
            // buttonItem14
            // 
            this.buttonItem14.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem14.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonItem14.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem14.Image")));
            this.buttonItem14.Name = "buttonItem14";
            this.buttonItem14.SubItemsExpandWidth = 24;
            this.buttonItem14.Text = "E&xit";
            // 
            // tabStart
            // 
            this.tabStart.Checked = true;
            this.tabStart.Name = "tabStart";
            this.tabStart.Panel = this.ribbonPanelStart;
            this.tabStart.Text = "Start";
            // 
            // tabWorkflow
            // 
            this.tabWorkflow.Name = "tabWorkflow";
            this.tabWorkflow.Panel = this.ribbonPanelWorkflow;
            this.tabWorkflow.Text = "Workflow";
            // 
            // tabSettings
            // 
            this.tabSettings.Name = "tabSettings";
            this.tabSettings.Panel = this.ribbonPanelSettings;
            this.tabSettings.Text = "Einstellungen";
            // 
            // buttonItem2
            // 
            this.buttonItem2.Name = "buttonItem2";
            this.buttonItem2.Text = "buttonItem2";
            // 
            // qatCustomizeItem1
            // 
            this.qatCustomizeItem1.Name = "qatCustomizeItem1";
            // 
            // styleManager1
            // 
            this.styleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Blue;
            this.styleManager1.MetroColorParameters = new DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(((int)(((byte)(43)))), ((int)(((byte)(87)))), ((int)(((byte)(154))))));
            // 
            // splitContainer1
            // 
            this.splitContainer1.BackColor = System.Drawing.SystemColors.Control;
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
            this.splitContainer1.IsSplitterFixed = true;
            this.splitContainer1.Location = new System.Drawing.Point(0, 120);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.panelToolbar);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke;
            this.splitContainer1.Size = new System.Drawing.Size(1527, 578);
            this.splitContainer1.SplitterDistance = 84;
            this.splitContainer1.SplitterWidth = 1;
            this.splitContainer1.TabIndex = 2;
            this.splitContainer1.TabStop = false;
            // 
            // panelToolbar
            // 
            this.panelToolbar.CanvasColor = System.Drawing.SystemColors.Control;
            this.panelToolbar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.panelToolbar.Controls.Add(this.buttonCommandZoomFull);
            this.panelToolbar.Controls.Add(this.buttonCommandDespeckle4);
            this.panelToolbar.Controls.Add(this.buttonCommandDespeckle3);
            this.panelToolbar.Controls.Add(this.buttonCommandDespeckle2);
            this.panelToolbar.Controls.Add(this.buttonCommandDespeckle1);
            this.panelToolbar.Controls.Add(this.buttonCommandRotate90);
            this.panelToolbar.Controls.Add(this.buttonCommandRotate270);
            this.panelToolbar.Controls.Add(this.buttonCommandRotate180);
            this.panelToolbar.Controls.Add(this.buttonCommandFlip);
            this.panelToolbar.Controls.Add(this.buttonCommandCrop);
            this.panelToolbar.Controls.Add(this.buttonCommandDeskew);
            this.panelToolbar.Controls.Add(this.buttonCommandDeskewAuto);
            this.panelToolbar.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelToolbar.Location = new System.Drawing.Point(0, 0);
            this.panelToolbar.Name = "panelToolbar";
            this.panelToolbar.Size = new System.Drawing.Size(84, 578);
            this.panelToolbar.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.panelToolbar.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            this.panelToolbar.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            this.panelToolbar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.panelToolbar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.panelToolbar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
            this.panelToolbar.Style.GradientAngle = 90;
            this.panelToolbar.TabIndex = 0;
            // 
            // buttonCommandZoomFull
            // 
            this.buttonCommandZoomFull.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandZoomFull.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandZoomFull.Image = global::EasyRaster.Properties.Resources.Zoom100;
            this.buttonCommandZoomFull.Location = new System.Drawing.Point(7, 473);
            this.buttonCommandZoomFull.Name = "buttonCommandZoomFull";
            this.buttonCommandZoomFull.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandZoomFull.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandZoomFull.TabIndex = 11;
            this.buttonCommandZoomFull.TabStop = false;
            this.buttonCommandZoomFull.Tooltip = "Zoom alles";
            this.buttonCommandZoomFull.Click += new System.EventHandler(this.buttonCommandZoomFull_Click);
            // 
            // buttonCommandDespeckle4
            // 
            this.buttonCommandDespeckle4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandDespeckle4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandDespeckle4.Image = global::EasyRaster.Properties.Resources.Despeckle3x3;
            this.buttonCommandDespeckle4.Location = new System.Drawing.Point(7, 431);
            this.buttonCommandDespeckle4.Name = "buttonCommandDespeckle4";
            this.buttonCommandDespeckle4.ShowSubItems = false;
            this.buttonCommandDespeckle4.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandDespeckle4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandDespeckle4.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCommandDespeckle4Cfg});
            this.buttonCommandDespeckle4.TabIndex = 10;
            this.buttonCommandDespeckle4.TabStop = false;
            this.buttonCommandDespeckle4.Tooltip = "Bereinigen 4";
            this.buttonCommandDespeckle4.Click += new System.EventHandler(this.buttonCommandDespeckle4_Click);
            // 
            // buttonItemCommandDespeckle4Cfg
            // 
            this.buttonItemCommandDespeckle4Cfg.Name = "buttonItemCommandDespeckle4Cfg";
            this.buttonItemCommandDespeckle4Cfg.Text = "Eigenschaften...";
            this.buttonItemCommandDespeckle4Cfg.Click += new System.EventHandler(this.buttonItemCommandDespeckle4Cfg_Click);
            // 
            // buttonCommandDespeckle3
            // 
            this.buttonCommandDespeckle3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandDespeckle3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandDespeckle3.Image = global::EasyRaster.Properties.Resources.Despeckle3x3;
            this.buttonCommandDespeckle3.Location = new System.Drawing.Point(7, 389);
            this.buttonCommandDespeckle3.Name = "buttonCommandDespeckle3";
            this.buttonCommandDespeckle3.ShowSubItems = false;
            this.buttonCommandDespeckle3.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandDespeckle3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandDespeckle3.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCommandDespeckle3Cfg});
            this.buttonCommandDespeckle3.TabIndex = 9;
            this.buttonCommandDespeckle3.TabStop = false;
            this.buttonCommandDespeckle3.Tooltip = "Bereinigen 4x4";
            this.buttonCommandDespeckle3.Click += new System.EventHandler(this.buttonCommandDespeckle3_Click);
            // 
            // buttonItemCommandDespeckle3Cfg
            // 
            this.buttonItemCommandDespeckle3Cfg.Name = "buttonItemCommandDespeckle3Cfg";
            this.buttonItemCommandDespeckle3Cfg.Text = "Eigenschaften...";
            this.buttonItemCommandDespeckle3Cfg.Click += new System.EventHandler(this.buttonItemCommandDespeckle3Cfg_Click);
            // 
            // buttonCommandDespeckle2
            // 
            this.buttonCommandDespeckle2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandDespeckle2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandDespeckle2.Image = global::EasyRaster.Properties.Resources.Despeckle3x3;
            this.buttonCommandDespeckle2.Location = new System.Drawing.Point(7, 347);
            this.buttonCommandDespeckle2.Name = "buttonCommandDespeckle2";
            this.buttonCommandDespeckle2.ShowSubItems = false;
            this.buttonCommandDespeckle2.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandDespeckle2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandDespeckle2.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCommandDespeckle2Cfg});
            this.buttonCommandDespeckle2.TabIndex = 8;
            this.buttonCommandDespeckle2.TabStop = false;
            this.buttonCommandDespeckle2.Tooltip = "Bereinigen 3x3";
            this.buttonCommandDespeckle2.Click += new System.EventHandler(this.buttonCommandDespeckle2_Click);
            // 
            // buttonItemCommandDespeckle2Cfg
            // 
            this.buttonItemCommandDespeckle2Cfg.Name = "buttonItemCommandDespeckle2Cfg";
            this.buttonItemCommandDespeckle2Cfg.Text = "Eigenschaften...";
            this.buttonItemCommandDespeckle2Cfg.Click += new System.EventHandler(this.buttonItemCommandDespeckle2Cfg_Click);
            // 
            // buttonCommandDespeckle1
            // 
            this.buttonCommandDespeckle1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandDespeckle1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandDespeckle1.Image = global::EasyRaster.Properties.Resources.Despeckle3x3;
            this.buttonCommandDespeckle1.Location = new System.Drawing.Point(7, 305);
            this.buttonCommandDespeckle1.Name = "buttonCommandDespeckle1";
            this.buttonCommandDespeckle1.ShowSubItems = false;
            this.buttonCommandDespeckle1.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandDespeckle1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandDespeckle1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCommandDespeckle1Cfg});
            this.buttonCommandDespeckle1.TabIndex = 7;
            this.buttonCommandDespeckle1.TabStop = false;
            this.buttonCommandDespeckle1.Tooltip = "Bereinigen 2x2";
            this.buttonCommandDespeckle1.Click += new System.EventHandler(this.buttonCommandDespeckle1_Click);
            // 
            // buttonItemCommandDespeckle1Cfg
            // 
            this.buttonItemCommandDespeckle1Cfg.Name = "buttonItemCommandDespeckle1Cfg";
            this.buttonItemCommandDespeckle1Cfg.Text = "Eigenschaften...";
            this.buttonItemCommandDespeckle1Cfg.Click += new System.EventHandler(this.buttonItemCommandDespeckle1Cfg_Click);
            // 
            // buttonCommandRotate90
            // 
            this.buttonCommandRotate90.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandRotate90.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandRotate90.Image = global::EasyRaster.Properties.Resources.Rotate90;
            this.buttonCommandRotate90.Location = new System.Drawing.Point(7, 263);
            this.buttonCommandRotate90.Name = "buttonCommandRotate90";
            this.buttonCommandRotate90.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandRotate90.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandRotate90.TabIndex = 6;
            this.buttonCommandRotate90.TabStop = false;
            this.buttonCommandRotate90.Tooltip = "Drehen 90°";
            this.buttonCommandRotate90.Click += new System.EventHandler(this.buttonCommandRotate90_Click);
            // 
            // buttonCommandRotate270
            // 
            this.buttonCommandRotate270.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandRotate270.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandRotate270.Image = global::EasyRaster.Properties.Resources.Rotate270;
            this.buttonCommandRotate270.Location = new System.Drawing.Point(7, 221);
            this.buttonCommandRotate270.Name = "buttonCommandRotate270";
            this.buttonCommandRotate270.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandRotate270.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandRotate270.TabIndex = 5;
            this.buttonCommandRotate270.TabStop = false;
            this.buttonCommandRotate270.Tooltip = "Drehen 270°";
            this.buttonCommandRotate270.Click += new System.EventHandler(this.buttonCommandRotate270_Click);
            // 
            // buttonCommandRotate180
            // 
            this.buttonCommandRotate180.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandRotate180.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandRotate180.Image = global::EasyRaster.Properties.Resources.Rotate180;
            this.buttonCommandRotate180.Location = new System.Drawing.Point(7, 179);
            this.buttonCommandRotate180.Name = "buttonCommandRotate180";
            this.buttonCommandRotate180.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandRotate180.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandRotate180.TabIndex = 4;
            this.buttonCommandRotate180.TabStop = false;
            this.buttonCommandRotate180.Tooltip = "Drehen 180°";
            this.buttonCommandRotate180.Click += new System.EventHandler(this.buttonCommandRotate180_Click);
            // 
            // buttonCommandFlip
            // 
            this.buttonCommandFlip.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandFlip.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandFlip.Image = global::EasyRaster.Properties.Resources.FlipH;
            this.buttonCommandFlip.Location = new System.Drawing.Point(7, 137);
            this.buttonCommandFlip.Name = "buttonCommandFlip";
            this.buttonCommandFlip.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandFlip.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandFlip.TabIndex = 3;
            this.buttonCommandFlip.TabStop = false;
            this.buttonCommandFlip.Tooltip = "Spiegeln";
            this.buttonCommandFlip.Click += new System.EventHandler(this.buttonCommandFlip_Click);
            // 
            // buttonCommandCrop
            // 
            this.buttonCommandCrop.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandCrop.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandCrop.Image = global::EasyRaster.Properties.Resources.Crop;
            this.buttonCommandCrop.Location = new System.Drawing.Point(7, 95);
            this.buttonCommandCrop.Name = "buttonCommandCrop";
            this.buttonCommandCrop.ShowSubItems = false;
            this.buttonCommandCrop.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandCrop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandCrop.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCommandCropCfg});
            this.buttonCommandCrop.TabIndex = 2;
            this.buttonCommandCrop.TabStop = false;
            this.buttonCommandCrop.Tooltip = "Beschneiden";
            this.buttonCommandCrop.Click += new System.EventHandler(this.buttonCommandCrop_Click);
            // 
            // buttonItemCommandCropCfg
            // 
            this.buttonItemCommandCropCfg.Name = "buttonItemCommandCropCfg";
            this.buttonItemCommandCropCfg.Text = "Eigenschaften...";
            this.buttonItemCommandCropCfg.Click += new System.EventHandler(this.buttonItemCommandCropCfg_Click);
            // 
            // buttonCommandDeskew
            // 
            this.buttonCommandDeskew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandDeskew.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandDeskew.Image = global::EasyRaster.Properties.Resources.Deskew;
            this.buttonCommandDeskew.Location = new System.Drawing.Point(7, 53);
            this.buttonCommandDeskew.Name = "buttonCommandDeskew";
            this.buttonCommandDeskew.ShowSubItems = false;
            this.buttonCommandDeskew.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandDeskew.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandDeskew.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItemCommandDeskewCfg});
            this.buttonCommandDeskew.TabIndex = 1;
            this.buttonCommandDeskew.TabStop = false;
            this.buttonCommandDeskew.Tooltip = "Manuell ausrichten";
            this.buttonCommandDeskew.Click += new System.EventHandler(this.buttonCommandDeskew_Click);
            // 
            // buttonItemCommandDeskewCfg
            // 
            this.buttonItemCommandDeskewCfg.Name = "buttonItemCommandDeskewCfg";
            this.buttonItemCommandDeskewCfg.Text = "Eigenschaften...";
            this.buttonItemCommandDeskewCfg.Click += new System.EventHandler(this.buttonItemCommandDeskewCfg_Click);
            // 
            // buttonCommandDeskewAuto
            // 
            this.buttonCommandDeskewAuto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.buttonCommandDeskewAuto.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.buttonCommandDeskewAuto.Image = global::EasyRaster.Properties.Resources.DeskewAuto;
            this.buttonCommandDeskewAuto.Location = new System.Drawing.Point(7, 11);
            this.buttonCommandDeskewAuto.Name = "buttonCommandDeskewAuto";
            this.buttonCommandDeskewAuto.Size = new System.Drawing.Size(70, 36);
            this.buttonCommandDeskewAuto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.buttonCommandDeskewAuto.TabIndex = 0;
            this.buttonCommandDeskewAuto.TabStop = false;
            this.buttonCommandDeskewAuto.Tooltip = "Automatisch ausrichten";
            this.buttonCommandDeskewAuto.Click += new System.EventHandler(this.buttonCommandDeskewAuto_Click);
            // 
            // labelItem1
            // 
            this.labelItem1.Name = "labelItem1";
            this.labelItem1.Text = "labelItem1";
            // 
            // statusBar
            // 
            this.statusBar.AntiAlias = true;
            this.statusBar.BarType = DevComponents.DotNetBar.eBarType.StatusBar;
            this.statusBar.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.statusBar.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.statusBar.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.statusLabelItem1,
            this.statusLabelItem2,
            this.statusLabelItem3,
            this.statusLabelItem4,
            this.progressBarItem,
            this.sliderItemZoom});
            this.statusBar.ItemSpacing = 10;
            this.statusBar.Location = new System.Drawing.Point(0, 698);
            this.statusBar.Name = "statusBar";
            this.statusBar.Size = new System.Drawing.Size(1527, 22);
            this.statusBar.Stretch = true;
            this.statusBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.statusBar.TabIndex = 3;
            this.statusBar.TabStop = false;
            this.statusBar.Text = "bar1";
            // 
            // statusLabelItem1
            // 
            this.statusLabelItem1.Name = "statusLabelItem1";
            this.statusLabelItem1.Text = "Status1";
            this.statusLabelItem1.Tooltip = "Werkzeug";
            // 
            // statusLabelItem2
            // 
            this.statusLabelItem2.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.statusLabelItem2.Name = "statusLabelItem2";
            this.statusLabelItem2.Text = "Status2";
            this.statusLabelItem2.Tooltip = "Modus";
            // 
            // statusLabelItem3
            // 
            this.statusLabelItem3.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.statusLabelItem3.Name = "statusLabelItem3";
            this.statusLabelItem3.Text = "Status3";
            this.statusLabelItem3.Tooltip = "Workflow-Status";
            // 
            // statusLabelItem4
            // 
            this.statusLabelItem4.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.statusLabelItem4.Name = "statusLabelItem4";
            this.statusLabelItem4.Text = "Status4";
            // 
            // progressBarItem
            // 
            // 
            // 
            // 
            this.progressBarItem.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.progressBarItem.ChunkGradientAngle = 0F;
            this.progressBarItem.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.progressBarItem.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways;
            this.progressBarItem.Name = "progressBarItem";
            this.progressBarItem.RecentlyUsed = false;
            this.progressBarItem.Tooltip = "Fortschritt";
            this.progressBarItem.Width = 150;
            // 
            // sliderItemZoom
            // 
            this.sliderItemZoom.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far;
            this.sliderItemZoom.Maximum = 10;
            this.sliderItemZoom.Name = "sliderItemZoom";
            this.sliderItemZoom.Text = "Zoom";
            this.sliderItemZoom.Tooltip = "Zoom";
            this.sliderItemZoom.TrackMarker = false;
            this.sliderItemZoom.Value = 5;
            this.sliderItemZoom.ValueChanged += new System.EventHandler(this.sliderItemZoom_ValueChanged);
            // 
            // superTooltip
            // 
            this.superTooltip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            // 
            // controlContainerItem1
            // 
            this.controlContainerItem1.AllowItemResize = true;
            this.controlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways;
            this.controlContainerItem1.Name = "controlContainerItem1";
            // 
            // buttonItem1
            // 
            this.buttonItem1.Image = global::EasyRaster.Properties.Resources.Rasterize;
            this.buttonItem1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.buttonItem1.Name = "buttonItem1";
            this.buttonItem1.SubItemsExpandWidth = 14;
            this.buttonItem1.Text = "Rasterisieren";
            // 
            // ribbonBar1
            // 
            this.ribbonBar1.AutoOverflowEnabled = true;
            // 
            // 
            // 
            this.ribbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBar1.ContainerControlProcessDialogKey = true;
            this.ribbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBar1.Location = new System.Drawing.Point(0, 0);
            this.ribbonBar1.Name = "ribbonBar1";
            this.ribbonBar1.Size = new System.Drawing.Size(0, 0);
            this.ribbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.ribbonBar1.TabIndex = 0;
            // 
            // 
            // 
            this.ribbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.ribbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // controlContainerItem2
            // 
            this.controlContainerItem2.AllowItemResize = true;
            this.controlContainerItem2.Control = this.ribbonBar1;
            this.controlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways;
            this.controlContainerItem2.Name = "controlContainerItem2";
            // 
            // FrmEasyRaster
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1527, 720);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.statusBar);
            this.Controls.Add(this.ribbonControl);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FrmEasyRaster";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "EasyRaster";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmEasyRaster_FormClosing);
            this.Load += new System.EventHandler(this.FrmEasyRaster_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FrmEasyRaster_KeyDown);
            this.KeyUp += new System.Windows.Forms.KeyEventHandler(this.FrmEasyRaster_KeyUp);
            this.ribbonControl.ResumeLayout(false);
            this.ribbonControl.PerformLayout();
            this.ribbonPanelStart.ResumeLayout(false);
            this.ribbonPanelWorkflow.ResumeLayout(false);
            this.ribbonPanelSettings.ResumeLayout(false);
            this.splitContainer1.Panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.panelToolbar.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.statusBar)).EndInit();
            this.ResumeLayout(false);
        }
    }

}
