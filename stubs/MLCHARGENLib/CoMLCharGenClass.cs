// Stands in for the character generator (MLCHARGENLib.CoMLCharGenClass), a filter that draws titles, logos, tickers and
// banners over the mixer's output from the compositions of a template file. Nothing is drawn: it loads the composition
// list from a template file in its own plain text format, lists it, and records what each composition is shown with.
// Template format (UTF-8 text): the first line is "cg-template 1"; then one composition a line as name|uid|description
// (uid and description may be left out); blank lines and lines starting with '#' are skipped.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using Stubs;

namespace MLCHARGENLib
{
	public class CoMLCharGenClass
	{
		const string TemplateHeader = "cg-template 1";

		class Composition
		{
			public string m_strName;
			public string m_strUID;
			public string m_strDescription;
			public bool m_bShown;
			public string m_strProps = "";
			public double m_dblEnter;
			public double m_dblShow;
			public double m_dblExit;
			public DateTime m_dtShown;
		}

		List<Composition> m_listCompositions = new List<Composition>();
		string m_strTemplate;

		/// <summary>
		/// Replaces the compositions with those of the template file. A missing or bad file throws and keeps the
		/// compositions loaded before.
		/// </summary>
		public void CompositionsLoadAll(string bsPath, int nFlags)
		{
			string strPath = bsPath;
			// The programs join the folder and the file name with a backslash.
			if (!File.Exists(strPath) && Path.DirectorySeparatorChar != '\\')
				strPath = bsPath.Replace('\\', Path.DirectorySeparatorChar);
			if (!File.Exists(strPath))
				throw new FileNotFoundException("Template file not found: " + bsPath, bsPath);

			string[] arrLines = File.ReadAllLines(strPath, Encoding.UTF8);
			List<Composition> listNew = new List<Composition>();
			bool bHeader = false;
			for (int i = 0; i < arrLines.Length; i++)
			{
				string strLine = arrLines[i].Trim();
				if (strLine.Length == 0 || strLine.StartsWith("#"))
					continue;
				if (!bHeader)
				{
					if (strLine != TemplateHeader)
						throw new InvalidDataException(bsPath + ": not a template file (the first line must be '" + TemplateHeader + "')");
					bHeader = true;
					continue;
				}
				string[] arrFields = strLine.Split('|');
				Composition comp = new Composition();
				comp.m_strName = arrFields[0].Trim();
				comp.m_strUID = arrFields.Length > 1 && arrFields[1].Trim().Length > 0 ? arrFields[1].Trim() : comp.m_strName;
				comp.m_strDescription = arrFields.Length > 2 ? arrFields[2].Trim() : "";
				if (arrFields.Length > 3 || comp.m_strName.Length == 0)
					throw new InvalidDataException(bsPath + ", line " + (i + 1) + ": expected name|uid|description");
				if (Find(listNew, comp.m_strName) != null)
					throw new InvalidDataException(bsPath + ", line " + (i + 1) + ": composition '" + comp.m_strName + "' is listed twice");
				listNew.Add(comp);
			}
			if (listNew.Count == 0)
				throw new InvalidDataException(bsPath + ": no compositions");

			m_listCompositions = listNew;
			m_strTemplate = bsPath;
		}

		public void CompositionsGetCount(out int pnCount)
		{
			pnCount = m_listCompositions.Count;
		}

		public void CompositionsGetByIndex(int nIndex, out string pbsName, out string pbsUID)
		{
			if (nIndex < 0 || nIndex >= m_listCompositions.Count)
				throw new ArgumentOutOfRangeException("nIndex", "No composition " + nIndex);
			pbsName = m_listCompositions[nIndex].m_strName;
			pbsUID = m_listCompositions[nIndex].m_strUID;
		}

		/// <summary>
		/// Shows a composition with the given properties (such as title::text='...') over dblEnter seconds, keeps it
		/// dblShow seconds (0: until hidden) and takes dblExit seconds to leave. A negative enter time (-0 too) hides it.
		/// </summary>
		public void CompositionsDisplay(string bsComposition, string bsProps, double dblEnter, double dblShow, double dblExit)
		{
			Composition comp = Find(m_listCompositions, bsComposition);
			if (comp == null)
				throw new ArgumentException("No composition named '" + bsComposition + "' is loaded", "bsComposition");
			comp.m_bShown = BitConverter.DoubleToInt64Bits(dblEnter) >= 0;
			comp.m_strProps = bsProps ?? "";
			comp.m_dblEnter = Math.Abs(dblEnter);
			comp.m_dblShow = dblShow;
			comp.m_dblExit = dblExit;
			comp.m_dtShown = DateTime.UtcNow;
		}

		/// <summary>The property page: the template and its compositions, with what each is shown with.</summary>
		public void ShowPropertiesPage(int hwndParent)
		{
			StringBuilder sb = new StringBuilder();
			sb.Append("Template: ").Append(m_strTemplate ?? "(none loaded)").Append('\n');
			foreach (Composition comp in m_listCompositions)
			{
				sb.Append('\n').Append(comp.m_strName);
				if (comp.m_strUID != comp.m_strName)
					sb.Append(" [").Append(comp.m_strUID).Append(']');
				if (comp.m_strDescription.Length > 0)
					sb.Append(" - ").Append(comp.m_strDescription);
				sb.Append('\n');
				sb.Append("  ").Append(IsShown(comp) ? "shown" : "hidden");
				sb.Append(", enter ").Append(comp.m_dblEnter).Append(" s, show ").Append(comp.m_dblShow)
					.Append(" s, exit ").Append(comp.m_dblExit).Append(" s\n");
				if (comp.m_strProps.Length > 0)
					sb.Append("  ").Append(comp.m_strProps).Append('\n');
			}
			StubObjects.ShowText(hwndParent, "Character Generator Properties", sb.ToString());
		}

		static Composition Find(List<Composition> list, string strName)
		{
			foreach (Composition comp in list)
			{
				if (comp.m_strName == strName)
					return comp;
			}
			return null;
		}

		/// <summary>A composition shown for a set time has left once its enter, show and exit times have passed.</summary>
		static bool IsShown(Composition comp)
		{
			if (!comp.m_bShown)
				return false;
			if (comp.m_dblShow <= 0)
				return true;
			return (DateTime.UtcNow - comp.m_dtShown).TotalSeconds < comp.m_dblEnter + comp.m_dblShow + comp.m_dblExit;
		}
	}
}
