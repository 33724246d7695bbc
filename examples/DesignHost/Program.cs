using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace DesignHost
{
	/// <summary>Marks a static method (string[] args) of Program as the job of that name.</summary>
	[AttributeUsage(AttributeTargets.Method)]
	internal sealed class JobAttribute : Attribute
	{
		public JobAttribute(string name) { Name = name; }
		public string Name { get; }
	}

	/// <summary>
	/// Runs one part's job by name: DesignHost.exe JOB [args]. Each part adds its jobs in a file of its own
	/// (a partial Program with [Job] methods).
	/// </summary>
	internal static partial class Program
	{
		[STAThread]
		private static int Main(string[] args)
		{
			Application.EnableVisualStyles();
			var jobs = typeof(Program).GetMethods(BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public)
				.Select(m => new { m, a = m.GetCustomAttribute<JobAttribute>() })
				.Where(x => x.a != null)
				.ToDictionary(x => x.a.Name, x => x.m, StringComparer.OrdinalIgnoreCase);
			if (args.Length == 0 || !jobs.ContainsKey(args[0]))
			{
				Console.WriteLine("usage: DesignHost JOB [args]; jobs: " + string.Join(", ", jobs.Keys.OrderBy(k => k)));
				return 1;
			}
			jobs[args[0]].Invoke(null, new object[] { args.Skip(1).ToArray() });
			return 0;
		}
	}
}
