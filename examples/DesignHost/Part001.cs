using System;
using Infragistics.Win.CalcEngine;
using Infragistics.Win.UltraWinCalcManager.FormulaBuilder;

namespace DesignHost
{
	// Part 001 (the formula builder): a calc provider of our own (a "Total" formula of an order, whose calc
	// manager offers the order's fields as operands) and two functions; the Formula Builder window opens the
	// Function Builder on one of them, and the call text it gives after OK is printed.
	internal static partial class Program
	{
		private sealed class Reference001 : IUltraCalcReference
		{
			public Reference001(string absoluteName) { AbsoluteName = absoluteName; }
			public string AbsoluteName { get; private set; }
		}

		private sealed class CalcManager001 : IFormulaBuilderInfo
		{
			public ReferenceNode[] GetReferenceTree(IFormulaProvider formulaProvider)
			{
				return new[]
				{
					new ReferenceNode("Order", null, new[]
					{
						new ReferenceNode("Quantity", new Reference001("Order/Quantity"), null),
						new ReferenceNode("Price", new Reference001("Order/Price"), null),
						new ReferenceNode("Total", formulaProvider.Reference, null),
					}),
					new ReferenceNode("Discount", new Reference001("Discount"), null),
				};
			}
		}

		private sealed class FormulaProvider001 : IFormulaProvider
		{
			private readonly CalcManager001 calcManager = new CalcManager001();
			private readonly Reference001 reference = new Reference001("Order/Total");
			public IUltraCalcReference Reference { get { return reference; } }
			public object CalcManager { get { return calcManager; } }
		}

		private sealed class Function001 : UltraCalcFunction
		{
			private readonly string name, description;
			private readonly int minArgs, maxArgs;
			private readonly string[] argList, argDescriptors;
			public Function001(string name, string description, int minArgs, int maxArgs, string[] argList, string[] argDescriptors)
			{
				this.name = name; this.description = description; this.minArgs = minArgs; this.maxArgs = maxArgs;
				this.argList = argList; this.argDescriptors = argDescriptors;
			}
			public override string Name { get { return name; } }
			public override string Description { get { return description; } }
			public override int MinArgs { get { return minArgs; } }
			public override int MaxArgs { get { return maxArgs; } }
			public override string[] ArgList { get { return argList; } }
			public override string[] ArgDescriptors { get { return argDescriptors; } }
			public override string HelpURL { get { return null; } }
		}

		/// <summary>Two required arguments and an optional one.</summary>
		internal static UltraCalcFunction RoundTo001()
		{
			return new Function001("ROUNDTO", "Rounds a number to the given number of digits.", 2, 3,
				new[] { "number", "digits", "mode" },
				new[] { "The number to round.", "The number of digits after the decimal point.", "Optional: \"up\" or \"down\" (nearest when left out)." });
		}

		/// <summary>An unlimited number of arguments (at least one).</summary>
		internal static UltraCalcFunction Sum001()
		{
			return new Function001("SUM", "Adds its arguments.", 1, int.MaxValue,
				new[] { "number{0}" }, new[] { "A number to add." });
		}

		internal static IFormulaProvider FormulaProvider001Instance() { return new FormulaProvider001(); }

		/// <summary>function-builder [ROUNDTO|SUM]: opens the Function Builder; prints the call text after OK.</summary>
		[Job("function-builder")]
		private static void FunctionBuilder001(string[] args)
		{
			UltraCalcFunction function = args.Length > 0 && args[0].Equals("SUM", StringComparison.OrdinalIgnoreCase) ? Sum001() : RoundTo001();
			using (FormulaBuilderDialog formulaBuilder = new FormulaBuilderDialog(FormulaProvider001Instance()))
			{
				// The Formula Builder window is open when the user picks the function.
				formulaBuilder.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
				formulaBuilder.Size = new System.Drawing.Size(760, 420);
				formulaBuilder.Shown += delegate
				{
					string call = formulaBuilder.ShowFunctionBuilder(function);
					Console.WriteLine(call == null ? "(cancelled)" : call);
					formulaBuilder.Close();
				};
				System.Windows.Forms.Application.Run(formulaBuilder);
			}
		}
	}
}
