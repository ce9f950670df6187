/*
 * Sets up the ribbon and toolbar controls of the main form. It replaces the plain tooltips of the
 * ribbon items with DotNetBar super tooltips. It also fills the shared toolButtonToCommand mapping
 * with preconfigured Deskew, Crop and Despeckle objects for six toolbar buttons. It then gives
 * twelve toolbar buttons function-key shortcuts, a compact layout with the key name as caption,
 * and hover handlers. UpdateToolBarCommandTooltips reads the objects from that mapping by indexer,
 * so it relies on InitToolBarCommands having added the deskew, crop and four despeckle entries
 * first. Its tooltip text then reflects whatever settings those objects hold when it is called.
 */
using System;
using System.Windows.Forms;
using System.Resources;
using Leadtools;
using Leadtools.WinForms;
using DevComponents.DotNetBar;
using EasyRaster.WF;

namespace EasyRaster
{
    /// <summary>
    /// EasyRaster-Anwendung.
    /// </summary>
    public partial class FrmEasyRaster : Form
    {
        #region Ribbon

        /// <summary>
        /// Initialisieren der Ribbon-Tooltips.
        /// </summary>
        private void InitRibbonBarTooltips()
        {
            // Set up control tooltips for Ribbon Bar.
            buttonItemFileOpen.Tooltip = String.Empty;
            // Each ribbon item first gets its own Tooltip cleared, so only the super tooltip
            // registered for it remains. The SuperTooltipInfo arguments are the header (with the
            // shortcut in brackets where one exists), an empty footer, the body text, no body or
            // footer image, and the system colour scheme. The same pattern repeats for every
            // ribbon item below.
            superTooltip.SetSuperTooltip(buttonItemFileOpen, new SuperTooltipInfo("Öffnen (Ctrl+O)", "", "Laden eines Dokuments.", null, null, eTooltipColor.System));

            buttonItemFileSave.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemFileSave, new SuperTooltipInfo("Speichern (Ctrl+S)", "", "Speichern des Dokuments.", null, null, eTooltipColor.System));

            buttonItemFilePrint.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemFilePrint, new SuperTooltipInfo("Drucken (Ctrl+P)", "", "Drucken des Dokuments.", null, null, eTooltipColor.System));

