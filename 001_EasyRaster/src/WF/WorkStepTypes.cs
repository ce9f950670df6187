/*
 * Maps the integer type ids of the built-in work steps to their classes and handles lists of steps
 * by id. CreateWorkStep is the one switch from id to a new instance, and CreateWorkStepsAvailable
 * calls it once per id to fill a list. The two list helpers find or remove steps by comparing each
 * step's TypeId with the requested id. Adding a step type means a new id constant, a case in the
 * switch and a line in CreateWorkStepsAvailable.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace EasyRaster.WF
{
    /// <summary>
    /// Alle bekannten Arbeitsschritt-Typen (WorkSteps).
    /// </summary>
    internal static class WorkSteps
    {
        /// <summary>
        /// Die eingebauten Arbeitsschritt-Typen
        /// </summary>
        internal const int TypeIdFileSelection = 1;
        /// <summary>
        /// The ids run from 1 to 12 without gaps; Flip, PreCrop and Rasterize return their own
        /// constant from TypeId, and that value is what the lookup helpers below compare against.
        /// </summary>
        internal const int TypeIdRasterize = 2;
        internal const int TypeIdRotate = 3;
        internal const int TypeIdDeskew = 4;
        internal const int TypeIdDespeckle = 5;
        internal const int TypeIdFlip = 6;
        internal const int TypeIdPreCrop = 7;
        internal const int TypeIdCrop = 8;
        internal const int TypeIdDataEntry = 9;
        internal const int TypeIdPrint = 10;
        internal const int TypeIdConfirm = 11;
        internal const int TypeIdRecognize = 12;

        /// <summary>
        /// The names of builtin WorkStep types (typeName)
        /// These strings MUST be empty or unique.
        /// These strings MUST be constant for a certain type.
        /// The strings can be localized or changed by the program.
        /// </summary>
        internal const string TypeNameFileSelection = "Dateien auswählen";
        internal const string TypeNameRasterize = "Rasterisieren";
        internal const string TypeNameRotate = "Zeichnungen drehen";
        internal const string TypeNameDeskew = "Zeichnungen ausrichten";
        internal const string TypeNameDespeckle = "Bereinigen";
        internal const string TypeNameFlip = "Spiegeln";
        internal const string TypeNamePreCrop = "Zeichnungen vorschneiden";
        internal const string TypeNameCrop = "Zeichnungen beschneiden";
        internal const string TypeNameDataEntry = "Datenerfassung";
        internal const string TypeNamePrint = "Daten drucken";
        internal const string TypeNameConfirm = "Bestätigen manuell";
        internal const string TypeNameRecognize = "OCR-Lesen";

        /// <summary>
        /// Erzeugt eine Instanz eines WorkSteps bekannten Typs.
        /// </summary>
        /// <param name="typeId">Der Typ des WorkSteps.</param>
        /// <returns>Instanz eines WorkSteps des gewünschten Typs.</returns>
        internal static IWorkStep CreateWorkStep(int typeId)
        {
            // Every case assigns a new instance and the default case throws, so the method never
            // returns null.
            IWorkStep result = null;
            switch (typeId)
            {
                case WorkSteps.TypeIdFileSelection:
                    result = new FileSelection();
                    break;

                case WorkSteps.TypeIdRasterize:
                    result = new Rasterize();
                    break;

                case WorkSteps.TypeIdRotate:
                    result = new Rotate();
                    break;

                case WorkSteps.TypeIdDeskew:
                    result = new Deskew();
                    break;

                case WorkSteps.TypeIdDespeckle:
                    result = new Despeckle();
                    break;

                case WorkSteps.TypeIdFlip:
                    result = new Flip();
                    break;

                 case WorkSteps.TypeIdPreCrop:
                    result = new PreCrop();
                    break;

                 case WorkSteps.TypeIdCrop:
                    result = new Crop();
                    break;

                 case WorkSteps.TypeIdDataEntry:
                    result = new DataEntry();
                    break;

                 case WorkSteps.TypeIdPrint:
                    result = new Print();
                    break;

                 case WorkSteps.TypeIdConfirm:
                    result = new Confirm();
                    break;

                 case WorkSteps.TypeIdRecognize:
                    result = new Recognize();
                    break;
                
                // An id outside 1 to 12, such as 0 or 13, ends here with NotImplementedException
                // rather than a null result.
                default:
                    throw new NotImplementedException("WorkSteps.CreateWorkStep: Ein Arbeitsschritt dieses Typs ist nicht bekannt: " + typeId.ToString());
            }
            return result;
        }

        /// <summary>
        /// Appends to the caller's list without clearing it, so calling it twice on one list gives
        /// 24 entries; the order follows the ids, 1 through 12. A null list throws before anything
        /// is added.
        /// </summary>
        internal static void CreateWorkStepsAvailable(List<IWorkStep> result)
        {
            if (result == null) throw new ArgumentNullException("result");
            result.Add(WorkSteps.CreateWorkStep(TypeIdFileSelection));
            result.Add(WorkSteps.CreateWorkStep(TypeIdRasterize));
            result.Add(WorkSteps.CreateWorkStep(TypeIdRotate));
            result.Add(WorkSteps.CreateWorkStep(TypeIdDeskew));
            result.Add(WorkSteps.CreateWorkStep(TypeIdDespeckle));
            result.Add(WorkSteps.CreateWorkStep(TypeIdFlip));
            result.Add(WorkSteps.CreateWorkStep(TypeIdPreCrop));
            result.Add(WorkSteps.CreateWorkStep(TypeIdCrop));
            result.Add(WorkSteps.CreateWorkStep(TypeIdDataEntry));
            result.Add(WorkSteps.CreateWorkStep(TypeIdPrint));
            result.Add(WorkSteps.CreateWorkStep(TypeIdConfirm));
            result.Add(WorkSteps.CreateWorkStep(TypeIdRecognize));
        }

        /// <summary>
        /// Looks up the first WorkStep for the given WorkStep type.
        /// </summary>
        /// <param name="workSteps">List of WorkStep to search in.</param>
        /// <param name="typeId">Type to search for.</param>
        /// <returns>Instance of WorkStep or null.</returns>
        internal static IWorkStep FindFirstWorkStepOfType(List<IWorkStep> workSteps, int typeId)
        {
            // Scans in list order and stops at the first match, so with two Flip steps the one at
            // the lower index is returned; no match returns null. A null list or a null element
            // throws NullReferenceException.
            IWorkStep result = null;
            for (int i = 0; i < workSteps.Count; i++)
            {
                IWorkStep step = workSteps[i];
                if (step.TypeId == typeId)
                {
                    result = step;
                    break;
                }
            }
            return result;
        }

        /// <summary>
        /// Removes all WorkSteps for the given WorkStep type.
        /// </summary>
        /// <param name="workSteps">List of WorkStep to remove from.</param>
        /// <param name="typeId">Type to search for.</param>
        internal static void RemoveWorkStepsOfType(List<IWorkStep> workSteps, int typeId)
        {
            // Matches are collected first and removed in a second pass, because removing inside
            // the index loop would shift later elements down and skip the element after each
            // removal. List.Remove then drops the first element equal to each collected step.
            List<IWorkStep> removeIt = new List<IWorkStep>(workSteps.Count);
            for (int i = 0; i < workSteps.Count; i++)
            {
                IWorkStep step = workSteps[i];
                if (step.TypeId == typeId)
                {
                    removeIt.Add(step);
                }
            }

            for (int i = 0; i < removeIt.Count; i++)
            {
                workSteps.Remove(removeIt[i]);
            }
        }
    }
}
