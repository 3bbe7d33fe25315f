/*
 * Runs the main form's File, Transfer, Tools and Help menu commands, the toolbar buttons that
 * forward to them, the language picker and the start-up settings page. The file commands share the
 * zacFile record and the ZAC_SaveFile flag. New and Open first offer to save unsaved work, then
 * fill zacFile through zac, enable the editing controls, retitle the window and call ZAC_Chenged.
 * Save writes in place when a .ZAC file already exists there and otherwise asks for a path, while
 * Save As always asks. StartUp_Initialize has to run before LoadStartUp, because it prepares the
 * delimiter combo boxes that LoadStartUp indexes into.
 */
#region Using directives

using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.IO;
using System.IO.Compression;
using System.IO.Ports;
using System.Text;
using System.Windows.Forms;
#endregion

namespace RenraTro
{
	public partial class frmMain : Form
	{
		private void cbxLanguage_SelectedIndexChanged(object sender,EventArgs e)
		{
			// The language file is looked up as the m_lang folder plus the selected name plus
			// ".lng", so picking "English" reads m_lang\English.lng, and nothing happens if that
			// file is missing.
			if(File.Exists(m_lang + "\\" + cbxLanguage.Text + ".lng")){

				StreamReader sr = new StreamReader(m_lang + "\\" + cbxLanguage.Text + ".lng",System.Text.Encoding.UTF8);
				string s = "";

				s = sr.ReadLine();
				while((s != null)){
					// Each line is expected as "original=translation". A line that does not split
					// into exactly two parts is skipped, so a translation that itself contains '='
					// is ignored.
					string[] CtrField = s.Split('=');

					if(CtrField.Length == 2){
						int iPostion = 0;
						// The trimmed key is stored in matchStr just before FindIndex(predicate)
						// runs.
						matchStr = CtrField[0].Trim();
						// Only keys already present in lang are updated. A key that is not found
						// (index -1) is dropped rather than added.
						iPostion = lang.FindIndex(predicate);
						if(iPostion >= 0){
							// The entry is replaced only when its text differs. It is removed and
							// reinserted at the same index, so list order is kept.
							if(lang[iPostion].ChangeText != CtrField[1].Trim()){
								Language._LangInfo sStruc = new Language._LangInfo();
								sStruc.OriText = CtrField[0].Trim();
								sStruc.ChangeText = CtrField[1].Trim();
								lang.RemoveAt(iPostion);
								lang.Insert(iPostion,sStruc);
							}
						}
					}
					s = sr.ReadLine();
				}
				sr.Close();
				sr = null;

				// While Setting is true the chosen index is not recorded through SetLangIndex.
				if(!this.Setting){
					SetLangIndex(cbxLanguage.SelectedIndex);
				}

				// The form stays disabled while SetControlString rewrites control text from lang,
				// which it receives by ref.
				this.Enabled = false;
				Language mLang = new Language();
				mLang.SetControlString(this,ref lang);
				mLang = null;
				this.Enabled = true;

				// The length check keeps Substring from throwing when the translated caption is
				// shorter than 8 characters.
				if(this.Text.Length >= 8 && this.Text.Substring(0,8) == "CALVERIO"){
					title = "CALVERIO";
				}
			}
		}

		private void cbxLanguage_MouseDown(object sender,MouseEventArgs e)
		{
		}

		private void tsmFile_New_Click(object sender,EventArgs e)
		{
			DialogResult rst = DialogResult.None;

			// Yes saves first, Cancel abandons the new document, and No discards the unsaved
			// changes.
			if((ZAC_SaveFile == false)){
				rst = MessageBox.Show("The file has not been saved, and whether to save the file ?","System Message",MessageBoxButtons.YesNoCancel,MessageBoxIcon.Question);

				if((rst == System.Windows.Forms.DialogResult.Yes)){
					tsmFile_Save_Click(sender,e);
				}
				else if((rst == System.Windows.Forms.DialogResult.Cancel)){
					return;
				}
			}

			//default
			zacFile.Initialize(Application.StartupPath + "\\New File.ZAC");
			// The new document is named "New File.ZAC" in the application's start-up folder, and
			// its content comes from a built-in resource rather than from disk.
			zac.LoadZAC_FromResource(ref zacFile);

			panMain.Enabled = true;
			tspMain_Save.Enabled = true;
			tsmFile_Save.Enabled = true;
			tsmFile_SaveAs.Enabled = true;
			tspMain_Application.Enabled = true;
			tspMain_SendLookup.Enabled = true;
			tsmTransfer_SendApplication.Enabled = true;
			tsmTools_Simulator.Enabled = true;

			//Title Change
			Change_TitleString((zacFile.filename + ".") + zacFile.subname);
			// Selecting the root node refreshes the editor on the first page of the tree.
			tvwMain.SelectedNode = tvwMain.Nodes[0];
			ZAC_Chenged(true);
		}