            buttonItemFileClose.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemFileClose, new SuperTooltipInfo("Schließen", "", "Schließen des Dokuments.", null, null, eTooltipColor.System));

            buttonItemZoomMinus.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemZoomMinus, new SuperTooltipInfo("Verkleinern", "", "Das Dokument um eine Stufe verkleinern.", null, null, eTooltipColor.System));

            buttonItemZoomPlus.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemZoomPlus, new SuperTooltipInfo("Vergrößern", "", "Das Dokument um eine Stufe vergrößern.", null, null, eTooltipColor.System));

            buttonItemZoomFull.Tooltip = String.Empty;
            // The ZoomFull item is labelled as a jump to 100% rather than a step, unlike the plus
            // and minus items above it.
            superTooltip.SetSuperTooltip(buttonItemZoomFull, new SuperTooltipInfo("100%", "", "Das Dokument auf 100% der normalen Größe zoomen.", null, null, eTooltipColor.System));

            buttonItemDeskew.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemDeskew, new SuperTooltipInfo("Ausrichten", "", "Das Dokument manuell ausrichten.", null, null, eTooltipColor.System));

            buttonItemDeskewAuto.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemDeskewAuto, new SuperTooltipInfo("Ausrichten automatisch", "", "Das Dokument automatisch ausrichten.", null, null, eTooltipColor.System));

            buttonItemCrop.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemCrop, new SuperTooltipInfo("Beschneiden", "", "Das Dokument manuell beschneiden.", null, null, eTooltipColor.System));

            buttonItemCropAuto.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemCropAuto, new SuperTooltipInfo("Beschneiden automatisch", "", "Das Dokument automatisch beschneiden.", null, null, eTooltipColor.System));

            buttonItemCropDIN.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemCropDIN, new SuperTooltipInfo("Beschneiden DIN", "", "Das Dokument mit DIN-Rahmen beschneiden.", null, null, eTooltipColor.System));

            buttonItemRotate90.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemRotate90, new SuperTooltipInfo("Drehen um 90°", "", "Das Dokument um 90° drehen.", null, null, eTooltipColor.System));

            buttonItemRotate180.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemRotate180, new SuperTooltipInfo("Drehen um 180°", "", "Das Dokument um 180° drehen.", null, null, eTooltipColor.System));

            buttonItemRotate270.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemRotate270, new SuperTooltipInfo("Drehen um 270°", "", "Das Dokument um 270° drehen.", null, null, eTooltipColor.System));

            buttonItemFlipHorizontal.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemFlipHorizontal, new SuperTooltipInfo("Horizontal Spiegeln", "", "Das Dokument in der Horizontalen spiegeln.", null, null, eTooltipColor.System));

            buttonItemFlipVertical.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemFlipVertical, new SuperTooltipInfo("Vertikal Spiegeln", "", "Das Dokument in der Vertikalen spiegeln.", null, null, eTooltipColor.System));

            buttonItemDespeckle2x2.Tooltip = String.Empty;
            // The ribbon offers despeckle sizes 2x2 to 4x4 only, while the toolbar set up further
            // down also has a 1x1 button.
            superTooltip.SetSuperTooltip(buttonItemDespeckle2x2, new SuperTooltipInfo("Bereinigen 2x2", "", "Das Dokument von Schmutzpartikeln bis zu 2x2 Pixeln Größe bereinigen.", null, null, eTooltipColor.System));

            buttonItemDespeckle3x3.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemDespeckle3x3, new SuperTooltipInfo("Bereinigen 3x3", "", "Das Dokument von Schmutzpartikeln bis zu 3x3 Pixeln Größe bereinigen.", null, null, eTooltipColor.System));

            buttonItemDespeckle4x4.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemDespeckle4x4, new SuperTooltipInfo("Bereinigen 4x4", "", "Das Dokument von Schmutzpartikeln bis zu 4x4 Pixeln Größe bereinigen.", null, null, eTooltipColor.System));

            buttonItemHelp.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemHelp, new SuperTooltipInfo("Hilfe", "", "Handbuch zu easyRaster.", null, null, eTooltipColor.System));

            buttonItemInfo.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemInfo, new SuperTooltipInfo("Info", "", "Informationen zu easyRaster.", null, null, eTooltipColor.System));

            buttonItemOCR.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemOCR, new SuperTooltipInfo("OCR-Lesen", "", "OCR-Analyse des Dokuments durchführen und als PDF speichern.", null, null, eTooltipColor.System));

            comboBoxItemScaleImageDPI.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(comboBoxItemScaleImageDPI, new SuperTooltipInfo("Auflösung ändern", "", "Die Auflösung des Dokuments (DPI) ändern.", null, null, eTooltipColor.System));
            // The label next to the resolution combo box gets the same header and body, so
            // hovering either the label or the box shows the same super tooltip. The format and
            // factor combo boxes below follow the same pairing.
            superTooltip.SetSuperTooltip(labelItemScaleImageDPI, new SuperTooltipInfo("Auflösung ändern", "", "Die Auflösung des Dokuments (DPI) ändern.", null, null, eTooltipColor.System));

            comboBoxItemScaleImageDIN.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(comboBoxItemScaleImageDIN, new SuperTooltipInfo("Format ändern", "", "Die Größe des Dokuments auf ein anderes DIN-Format ändern.", null, null, eTooltipColor.System));
            superTooltip.SetSuperTooltip(labelItemScaleImageDIN, new SuperTooltipInfo("Format ändern", "", "Die Größe des Dokuments auf ein anderes DIN-Format ändern.", null, null, eTooltipColor.System));

            comboBoxItemScaleImageFactor.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(comboBoxItemScaleImageFactor, new SuperTooltipInfo("Skalieren", "", "Die Größe des Dokuments um einen Faktor ändern.", null, null, eTooltipColor.System));
            superTooltip.SetSuperTooltip(labelItemScaleImageFactor, new SuperTooltipInfo("Skalieren", "", "Die Größe des Dokuments um einen Faktor ändern.", null, null, eTooltipColor.System));

            buttonItemWorkflowManager.Tooltip = String.Empty;
            // The workflow items follow, from manager through start, pause, stop, repeat, skip,
            // next and unload; only their tooltip text is set here.
            superTooltip.SetSuperTooltip(buttonItemWorkflowManager, new SuperTooltipInfo("Manager", "", "Workflows verwalten, konfigurieren und laden.", null, null, eTooltipColor.System));

            buttonItemWorkflowStart.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowStart, new SuperTooltipInfo("Start", "", "Workflow starten.", null, null, eTooltipColor.System));

            buttonItemWorkflowPause.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowPause, new SuperTooltipInfo("Pause", "", "Workflow anhalten oder fortführen.", null, null, eTooltipColor.System));

            buttonItemWorkflowStop.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowStop, new SuperTooltipInfo("Stop", "", "Workflow beenden.", null, null, eTooltipColor.System));

            buttonItemWorkflowRepeat.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowRepeat, new SuperTooltipInfo("Nochmal", "", "Aktuellen Arbeitszyklus nochmal von vorne ausführen.", null, null, eTooltipColor.System));

            buttonItemWorkflowSkip.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowSkip, new SuperTooltipInfo("Verwerfen", "", "Aktuellen Arbeitszyklus ohne Speichern von Daten verlassen und mit nächstem Arbeitszyklus fortfahren.", null, null, eTooltipColor.System));

            buttonItemWorkflowNext.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowNext, new SuperTooltipInfo("Nächster", "", "Mit nächstem Arbeitsschritt fortfahren.", null, null, eTooltipColor.System));

            buttonItemWorkflowClose.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemWorkflowClose, new SuperTooltipInfo("Entladen", "", "Workflow schließen und entladen.", null, null, eTooltipColor.System));

            buttonItemConfigGlobalZoom.Tooltip = String.Empty;
            // Configuration, language, theme and colour items close the ribbon list in the same
            // way.
            superTooltip.SetSuperTooltip(buttonItemConfigGlobalZoom, new SuperTooltipInfo("Zoom", "", "Zoom-Einstellungen bearbeiten.", null, null, eTooltipColor.System));

            buttonItemConfigPaperFormats.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemConfigPaperFormats, new SuperTooltipInfo("Formate", "", "Papierformate bearbeiten.", null, null, eTooltipColor.System));

            buttonItemLanguage.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(buttonItemLanguage, new SuperTooltipInfo("Sprache", "", "Sprache einstellen.", null, null, eTooltipColor.System));

            comboBoxItemThemes.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(comboBoxItemThemes, new SuperTooltipInfo("Schema", "", "Farbschema einstellen.", null, null, eTooltipColor.System));

            colorPickerDropDownColors.Tooltip = String.Empty;
            superTooltip.SetSuperTooltip(colorPickerDropDownColors, new SuperTooltipInfo("Farben", "", "Farbe individuell einstellen.", null, null, eTooltipColor.System));
        }

        #endregion

        #region ToolBar Toolbuttons

        /// <summary>
        /// Initialisieren der ToolBar-Commands.
        /// </summary>
        private void  InitToolBarCommands()
        {
            // Link buttons to workstep commands.
            toolButtonToCommand.Clear();

            // Deskew.
            Deskew deskew = new Deskew();
            // Toolbar deskew is configured for two pick points, left-top then right-top, with
            // UsePickPoints switched on. UpdateToolBarCommandTooltips checks UsePickPoints last,
            // so with this setup the deskew button shows the pick-point tooltip.
            deskew.PickPoint1 = PickPoint.LeftTop;
            deskew.PickPoint2 = PickPoint.RightTop;
            deskew.UsePickPoints = true;
            // The mapping is emptied at the start of this method, so a repeat call replaces the
            // entries instead of adding to them. It ends up with six entries keyed by button:
            // deskew, crop and despeckle 1 to 4. Buttons such as DeskewAuto, Flip, the rotations
            // and ZoomFull get no entry.
            toolButtonToCommand.Add(buttonCommandDeskew, deskew);

            // Crop.
            Crop crop = new Crop();
            // Crop uses two diagonally opposite pick points, left-top and right-bottom, instead of
            // the two top points used for deskew.
            crop.PickPoint1 = PickPoint.LeftTop;
            crop.PickPoint2 = PickPoint.RightBottom;
            crop.UsePickPoints = true;
            toolButtonToCommand.Add(buttonCommandCrop, crop);

            // Bereinigen 1x1.
            Despeckle despeckle1 = new Despeckle();
            // The four despeckle objects differ only in MaxDotWidth and MaxDotHeight, 1 to 4, each
            // width equal to its height. The tooltips later read these values, so despeckle3 with
            // 3 and 3 yields "Bereinigen 3x3".
            despeckle1.MaxDotWidth = 1;
            despeckle1.MaxDotHeight = 1;
            toolButtonToCommand.Add(buttonCommandDespeckle1, despeckle1);

            // Bereinigen 2x2.
            Despeckle despeckle2 = new Despeckle();
            despeckle2.MaxDotWidth = 2;
            despeckle2.MaxDotHeight = 2;
            toolButtonToCommand.Add(buttonCommandDespeckle2, despeckle2);

            // Bereinigen 3x3.
            Despeckle despeckle3 = new Despeckle();
            despeckle3.MaxDotWidth = 3;
            despeckle3.MaxDotHeight = 3;
            toolButtonToCommand.Add(buttonCommandDespeckle3, despeckle3);

            // Bereinigen 4x4.
            Despeckle despeckle4 = new Despeckle();
            despeckle4.MaxDotWidth = 4;
            despeckle4.MaxDotHeight = 4;
            toolButtonToCommand.Add(buttonCommandDespeckle4, despeckle4);
        }

        /// <summary>
        /// Initialisieren der ToolBar-Kurzbefehle.
        /// </summary>
        private void InitToolBarShortCuts()
        {
            // Tastenkombinationen für Toolbar vergeben.      
            buttonCommandDeskewAuto.Shortcuts.Add(eShortcut.F1);
            // Shortcuts run F1 to F12 in button order, but the rotations are not in angle order:
            // F5 is 180°, F6 is 270° and F7 is 90°. Each call adds the key to the button's
            // Shortcuts collection again rather than replacing it.
            buttonCommandDeskew.Shortcuts.Add(eShortcut.F2);
            buttonCommandCrop.Shortcuts.Add(eShortcut.F3);
            buttonCommandFlip.Shortcuts.Add(eShortcut.F4);
            buttonCommandRotate180.Shortcuts.Add(eShortcut.F5);
            buttonCommandRotate270.Shortcuts.Add(eShortcut.F6);
            buttonCommandRotate90.Shortcuts.Add(eShortcut.F7);
            buttonCommandDespeckle1.Shortcuts.Add(eShortcut.F8);
            buttonCommandDespeckle2.Shortcuts.Add(eShortcut.F9);
            buttonCommandDespeckle3.Shortcuts.Add(eShortcut.F10);
            buttonCommandDespeckle4.Shortcuts.Add(eShortcut.F11);
            buttonCommandZoomFull.Shortcuts.Add(eShortcut.F12);

            // All twelve buttons get the image on the left, no gap to the text, and centred text.
            // The caption set below is therefore just the key name beside the icon.
            buttonCommandDeskewAuto.ImagePosition = eImagePosition.Left;
            buttonCommandDeskew.ImagePosition = eImagePosition.Left;
            buttonCommandCrop.ImagePosition = eImagePosition.Left;
            buttonCommandFlip.ImagePosition = eImagePosition.Left;
            buttonCommandRotate180.ImagePosition = eImagePosition.Left;
            buttonCommandRotate270.ImagePosition = eImagePosition.Left;
            buttonCommandRotate90.ImagePosition = eImagePosition.Left;
            buttonCommandDespeckle1.ImagePosition = eImagePosition.Left;
            buttonCommandDespeckle2.ImagePosition = eImagePosition.Left;
            buttonCommandDespeckle3.ImagePosition = eImagePosition.Left;
            buttonCommandDespeckle4.ImagePosition = eImagePosition.Left;
            buttonCommandZoomFull.ImagePosition = eImagePosition.Left;

            buttonCommandDeskewAuto.ImageTextSpacing = 0;
            buttonCommandDeskew.ImageTextSpacing = 0;
            buttonCommandCrop.ImageTextSpacing = 0;
            buttonCommandFlip.ImageTextSpacing = 0;
            buttonCommandRotate180.ImageTextSpacing = 0;
            buttonCommandRotate270.ImageTextSpacing = 0;
            buttonCommandRotate90.ImageTextSpacing = 0;
            buttonCommandDespeckle1.ImageTextSpacing = 0;
            buttonCommandDespeckle2.ImageTextSpacing = 0;
            buttonCommandDespeckle3.ImageTextSpacing = 0;
            buttonCommandDespeckle4.ImageTextSpacing = 0;
            buttonCommandZoomFull.ImageTextSpacing = 0;

            buttonCommandDeskewAuto.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandDeskew.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandCrop.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandFlip.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandRotate180.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandRotate270.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandRotate90.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandDespeckle1.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandDespeckle2.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandDespeckle3.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandDespeckle4.TextAlignment = eButtonTextAlignment.Center;
            buttonCommandZoomFull.TextAlignment = eButtonTextAlignment.Center;

            // Captions are padded to four characters, two spaces before F1 to F9 and one before
            // F10 to F12. For example, "  F9" and " F10" both have length 4, which keeps the one-
            // and two-digit key labels the same width.
            buttonCommandDeskewAuto.Text = "  F1";
            buttonCommandDeskew.Text = "  F2";
            buttonCommandCrop.Text = "  F3";
            buttonCommandFlip.Text = "  F4";
            buttonCommandRotate180.Text = "  F5";
            buttonCommandRotate270.Text = "  F6";
            buttonCommandRotate90.Text = "  F7";
            buttonCommandDespeckle1.Text = "  F8";
            buttonCommandDespeckle2.Text = "  F9";
            buttonCommandDespeckle3.Text = " F10";
            buttonCommandDespeckle4.Text = " F11";
            buttonCommandZoomFull.Text = " F12";

            // Sub-item display is turned off only for the six buttons that have a workstep object
            // in toolButtonToCommand. The rotate, flip, auto-deskew and zoom buttons keep their
            // setting.
            buttonCommandDeskew.ShowSubItems = false;
            buttonCommandCrop.ShowSubItems = false;
            buttonCommandDespeckle1.ShowSubItems = false;
            buttonCommandDespeckle2.ShowSubItems = false;
            buttonCommandDespeckle3.ShowSubItems = false;
            buttonCommandDespeckle4.ShowSubItems = false;

            // The hover and leave handlers are attached to the same six mapped buttons. Each call
            // of this method adds another subscription, so the handlers run once per call made so
            // far.
            buttonCommandDeskew.MouseHover += new EventHandler(buttonCommand_MouseHover);
            buttonCommandDeskew.MouseLeave += new EventHandler(buttonCommand_MouseLeave);

            buttonCommandCrop.MouseHover += new EventHandler(buttonCommand_MouseHover);
            buttonCommandCrop.MouseLeave += new EventHandler(buttonCommand_MouseLeave);

            buttonCommandDespeckle1.MouseHover += new EventHandler(buttonCommand_MouseHover);
            buttonCommandDespeckle1.MouseLeave += new EventHandler(buttonCommand_MouseLeave);

            buttonCommandDespeckle2.MouseHover += new EventHandler(buttonCommand_MouseHover);
            buttonCommandDespeckle2.MouseLeave += new EventHandler(buttonCommand_MouseLeave);

            buttonCommandDespeckle3.MouseHover += new EventHandler(buttonCommand_MouseHover);
            buttonCommandDespeckle3.MouseLeave += new EventHandler(buttonCommand_MouseLeave);

            buttonCommandDespeckle4.MouseHover += new EventHandler(buttonCommand_MouseHover);
            buttonCommandDespeckle4.MouseLeave += new EventHandler(buttonCommand_MouseLeave);
        }

        /// <summary>
        /// Tooltips der ToolBar-Commands laden.
        /// </summary>
        private void UpdateToolBarCommandTooltips()
        {
            // Set up control tooltips for Toolbar Commands.
            buttonCommandDeskewAuto.Tooltip = "Automatisches Ausrichten";

            // The indexer and the as-cast require that an entry for buttonCommandDeskew exists and
            // is a Deskew. If the object is not a Deskew, the cast gives null and the property
            // reads below fail.
            Deskew deskew = toolButtonToCommand[buttonCommandDeskew] as Deskew;
            // Later checks overwrite earlier ones, so UsePickPoints wins over AutoDeskew. If
            // AutoDeskew is true, EstimateAngle is false and Angle is 2, the text reads "...festem
            // Winkel von 2 Grad". If UsePickPoints is also true, it is replaced by the pick-point
            // text. If no flag is set, the button keeps whatever Tooltip it had before.
            if (deskew.AutoDeskew)
            {
                if (deskew.EstimateAngle)
                {
                    buttonCommandDeskew.Tooltip = "Automatisches Ausrichten";
                }
                else
                {
                    // The angle is inserted through its ToString result, so the text shows the
                    // value as its type formats it.
                    buttonCommandDeskew.Tooltip = "Automatisches Ausrichten mit festem Winkel von " + deskew.Angle.ToString() + " Grad";
                }
            }
            if (deskew.UsePickPoints)
            {
                buttonCommandDeskew.Tooltip = "Manuelles Ausrichten über Pickpunkte";
            }

            // Same last-wins rule as for deskew, in the order auto frame, fixed frame, pick
            // points. With the configuration from InitToolBarCommands only UsePickPoints is known
            // to be true, giving the pick-point text. If none of the three flags is set, the
            // previous tooltip stays.
            Crop crop = toolButtonToCommand[buttonCommandCrop] as Crop;
            if (crop.UseAutoFrame)
            {
                buttonCommandCrop.Tooltip = "Manuelles Beschneiden mit automatisch ermitteltem Rahmen";
            }
            if (crop.UseFrame)
            {
                buttonCommandCrop.Tooltip = "Manuelles Beschneiden mit Rahmen";
            }
            if (crop.UsePickPoints)
            {
                buttonCommandCrop.Tooltip = "Manuelles Beschneiden über Pickpunkte";
            }

            // These four buttons have no entry in the mapping, so their tooltips are fixed
            // strings; Flip is always described as horizontal.
            buttonCommandFlip.Tooltip = "Horizontal Spiegeln";
            buttonCommandRotate90.Tooltip = "Drehen um 90°";
            buttonCommandRotate180.Tooltip = "Drehen um 180°";
            buttonCommandRotate270.Tooltip = "Drehen um 270°";

            // Each despeckle tooltip is built from the object's current dot limits rather than
            // from a fixed string. Calling this method again after those values change updates the
            // text; for example, width 4 and height 2 gives "Bereinigen 4x2".
            Despeckle despeckle1 = toolButtonToCommand[buttonCommandDespeckle1] as Despeckle;
            buttonCommandDespeckle1.Tooltip = "Bereinigen " + despeckle1.MaxDotWidth + "x" + despeckle1.MaxDotHeight;

            Despeckle despeckle2 = toolButtonToCommand[buttonCommandDespeckle2] as Despeckle;
            buttonCommandDespeckle2.Tooltip = "Bereinigen " + despeckle2.MaxDotWidth + "x" + despeckle2.MaxDotHeight;

            Despeckle despeckle3 = toolButtonToCommand[buttonCommandDespeckle3] as Despeckle;
            buttonCommandDespeckle3.Tooltip = "Bereinigen " + despeckle3.MaxDotWidth + "x" + despeckle3.MaxDotHeight;

            Despeckle despeckle4 = toolButtonToCommand[buttonCommandDespeckle4] as Despeckle;
            buttonCommandDespeckle4.Tooltip = "Bereinigen " + despeckle4.MaxDotWidth + "x" + despeckle4.MaxDotHeight;

            // ZoomFull, like DeskewAuto at the top of the method, has no mapped object and always
            // gets the same text.
            buttonCommandZoomFull.Tooltip = "Zoom 100%";
        }

        #endregion
    }
}
