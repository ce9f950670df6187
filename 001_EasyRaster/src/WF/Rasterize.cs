using System;
using System.Linq;
using MideNo;

namespace EasyRaster.WF
{
    /// <summary>
    /// Rasterize
    /// </summary>
    [Serializable]
    public class Rasterize : WorkStepBase, IWorkStep
    {
        #region IWorkStep

        /// <summary>
        /// Unique type identifier for all IWorkStep implementing classes.
        /// </summary>
        public int TypeId
        {
            // Must equal the id that WorkSteps.CreateWorkStep maps back to Rasterize.
            get { return WorkSteps.TypeIdRasterize; }
        }

        /// <summary>
        /// Name of the IWorkStep instance.
        /// </summary>
        public string StepName
        {
            get { return this.stepName; }
            set { this.stepName = value; }
        }

        private int position;

        /// <summary>
        /// Gets or sets the Position.
        /// Valid only in the context of a Workflow instance.
        /// </summary>
        public int Position
        {
            get { return this.position; }
            set
            {
                // Zero is accepted. Only negative positions throw.
                if (value < 0) throw new ArgumentOutOfRangeException("Position", "Der Wert für die Position eines Arbeitsschrittes muss folgender Bedingung genügen: p ≥ 0");
                this.position = value;
            }
        }

        #endregion

        #region Variablen

        /// <summary>
        /// Workflow identifier.
        /// </summary>
        private Guid workflowId = Guid.Empty;

        /// <summary>
        /// Gets or sets the workflow identifier.
        /// </summary>
        public Guid WorkflowId
        {
            get { return this.workflowId; }
            set { this.workflowId = value; }
        }

        /// <summary>
        /// WorkStepBase identifier.
        /// </summary>
        private Guid id = Guid.NewGuid();

        /// <summary>
        /// Gets or sets the identifier.
        /// </summary>
        public Guid Id
        {
            get { return this.id; }
            set { this.id = value; }
        }

        /// <summary>
        /// The default name is the same text as WorkSteps.TypeNameRasterize, but it is a separate
        /// literal, so changing one does not change the other.
        /// </summary>
        private string stepName = "Rasterisieren";
        private bool changeResolution;
        /// <summary>
        /// The default of 300 lies inside MinResolution..MaxResolution. Field initializers bypass
        /// the range check in Resolution.
        /// </summary>
        private int resolution = 300;
        private bool changeSize;

        private DinFormat sizeForDinA0;
        /// <summary>
        /// Each SizeForDinAn is the target paper format for an image detected as An. The defaults
        /// for A1 to A5 map each format onto itself.
        /// </summary>
        private DinFormat sizeForDinA1 = DinFormat.DinA1;
        private DinFormat sizeForDinA2 = DinFormat.DinA2;
        private DinFormat sizeForDinA3 = DinFormat.DinA3;
        private DinFormat sizeForDinA4 = DinFormat.DinA4;
        private DinFormat sizeForDinA5 = DinFormat.DinA5;

        private bool invert;

        private bool changeScaleFactor;
        /// <summary>
        /// The default of 1.0 lies inside MinScaleFactor..MaxScaleFactor. Like the resolution, it
        /// is not checked here.
        /// </summary>
        private float scaleFactor = 1.0f;

        #endregion // Variablen

        #region Öffentliche Methoden

