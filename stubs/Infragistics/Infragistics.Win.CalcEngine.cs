// Stand-in for the CalcEngine part of the component suite's run-time (not to be had here):
// the calc function, reference and formula-provider shapes the formula builder reads, and the two
// helpers it calls (number test of a value, escaping of a string literal).
using System;
using System.Globalization;
using System.Text;

namespace Infragistics.Win.CalcEngine
{
	/// <summary>A function of the calc engine: its name, description and arguments.</summary>
	public abstract class UltraCalcFunction
	{
		public abstract string Name { get; }
		public abstract string Description { get; }
		/// <summary>The number of required arguments.</summary>
		public abstract int MinArgs { get; }
		/// <summary>The largest number of arguments; int.MaxValue for an unlimited number.</summary>
		public abstract int MaxArgs { get; }
		/// <summary>The argument names (for an unlimited function the last one repeats).</summary>
		public abstract string[] ArgList { get; }
		public abstract string[] ArgDescriptors { get; }
		public abstract string HelpURL { get; }
	}

	/// <summary>A reference (a named value) of the calc network.</summary>
	public interface IUltraCalcReference
	{
		string AbsoluteName { get; }
	}

	/// <summary>The object whose formula is being edited.</summary>
	public interface IFormulaProvider
	{
		/// <summary>The reference the formula belongs to.</summary>
		IUltraCalcReference Reference { get; }
		/// <summary>The calc manager that evaluates the formula.</summary>
		object CalcManager { get; }
	}

	/// <summary>What a calc manager offers the formula builder: the references a formula can use.</summary>
	public interface IFormulaBuilderInfo
	{
		ReferenceNode[] GetReferenceTree(IFormulaProvider formulaProvider);
	}

	/// <summary>A node of the reference tree: a reference, or a group of child nodes.</summary>
	public class ReferenceNode
	{
		public ReferenceNode(string displayName, IUltraCalcReference reference, ReferenceNode[] childNodes)
		{
			DisplayName = displayName;
			Reference = reference;
			ChildNodes = childNodes ?? new ReferenceNode[0];
		}
		public string DisplayName { get; private set; }
		public IUltraCalcReference Reference { get; private set; }
		public ReferenceNode[] ChildNodes { get; private set; }
	}

	/// <summary>A value of the calc engine.</summary>
	public class UltraCalcValue
	{
		private readonly object value;
		public UltraCalcValue(object value) { this.value = value; }

		/// <summary>Converts the value to a number; false when it is not one.</summary>
		public bool ToDouble(ref double result)
		{
			if (value is double) { result = (double)value; return true; }
			string text = value as string;
			if (text == null) return false;
			double d;
			if (!double.TryParse(text, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out d)) return false;
			result = d;
			return true;
		}
	}

	/// <summary>Parser helpers of the formula syntax.</summary>
	public static class RefParser
	{
		/// <summary>Escapes a text for a formula: backslashes always, double quotes when it goes into a string literal.</summary>
		public static string EscapeString(string text, bool inStringLiteral)
		{
			if (text == null) return null;
			StringBuilder sb = new StringBuilder(text.Length);
			foreach (char c in text)
			{
				if (c == '\\' || (inStringLiteral && c == '"')) sb.Append('\\');
				sb.Append(c);
			}
			return sb.ToString();
		}
	}
}
