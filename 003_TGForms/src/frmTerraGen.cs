using System;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Collections.Generic;
using TG.Forms;

namespace TG.Forms
{
	/// <summary>
	/// Summary description for frmTerraGen.
	/// </summary>
	public partial class frmTerraGen : System.Windows.Forms.Form
	{
        //MAIN TERRAIN EDITOR//
        /* This part of the code will be fairly straight forward.  Generally any action
         * that the user wants to take regarding the map will be dealt with here
         */

		/// <summary>
		/// Numbers corrosponding to each toolstrip button.
		/// </summary>
		private enum enmToolBar : int 
		{
			numNew = 0, //New
			numOpen = 1, //Open
			numSave = 2, //Save
            /// <summary>
            /// Values skip 3, 6, 18, 21 and 23, so these are not simply sequential button indexes.
            /// </summary>
            numUndo = 4, //Undo
			numRedo = 5, //Redo
			numPointer = 7, //Pointer
			numRaiseLower = 8, //RaiseLower
			numMountainValley = 9, //MountainValley
			numSmooth = 10, //Smooth
			numNoise = 11, //Noise
			numFlatten = 12, //Flatten
			numCopy=13, //Copy
			numTouchUp = 14, //TouchUp
			numPaintbrush = 15, //Paintbrush
			numLock = 16, //Lock
			numUnLock = 17, //UnLock
			numGrid = 19, //Grid
			numRadius=20, //Radius
			numOptions = 22, //Options
            numUpdateLightmap = 24 //UpdateLightmap
		}
        #region Private Functions

        /// <summary>
        /// Splits one "key = value" settings line. Returns false for blank lines, comment-only
        /// lines and lines with no '='. On true the key is lower-cased and trimmed, and the value
        /// is trimmed, so " Size = 256 // map" gives "size" and "256".
        /// </summary>
        private bool GetLine(string sLine, out string sArg, out string sVal)
        {
            sArg = null;
            sVal = null;

            sLine = sLine.Trim();
            if (sLine.Length == 0)
                return false;

            // Everything from the first "//" is dropped, so a value can never itself contain "//".
            if (sLine.IndexOf("//") != -1)
            {
                sLine = sLine.Remove(sLine.IndexOf("//")).Trim();
                if (sLine.Length == 0)
                    return false;
            }

            if (sLine.IndexOf("=") == -1)
                return false;

            // Only the first '=' splits, so "a = b = c" gives key "a" and value "b = c".
            sArg = sLine.Substring(0, sLine.IndexOf("=")).Trim().ToLower();
            sVal = sLine.Substring(sLine.IndexOf("=") + 1).Trim();

            return true;
        }
        #endregion
    }
}