        /// <summary>
        /// Initializes a new instance of the <see cref="Rasterize"/> class.
        /// </summary>
        public Rasterize()
            : base()
        {
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="Rasterize"/> class.
        /// </summary>
        /// <param name="workflowId">Workflow identifier.</param>
        public Rasterize(Guid workflowId)
            : base()
        {
            this.workflowId = workflowId;
        }

        /// <summary>
        /// Generates a new Id for this WorkStep.
        /// Valid only in the context of a Workflow instance.
        /// </summary>
        public void NewId(Guid newWorkflowId)
        {
            this.workflowId = newWorkflowId;
            // The workflow id and the step id are replaced together, so the step gets a fresh
            // identity in the new workflow and keeps its settings.
            this.id = Guid.NewGuid();
        }

        /// <summary>
        /// Gets a value indicating if the action is executed synchronous within the UI thread (true)
        /// or asynchronous NOT within the UI thread  (false).
        /// </summary>
        public bool ExecutesSynchronous
        {
            get { return true; }
        }

        /// <summary>
        /// Executes the WorkStep.
        /// </summary>
        /// <returns>Result of execution.</returns>
        public WorkStepResult Execute()
        {
            // Enabled edits run in a fixed order: resolution, paper size, scale factor, invert.
            // The first edit that fails ends the step with Failed, and edits already applied are
            // not undone here.
            FrmEasyRaster me = FrmEasyRaster.Instance;
            bool edit = false;

            if (this.changeResolution)
            {
                // The same value is passed for both axes, so the result always has equal
                // horizontal and vertical DPI.
                edit = me.EditSetImageResolution(resolution, resolution);
                if (!edit) return WorkStepResult.Failed;
            }

            if (this.changeSize)
            {
                // ImageInfo is read after any resolution change, so the size mapping is chosen
                // from the image as it is at this point.
                ImageInfo ii = me.ImageInfo;

                switch (ii.DinFormat)
                {
                    case DinFormat.DinA0:
                        edit = me.EditSetImageSize(this.sizeForDinA0);
                        break;
                    case DinFormat.DinA1:
                        edit = me.EditSetImageSize(this.sizeForDinA1);
                        break;
                    case DinFormat.DinA2:
                        edit = me.EditSetImageSize(this.sizeForDinA2);
                        break;
                    case DinFormat.DinA3:
                        edit = me.EditSetImageSize(this.sizeForDinA3);
                        break;
                    case DinFormat.DinA4:
                        edit = me.EditSetImageSize(this.sizeForDinA4);
                        break;
                    case DinFormat.DinA5:
                        edit = me.EditSetImageSize(this.sizeForDinA5);
                        break;

                    // This is reached only when ChangeSize is set. DinA6, DinA7 and unrecognized
                    // formats throw instead of returning Failed, so the caller gets an exception.
                    default: // DinA6, DinA7, unknown
                        throw new NotImplementedException("Rasterize.Execute: Für dieses DIN-Format kann keine Skalierung durchgeführt werden: " + me.ImageInfo.DinFormat.ToString());
                }

                if (!edit) return WorkStepResult.Failed;
            }

            // Stretching runs after the paper size change, so the factor applies to the resized
            // image.
            if (this.changeScaleFactor)
            {
                edit = me.EditStretchImage(this.scaleFactor);
                if (!edit) return WorkStepResult.Failed;
            }

            if (this.invert)
            {
                edit = me.EditInvertImage();
                if (!edit) return WorkStepResult.Failed;
            }

            if (!edit) return WorkStepResult.Failed;
            return WorkStepResult.Success;
        }

        /// <summary>
        /// Resets the status.
        /// </summary>
        public void Reset(bool toRepeat)
        {
            // nothing to do
        }

        /// <summary>
        /// Skips the next step.
        /// </summary>
        /// <remarks>Do not call this method from outside, Workflow instance must call it.</remarks>
        public void Skip()
        {
            // nothing to do
        }

        #endregion // Öffentliche Methoden

        #region Eigenschaften (Settings)

        /// <summary>
        /// Gets or sets the resolution can be changed.
        /// </summary>
        public bool ChangeResolution
        {
            get { return this.changeResolution; }
            set { this.changeResolution = value; }
        }

        /// <summary>
        /// Gets or sets the resolution (DPI).
        /// </summary>
        /// <remarks>Valid Range: MinResolution .. MaxResolution.</remarks>
        public int Resolution
        {
            get { return this.resolution; }
            set
            {
                // Both bounds are inclusive: 72 and 4800 are accepted, 71 and 4801 throw. Values
                // are rejected, not clamped.
                if (value < MinResolution || value > MaxResolution)
                    throw new ArgumentOutOfRangeException("Rasterize.Resolution", "Der Wert für die Auflösung (DPI) muss folgender Bedingung genügen: r e [" + MinResolution.ToString() + "," + MaxResolution.ToString() + "]");
                this.resolution = value;
            }
        }

        /// <summary>
        /// Gets or sets Invert value.
        /// </summary>
        public bool Invert
        {
            get { return this.invert; }
            set { this.invert = value; }
        }

        /// <summary>
        /// Gets or sets the image size can be changed.
        /// </summary>
        public bool ChangeSize
        {
            get { return this.changeSize; }
            set { this.changeSize = value; }
        }

        /// <summary>
        /// Gets or sets the size for din A0.
        /// </summary>
        public DinFormat SizeForDinA0
        {
            get { return this.sizeForDinA0; }
            set { this.sizeForDinA0 = value; }
        }

        /// <summary>
        /// Gets or sets the size for din A1.
        /// </summary>
        public DinFormat SizeForDinA1
        {
            get { return this.sizeForDinA1; }
            set { this.sizeForDinA1 = value; }
        }

        /// <summary>
        /// Gets or sets the size for din A2.
        /// </summary>
        public DinFormat SizeForDinA2
        {
            get { return this.sizeForDinA2; }
            set { this.sizeForDinA2 = value; }
        }

        /// <summary>
        /// Gets or sets the size for din A3.
        /// </summary>
        public DinFormat SizeForDinA3
        {
            get { return this.sizeForDinA3; }
            set { this.sizeForDinA3 = value; }
        }

        /// <summary>
        /// Gets or sets the size for din A4.
        /// </summary>
        public DinFormat SizeForDinA4
        {
            get { return this.sizeForDinA4; }
            set { this.sizeForDinA4 = value; }
        }

        /// <summary>
        /// Gets or sets the size for din A5.
        /// </summary>
        public DinFormat SizeForDinA5
        {
            get { return this.sizeForDinA5; }
            set { this.sizeForDinA5 = value; }
        }

        /// <summary>
        /// Gets or sets the scale factor can be changed.
        /// </summary>
        public bool ChangeScaleFactor
        {
            get { return this.changeScaleFactor; }
            set { this.changeScaleFactor = value; }
        }

        /// <summary>
        /// Gets or sets the scale factor.
        /// </summary>
        /// <remarks>Valid Range: MinScaleFactor .. MaxScaleFactor.</remarks>
        public float ScaleFactor
        {
            get { return this.scaleFactor; }
            set
            {
                // Both float bounds are inclusive: 0.1f and 2.0f pass, 2.01f throws. The message
                // shows the bounds with one decimal in the current culture.
                if (value < MinScaleFactor || value > MaxScaleFactor)
                    throw new ArgumentOutOfRangeException("Rasterize.ScaleFactor", "Der Wert für den Skalierungs-Faktor muss folgender Bedingung genügen: f e [" + MinScaleFactor.ToString("F1") + "," + MaxScaleFactor.ToString("F1") + "]");
                this.scaleFactor = value;
            }
        }

        #endregion ////// Eigenschaften (Settings)

        #region Konstanten (statisch)

        /// <summary>
        /// Gets the minimum possible value for resolution.
        /// </summary>
        public static int MinResolution
        {
            // Lower bound for Resolution. CommonDPIs starts at this value.
            get { return 72; }
        }

        /// <summary>
        /// Gets the maximum possible value for resolution.
        /// </summary>
        public static int MaxResolution
        {
            // Upper bound for Resolution. Every entry in CommonDPIs, the highest being 1200, lies
            // inside 72..4800.
            get { return 4800; }
        }

        /// <summary>
        /// Gets the common used dpis as array.
        /// </summary>
        /// <remarks>
        /// (source: http://www.scanmanual.de/)
        /// 72 dpi = Maximum für WWW
        /// 96 dpi = Die mittlere Auflösung von heutigen PC Monitoren
        /// 100 dpi = Schwarzweiße Abbildungen in Zeitungen, niedrigste Auflösung für einen Druck bei 175 lpi
        /// 120 dpi = für Schwarzweiße Abbildungen in Zeitungen, normale Auflösung für einen Druck bei 175 lpi
        /// 150 dpi = gute Qualität für einen Zeitungsdruck
        /// 200 - 266 dpi = Zeitschriftendruck
        /// 254 dpi = Alle unsere Dickenbegrenzer, Toleranzblätter und Schwundmessplatten werden mit 254 dpi gedruckt
        /// 300 dpi = kleinste Auflösung für ein Druck bei 200 lpi
        /// 400 dpi = gesamte beste Qualität beim Buchdruck
        /// 600 - 1200 dpi = typische Auflösung von preiswerten Belichtungsgeräte , Laserdrucker
        /// </remarks>
        public static readonly int[] CommonDPIs = new int[] 
        {
            72, 96, 100, 120, 150, 200, 254, 300, 400, 600, 1200
        };

        /// <summary>
        /// Gets the minimum possible value for scale factor.
        /// </summary>
        public static float MinScaleFactor
        {
            // Lower bound for ScaleFactor, checked inclusively in its setter.
            get { return 0.1f; }
        }

        /// <summary>
        /// Gets the maximum possible value for scale factor.
        /// </summary>
        public static float MaxScaleFactor
        {
            // Upper bound for ScaleFactor, checked inclusively in its setter.
            get { return 2.0f; }
        }

        #endregion // Konstanten (statisch)

    }
}
