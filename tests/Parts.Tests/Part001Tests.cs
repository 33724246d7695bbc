using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.CalcEngine;
using Infragistics.Win.UltraWinCalcManager.FormulaBuilder;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Xunit;

namespace Parts.Tests
{
	// Part 001: the Function Builder's call text and validation, TreeStateManager, AliasManager.
	public class Part001Tests
	{
		private sealed class Reference : IUltraCalcReference
		{
			public Reference(string absoluteName) { AbsoluteName = absoluteName; }
			public string AbsoluteName { get; private set; }
		}

		private sealed class Provider : IFormulaProvider, IFormulaBuilderInfo
		{
			public ReferenceNode[] Tree = new ReferenceNode[0];
			public IUltraCalcReference Reference { get { return new Reference("Total"); } }
			public object CalcManager { get { return this; } }
			public ReferenceNode[] GetReferenceTree(IFormulaProvider formulaProvider) { return Tree; }
		}

		private sealed class Function : UltraCalcFunction
		{
			private readonly int minArgs, maxArgs;
			private readonly string[] args;
			public Function(int minArgs, int maxArgs, params string[] args) { this.minArgs = minArgs; this.maxArgs = maxArgs; this.args = args; }
			public override string Name { get { return "FN"; } }
			public override string Description { get { return "A function."; } }
			public override int MinArgs { get { return minArgs; } }
			public override int MaxArgs { get { return maxArgs; } }
			public override string[] ArgList { get { return args; } }
			public override string[] ArgDescriptors { get { return args; } }
			public override string HelpURL { get { return null; } }
		}

		private static T Find<T>(Control parent) where T : Control
		{
			foreach (Control c in parent.Controls)
			{
				T found = c as T ?? Find<T>(c);
				if (found != null) return found;
			}
			return null;
		}

		/// <summary>Runs the dialog modelessly (Load fills it), lets the test fill it, returns what it gives.</summary>
		private static T WithDialog<T>(UltraCalcFunction function, Func<FunctionBuilderDialog, UltraGrid, T> use)
		{
			FunctionBuilderDialog dialog = new FunctionBuilderDialog(new FormulaBuilderDialog(new Provider()), function);
			try
			{
				dialog.Show();
				Application.DoEvents();
				return use(dialog, Find<UltraGrid>(dialog));
			}
			finally
			{
				dialog.DialogResult = DialogResult.Cancel;
				dialog.Close();
				dialog.Dispose();
			}
		}

		[Fact]
		public void FunctionBuilder_FilledAndOk_GivesTheCallText()
		{
			UltraCalcFunction roundTo = new Function(2, 3, "number", "digits", "mode");
			FormulaBuilderDialog formulaBuilder = new FormulaBuilderDialog(new Provider());
			Timer fill = new Timer { Interval = 200 };
			fill.Tick += delegate
			{
				FunctionBuilderDialog dialog = Application.OpenForms.OfType<FunctionBuilderDialog>().FirstOrDefault(d => d.Modal && !d.IsDisposed);
				if (dialog == null) return;
				fill.Stop();
				UltraGrid grid = Find<UltraGrid>(dialog);
				grid.Rows[0].Cells["Value"].Value = "[Order/Price]";
				grid.Rows[1].Cells["Value"].Value = "2";
				dialog.Controls.Find("OKButton", true).OfType<Button>().Single().PerformClick();
			};
			fill.Start();

			Assert.Equal("FN( [Order/Price] , 2 )", formulaBuilder.ShowFunctionBuilder(roundTo));
		}

