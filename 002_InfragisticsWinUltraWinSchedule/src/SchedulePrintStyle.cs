namespace Infragistics.Win.UltraWinSchedule
{
	/// <summary>
	/// The layouts in which an UltraSchedulePrintDocument prints the schedule.
	/// </summary>
	public enum SchedulePrintStyle
	{
		/// <summary>One page per day.</summary>
		Daily,

		/// <summary>One page per week.</summary>
		Weekly,

		/// <summary>One page per month.</summary>
		Monthly
	}
}
