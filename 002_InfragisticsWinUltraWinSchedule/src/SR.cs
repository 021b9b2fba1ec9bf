#region Using directives

using System.Resources;

#endregion // Using directives

namespace Infragistics.Win.UltraWinSchedule
{
	/// <summary>
	/// The part's string resources (SR.resx).
	/// </summary>
	internal static class SR
	{
		private static readonly ResourceManager resources = new ResourceManager(typeof(SR));

		/// <summary>
		/// Returns the resource string of that name for the current UI culture.
		/// </summary>
		public static string GetString(string name)
		{
			return resources.GetString(name);
		}
	}
}
