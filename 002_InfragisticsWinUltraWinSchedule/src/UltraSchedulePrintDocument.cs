#region Using directives

using System.ComponentModel;
using System.Drawing.Printing;

#endregion // Using directives

namespace Infragistics.Win.UltraWinSchedule
{
	/// <summary>
	/// Print document component that prints a schedule in one of the <see cref="SchedulePrintStyle"/> layouts.
	/// </summary>
	[Designer(typeof(UltraSchedulePrintDocumentDesigner))]
	public class UltraSchedulePrintDocument : PrintDocument
	{
		private SchedulePrintStyle printStyle = SchedulePrintStyle.Daily;

		/// <summary>
		/// Gets or sets the layout in which the schedule is printed.
		/// </summary>
		[Category("Behavior")]
		[Description("Determines the layout in which the schedule is printed.")]
		[DefaultValue(SchedulePrintStyle.Daily)]
		public SchedulePrintStyle PrintStyle
		{
			get { return this.printStyle; }
			set { this.printStyle = value; }
		}
	}
}
