namespace RenraTro
{
    public partial class frmMain
    {
        /// <summary>
        /// Texts of the update screen's message boxes; [0] is their caption.
        /// </summary>
        public static string[] Message = new string[] { "System Message" };
        /// <summary>
        /// Set by frmAutoUpdate: true once the update files are downloaded.
        /// </summary>
        public static bool _RunAutoUpdate = false;
        public static ZAC.PROJ_NAME proj_alias = ZAC.PROJ_NAME.CALVERIO;
    }
}
