namespace RenraTro
{
    public partial class frmStamp
    {
        /// <summary>
        /// As frmShowTime opens it, with the language it shows in; the stamp dialog itself takes
        /// its texts from the language files (frmMain.LanguageSetting).
        /// </summary>
        public frmStamp(ZAC.ZACFile zFile, int idx, string lang)
            : this(zFile, idx)
        {
        }
    }
}
