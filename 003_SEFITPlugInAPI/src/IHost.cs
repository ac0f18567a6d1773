/*
 * Lists the calls a plugin can make back into the host, which implements this interface and
 * reaches the plugin as the ref IHost argument of IPlugin.Initialize. The members pass commands,
 * file names, paths, parameter and macro name-value pairs, and display switches. Every member
 * returns void, so the plugin gets no value back from any of these calls.
 */
using System;

namespace SEFITPlugInAPI
{
    public interface IHost
    {
        void PlugInActivateControlPanel(bool showControl);
        /// <summary>
        /// This member and the next take (object, EventArgs), the shape of the standard
        /// EventHandler delegate, so they can be attached directly to a UI control event.
        /// </summary>
        void PlugInClosedZTankShowHelp(object sender, System.EventArgs e);
        void PlugInSurfDropShowHelp(object sender, System.EventArgs e);
        void PlugInConstraintAdd(geoConstraint nam);
        void PlugInControlPanelCleanUp();
        void PlugInConvergenceRun();
        void PlugInInternalDump();
        void PlugInLoadFEDMP(string F, bool FRead);
        void PlugInMacroNameAdd(string nam, string val);
        void PlugInParNameSizReset();
        void PlugInParNameAdd(string parNam, string parVal);
        void PlugInPassSESFileName(string F);
        void PlugInPassCurrentPath(string F);
        void PlugInPassFreeSrfCfg(int value);
        void PlugInPassOriginalFileName(string F);
        void PlugInPrebSurfInitialize();
        void PlugInPSFReadDMPFileInx(bool readDMP);
        void PlugInReadDMPFile();
        void PlugInReadSESOpFiles();
        void PlugInRealTimeUpdate();
        void PlugInRotationEnergy(int weber_x_idx, int weber_y_idx, int weber_z_idx);
        void PlugInSendCommand(string cmd);
        void PlugInSetOutPutFileName(string name);
        void PlugInSetParNameAcqValue(bool parNameAcq);
        void PlugInSetHessianSeekIdxValue(bool doHessianSeek);
        void PlugInShowMessage(string errMsg, string appName);
        void PlugInShowBodyEnergySetup();
        void PlugInShowGDirection(bool showHide);
        void PlugInSimpleLoad(string F);
    }
}
