using System;
using System.Collections.Generic;
using System.Windows.Forms;

/// <summary>
/// Collects and replaces the texts of a form's controls for the language files. The Designers
/// keep each control's untranslated text in its Tag, so Tag is the key and Text is rewritten.
/// Shared by TalmeTix and RenraTro (both build this same file).
/// </summary>
public class Language
{
	public struct _LangInfo
	{
		public string OriText;
		public string ChangeText;
	}

	/// <summary>
	/// Adds every untranslated text (string Tag) of the control and of everything it holds to
	/// langArray, each text once.
	/// </summary>
	public void LoadControlString(Control IControl, ref List<string> langArray)
	{
		List<string> list = langArray;

		Walk(IControl, delegate(object item, string tag)
		{
			if (list.Contains(tag) == false)
			{
				list.Add(tag);
			}
		});
	}

	/// <summary>
	/// Sets the Text of every control and item whose Tag matches an OriText to its ChangeText.
	/// </summary>
	public void SetControlString(Control IControl, ref List<Language._LangInfo> lang)
	{
		List<Language._LangInfo> list = lang;

		Walk(IControl, delegate(object item, string tag)
		{
			int nFind = list.FindIndex(delegate(Language._LangInfo info) { return info.OriText == tag; });

			if (nFind < 0)
			{
				return;
			}

			if (item is Control)
			{
				((Control)item).Text = list[nFind].ChangeText;
			}
			else if (item is ToolStripItem)
			{
				((ToolStripItem)item).Text = list[nFind].ChangeText;
			}
			else if (item is ColumnHeader)
			{
				((ColumnHeader)item).Text = list[nFind].ChangeText;
			}
		});
	}

	private delegate void VisitText(object item, string tag);

	// Controls (group boxes, tab pages, panels included), their context menus, the items of menu,
	// tool and status strips with their drop-downs, and list view columns.
	private void Walk(Control IControl, VisitText visit)
	{
		Visit(IControl, IControl.Tag, visit);

		if (IControl.ContextMenuStrip != null)
		{
			WalkItems(IControl.ContextMenuStrip.Items, visit);
		}

		if (IControl is ToolStrip)
		{
			WalkItems(((ToolStrip)IControl).Items, visit);
		}

		if (IControl is ListView)
		{
			foreach (ColumnHeader column in ((ListView)IControl).Columns)
			{
				Visit(column, column.Tag, visit);
			}
		}

		foreach (Control child in IControl.Controls)
		{
			Walk(child, visit);
		}
	}

	private void WalkItems(ToolStripItemCollection items, VisitText visit)
	{
		foreach (ToolStripItem item in items)
		{
			Visit(item, item.Tag, visit);

			if (item is ToolStripDropDownItem)
			{
				WalkItems(((ToolStripDropDownItem)item).DropDownItems, visit);
			}
		}
	}

	private void Visit(object item, object tag, VisitText visit)
	{
		string text = tag as string;

		if ((text != null) && (text.Trim() != ""))
		{
			visit(item, text);
		}
	}
}