		private void tsmFile_Open_Click(object sender,EventArgs e)
		{
			OpenFileDialog fileDlg = new OpenFileDialog();

			DialogResult rst = DialogResult.None;
			string Extension = "";

			if((ZAC_SaveFile == false)){
				rst = MessageBox.Show("The file has not been saved, and whether to save the file ?","System Message",MessageBoxButtons.YesNo,MessageBoxIcon.Question);

				if((rst == System.Windows.Forms.DialogResult.Yes)){
					// A document that has never had a path goes through Save As, so the user
					// chooses where to write it.
					if(zacFile.fullname == ""){
						EventArgs e2 = new EventArgs();
						Object s = new Object();
						tsmFile_SaveAs_Click(s,e2);
					}
					else{
						tsmFile_Save_Click(sender,e);
					}
				}
				else if((rst == System.Windows.Forms.DialogResult.Cancel)){
					return;
				}
			}

			fileDlg.Filter = "CALVERIO Application File(*.ZAC)|*.ZAC|ForceAG Application File(*.AGX)|*.AGX";
			fileDlg.Multiselect = false;

			if((fileDlg.ShowDialog() != System.Windows.Forms.DialogResult.Cancel)){
				// The extension picks the loader. A native ZAC load ends with ZAC_Chenged(true)
				// and an AGX import with ZAC_Chenged(false). On any load failure the method
				// returns before touching the tree or the controls.
				Extension = GetFileInfo_SubName(fileDlg.FileName);

				switch(Extension){
                    case "ZAC":
                        if ((zac.LoadZAC_ToZAC(fileDlg.FileName, ref zacFile) == false))
                        {
                            MessageBox.Show("File format read errors, please confirm!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            return;
                        }
                        ZAC_Chenged(true);
                        break;
                    case "AGX":
                        if (zac.LoadAGX_ToZAC(fileDlg.FileName, ref zacFile))
                        {
                            ZAC_Chenged(false);
                        }
                        else
                        {
                            MessageBox.Show("No support such format!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            return;
                        }
                        break;
                    default:
						MessageBox.Show("This file is not ZAC access patterns !!","System Message",MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
						return;
				}

				// These steps run only after a successful load. They open the tree at its root and
				// enable the commands that need a loaded document.
				tvwMain.Enabled = true;
				tvwMain.Focus();
				tvwMain.Nodes[0].Expand();
				tvwMain.SelectedNode = tvwMain.Nodes[0];

				panMain.Enabled = true;
				tsmFile_SaveAs.Enabled = true;
				tspMain_Application.Enabled = true;
				tspMain_SendLookup.Enabled = true;
				tsmTransfer_SendApplication.Enabled = true;
				tsmTools_Simulator.Enabled = true;
				Change_TitleString((zacFile.filename + ".") + zacFile.subname);
			}
			fileDlg = null;
		}
		private void tsmFile_Save_Click(object sender,EventArgs e)
		{
			SaveFileDialog fileDlg = new SaveFileDialog();
			FileInfo FileDir;
			bool isNew = true;

			// If the current file exists as a .ZAC, it is overwritten in place. If it exists with
			// another extension, such as C:\d\job.AGX, the target becomes C:\d\job.ZAC, and the
			// dialog appears only when that .ZAC is not already there. If no file exists at
			// fullname, the dialog always appears.
			if(File.Exists(zacFile.fullname)){
				if(zacFile.subname.ToUpper() == "ZAC"){
					isNew = false;
				}
				else{
					FileDir = new FileInfo(zacFile.fullname);
					isNew = !File.Exists((((FileDir.DirectoryName + "\\") + zacFile.filename) + ".ZAC"));
					zacFile.fullname = (((FileDir.DirectoryName + "\\") + zacFile.filename) + ".ZAC");
					zacFile.subname = "ZAC";
					FileDir = null;
				}
			}

			if(isNew){
				fileDlg.Filter = "CALVERIO Application File(*.ZAC)|*.ZAC";
				// The dialog is prefilled with the current directory and base name, using the .ZAC
				// extension.
				FileDir = new FileInfo(zacFile.fullname);
				fileDlg.FileName = ((FileDir.DirectoryName + "\\") + zacFile.filename) + ".ZAC";
				FileDir = null;
				if((fileDlg.ShowDialog() == System.Windows.Forms.DialogResult.Cancel)){
					return;
				}

				zacFile.fullname = fileDlg.FileName;
				FileDir = new FileInfo(fileDlg.FileName);
				int iPosition = -1;
				zacFile.filename = FileDir.Name;
				// Only the last extension is stripped, so "job.v2.ZAC" becomes "job.v2". Requiring
				// iPosition > 0 keeps a name that merely starts with a dot whole.
				iPosition = zacFile.filename.LastIndexOf(".");
				if((iPosition > 0)){
					zacFile.filename = zacFile.filename.Substring(0,iPosition);
				}
				zacFile.subname = "ZAC";
				Change_TitleString((zacFile.filename + ".") + zacFile.subname);
				FileDir = null;
				fileDlg.Dispose();
				fileDlg = null;
			}

			// The write happens on both paths, whether to an existing file or to the newly chosen
			// one, and it is followed by the saved-state update and a title refresh.
			zac.SaveZAC_ToFile(zacFile);
			ZAC_Chenged(true);
			Change_TitleString((zacFile.filename + ".") + zacFile.subname);
		}

		private void tsmFile_SaveAs_Click(object sender,EventArgs e)
		{
			// Save As never checks for an existing file. It always prompts and then sets the full
			// name, base name and "ZAC" extension from the chosen path.
			SaveFileDialog FileDlg = new SaveFileDialog();
			FileDlg.Filter = "CALVERIO Application File(*.ZAC)|*.ZAC";

			if((FileDlg.ShowDialog() != System.Windows.Forms.DialogResult.Cancel)){
				zacFile.fullname = FileDlg.FileName;
				FileInfo FileDir = new FileInfo(FileDlg.FileName);

				int iPosition = -1;
				zacFile.filename = FileDir.Name;
				iPosition = zacFile.filename.LastIndexOf(".");
				if((iPosition > 0)){
					zacFile.filename = zacFile.filename.Substring(0,iPosition);
				}
				zacFile.subname = "ZAC";
				Change_TitleString((zacFile.filename + ".") + zacFile.subname);

				// The title is set before writing, so it already shows the new name even if the
				// save itself fails.
				zac.SaveZAC_ToFile(zacFile);
				ZAC_Chenged(true);
				FileDir = null;
			}
			FileDlg = null;
		}

		private void tsmFile_Exit_Click(object sender,EventArgs e)
		{
			this.Close();
		}

		private void tsmTransfer_SendProgram_Click(object sender,EventArgs e)
		{
		}

		private void tsmTransfer_SendApplication_Click(object sender,EventArgs e)
		{
			// The transfer and tool dialogs open modally and are disposed once closed. Only this
			// one and the simulator receive the current zacFile.
			frmSendApplication frm = new frmSendApplication(zacFile);
			frm.ShowDialog();
			frm.Dispose();
			frm = null;
		}

		private void tsmTransfer_RecvApplication_Click(object sender,EventArgs e)
		{
			// Receiving an application opens its dialog without passing the current document.
			frmUploadZAC frm = new frmUploadZAC();
			frm.ShowDialog();
			frm.Dispose();
			frm = null;
		}

		private void tsmTransfer_SendLookup_Click(object sender,EventArgs e)
		{
			frmSendLookup frmSendLookup = new frmSendLookup();
			frmSendLookup.ShowDialog();
			frmSendLookup.Dispose();
			frmSendLookup = null;
		}

		private void tsmTransfer_DirectlLinkData_Click(object sender,EventArgs e)
		{
			frmDataTransfer frmLoadFile = new frmDataTransfer();
			frmLoadFile.ShowDialog();
			frmLoadFile.Dispose();
			frmLoadFile = null;
		}

		private void tsmTools_Simulator_Click(object sender,EventArgs e)
		{
			frmSimulator frmSimulator = new frmSimulator(zacFile);
			frmSimulator.ShowDialog();
			frmSimulator.Dispose();
			frmSimulator = null;
		}

		private void tsmHelp_About_Click(object sender,EventArgs e)
		{
			frmAbout frm = new frmAbout();
			frm.ShowDialog();
			frm.Dispose();
			frm = null;
		}

		/// <summary>
		/// Each toolbar handler forwards to its menu counterpart, so both paths share the same
		/// prompts and checks.
		/// </summary>
		private void tspMain_New_Click(object sender,EventArgs e)
		{
			tsmFile_New_Click(sender,e);
		}

		private void tspMain_Open_Click(object sender,EventArgs e)
		{
			tsmFile_Open_Click(sender,e);
		}

		private void tspMain_Save_Click(object sender,EventArgs e)
		{
			tsmFile_Save_Click(sender,e);
		}

		private void tspMain_Application_Click(object sender,EventArgs e)
		{
			tsmTransfer_SendApplication_Click(sender,e);
		}

		private void tspMain_SendLookup_Click(object sender,EventArgs e)
		{
			tsmTransfer_SendLookup_Click(sender,e);
		}

		private void tspMain_LoadFile_Click(object sender,EventArgs e)
		{
			tsmTransfer_DirectlLinkData_Click(sender,e);
		}

		private void tspMain_About_Click(object sender,EventArgs e)
		{
			tsmHelp_About_Click(sender,e);
		}

		//*************************************************
		//***** Startup **************************************
		//*************************************************
		private void btnGoto_StartUp_Click(object sender,EventArgs e)
		{
			// The button jumps to the first child of the tree's root node.
			tvwMain.SelectedNode = tvwMain.Nodes[0].Nodes[0];
		}

		private void lklMail_LinkClicked(object sender,LinkLabelLinkClickedEventArgs e)
		{
			// The link is marked as visited. The target opened is the E_mail or Website field, and
			// the LinkData is used only to check that it is non-empty.
			lklMail.Links[lklMail.Links.IndexOf(e.Link)].Visited = true;

			string target;
			target = e.Link.LinkData as string;
			if(!string.IsNullOrEmpty(target))
				System.Diagnostics.Process.Start("mailto:" + E_mail);
		}

		private void lklWebSite_LinkClicked(object sender,LinkLabelLinkClickedEventArgs e)
		{
			lklWebSite.Links[lklWebSite.Links.IndexOf(e.Link)].Visited = true;

			string target;
			target = e.Link.LinkData as string;
			if(!string.IsNullOrEmpty(target))
				System.Diagnostics.Process.Start(Website);
		}

		private void AddStartupEvents()
		{
			// The prompt editor text box is created once as a child of lvwPrompt and stays hidden
			// at zero size. Its KeyDown and Leave handlers end editing.
			lvwPrompt.MouseWheel += lvwPrompt_MouseWheel;

			txtStartup_UserPrompt = new System.Windows.Forms.TextBox();
			txtStartup_UserPrompt.Font = new System.Drawing.Font("Verdana",9F);
			txtStartup_UserPrompt.Size = new System.Drawing.Size(0,0);
			txtStartup_UserPrompt.Location = new System.Drawing.Point(0,0);
			lvwPrompt.Controls.Add(txtStartup_UserPrompt);
			txtStartup_UserPrompt.KeyDown += txtStartup_UserPrompt_KeyDown;
			txtStartup_UserPrompt.Leave += txtStartup_UserPrompt_Leave;
			txtStartup_UserPrompt.Hide();
		}

		private void StartUp_Initialize()
		{
			AddStartupEvents();
			ImageList ImgLst = new System.Windows.Forms.ImageList(this.components);
			// An image list 1 pixel wide and 22 pixels tall is attached to make the list view's
			// rows taller.
			ImgLst.ImageSize = new Size(1,22);
			ImgLst.TransparentColor = Color.Transparent;
			lvwPrompt.SmallImageList = ImgLst;
			// Column resizing in the prompt list goes through LockColumnWidth.
			lvwPrompt.ColumnWidthChanging += LockColumnWidth;

			//Set Format Delimiter
			tvwPrompt.Nodes[0].Expand();
			tvwPrompt.Nodes[0].Nodes[0].Expand();
			tvwPrompt.SelectedNode = tvwPrompt.Nodes[0];
			// These are the defaults: delimiter mode 1, field 1 delimiter at index 44 and field 2
			// at index 0. Index 44 requires AddFullASCII to have given that box at least 45
			// entries.
			cbxStartup_Delimeter.SelectedIndex = 1;
			AddFullASCII(cbxField_Delimiter_1);
			AddFullASCII(cbxField_Delimiter_2);
			cbxField_Delimiter_1.SelectedIndex = 44;
			cbxField_Delimiter_2.SelectedIndex = 0;
		}

		private void LoadStartUp()
		{
			// A start_form value of 0 selects the form and 1 selects the menu. Any other value
			// leaves both options unchecked.
			rdoStartUp_Form1.Checked = (zacFile.startup.start_form == 0);
			rdoStartUp_Menu1.Checked = (zacFile.startup.start_form == 1);
			// The stored delimiter bytes are used directly as combo-box indices, so each must be
			// within the range of the list's entries.
			cbxField_Delimiter_1.SelectedIndex = zacFile.startup.data_delimiter[0];
			cbxField_Delimiter_2.SelectedIndex = zacFile.startup.data_delimiter[1];

			// The delimiter mode follows from the stored bytes. A nonzero second byte gives 2, a
			// nonzero first byte alone gives 1, and both zero gives 0, so {44, 0} gives mode 1.
			if((zacFile.startup.data_delimiter[1] != 0)){
				cbxStartup_Delimeter.SelectedIndex = 2;
			}
			else if((zacFile.startup.data_delimiter[0] != 0)){
				cbxStartup_Delimeter.SelectedIndex = 1;
			}
			else{
				cbxStartup_Delimeter.SelectedIndex = 0;
			}

			//Set Format Delimiter
			tvwPrompt.SelectedNode = tvwPrompt.Nodes[0];
			tvwPrompt.SelectedNode.Expand();
			tvwPrompt.SelectedNode.Nodes[0].Expand();
		}
	}
}