		[Fact]
		public void Function_FixedOptionalAndUnlimitedArguments()
		{
			// A filled optional argument is emitted; text is quoted and escaped, numbers and references pass.
			string withOptional = WithDialog(new Function(2, 3, "number", "digits", "mode"), (dialog, grid) =>
			{
				grid.Rows[0].Cells["Value"].Value = "3.5";
				grid.Rows[1].Cells["Value"].Value = "[Digits]";
				grid.Rows[2].Cells["Value"].Value = "say \"up\"";
				return dialog.Function;
			});
			Assert.Equal("FN( 3.5 , [Digits] , \"say \\\"up\\\"\" )", withOptional);

			// Unlimited: each argument comes through the add row; a missing repeated name falls back to ArgN.
			string[] unlimited = WithDialog(new Function(1, int.MaxValue, "first", null), (dialog, grid) =>
			{
				grid.Rows.TemplateAddRow.Cells["Value"].Value = "1";
				grid.Rows.TemplateAddRow.Update();
				grid.Rows.TemplateAddRow.Cells["Value"].Value = "ROUND(2)";
				grid.Rows.TemplateAddRow.Update();
				return new[] { dialog.Function, (string)grid.Rows[1].Cells["Name"].Value, (string)grid.Rows.TemplateAddRow.Cells["Name"].Value };
			});
			Assert.Equal(new[] { "FN( 1 , ROUND(2) )", "Arg1", "Arg2" }, unlimited);
		}

		[Fact]
		public void ValidateArgs_ListsEmptyRequiredAndPartlyFilledOptionalArguments()
		{
			MethodInfo validate = typeof(FunctionBuilderDialog).GetMethod("ValidateArgs", BindingFlags.NonPublic | BindingFlags.Instance);
			string message = WithDialog(new Function(1, 3, "number", "digits", "mode"), (dialog, grid) =>
			{
				grid.Rows[2].Cells["Value"].Value = "up";
				return (string)validate.Invoke(dialog, null);
			});
			Assert.Equal(new[] { "The argument 'number' is not filled in.", "The argument 'digits' is not filled in." },
				message.Split(new[] { Environment.NewLine }, StringSplitOptions.None));
		}

		[Fact]
		public void TreeStateManager_RestoresTheExpandedNodesOfARebuiltTree()
		{
			using (Form form = new Form())
			{
				UltraTree tree = new UltraTree();
				form.Controls.Add(tree);
				form.Show();
				Func<UltraTreeNode[]> build = () =>
				{
					tree.Nodes.Clear();
					UltraTreeNode a = new UltraTreeNode(null, "A"), a1 = new UltraTreeNode(null, "A1"), b = new UltraTreeNode(null, "B");
					tree.Nodes.Add(a); tree.Nodes.Add(b);
					a.Nodes.Add(a1); a1.Nodes.Add(new UltraTreeNode(null, "A1x")); b.Nodes.Add(new UltraTreeNode(null, "B1"));
					return new[] { a, a1, b };
				};
				UltraTreeNode[] nodes = build();
				nodes[0].Expanded = true;
				nodes[1].Expanded = true;

				TreeStateManager manager = new TreeStateManager();
				manager.Store(tree);
				nodes = build();
				manager.ReStore(tree);

				Assert.Equal(new[] { true, true, false }, nodes.Select(n => n.Expanded).ToArray());
			}
		}

		[Fact]
		public void PopulateOperandsTree_LeavesOutExcludedReferencesAndGroups()
		{
			ReferenceNode price = new ReferenceNode("Price", new Reference("Order/Price"), null);
			ReferenceNode quantity = new ReferenceNode("Quantity", new Reference("Order/Quantity"), null);
			ReferenceNode discount = new ReferenceNode("Discount", new Reference("Discount"), null);
			ReferenceNode hidden = new ReferenceNode("Hidden", null, new[] { new ReferenceNode("H", new Reference("H"), null) });
			Provider provider = new Provider { Tree = new[] { new ReferenceNode("Order", null, new[] { price, quantity }), discount, hidden } };
			AliasManager aliases = new AliasManager(provider.Tree);
			aliases.AddExclude(quantity);
			aliases.AddExclude(discount);
			aliases.AddExclude(hidden.ChildNodes[0]);

			UltraTree tree = new UltraTree();
			FormulaUITypeEditor.PopulateOperandsTree(tree, provider, provider, aliases);

			Assert.Equal(new[] { "Order" }, tree.Nodes.All.Cast<UltraTreeNode>().Select(n => n.Text).ToArray());
			ReferenceTreeNode only = Assert.IsType<ReferenceTreeNode>(Assert.Single(tree.Nodes[0].Nodes.All));
			Assert.Equal("Order/Price", only.RelativeName);
		}
	}
}
