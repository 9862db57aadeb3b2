/*
 * Checks that the COM class NLorlavexPMClass exposes the same dispatch members as INLorlavexPM, in
 * the same order, and that their DispIds run from 1 to 25 without gaps.
 */
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using NProfileKitLib;
using Xunit;

namespace Lorlavex.Tests
{
	public class NProfileKitLibTests
	{
		/// <summary>
		/// Each member's DispId, name, return type and parameters (with marshaling and defaults),
		/// in declaration order.
		/// </summary>
		static string[] DispatchMembers(System.Type type)
		{
			// MetadataToken follows declaration order, so a reordered member fails the comparison;
			// parameter attributes, MarshalAs types and defaults are in each string, so marshaling
			// differences fail too.
			return type.GetMethods(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly)
				.Where(m => m.GetCustomAttribute<DispIdAttribute>() != null)
				.OrderBy(m => m.MetadataToken)
				.Select(m => m.GetCustomAttribute<DispIdAttribute>().Value + " " + m.ReturnType + " " + m.Name + "("
					+ string.Join(", ", m.GetParameters().Select(p => p.ParameterType + " " + p.Name
						+ " " + p.Attributes + " " + p.GetCustomAttribute<MarshalAsAttribute>()?.Value
						+ (p.HasDefaultValue ? " = " + p.DefaultValue : ""))) + ")")
				.ToArray();
		}

		[Fact]
		public void ClassMirrorsInterfaceWithDispIdsOneToTwentyFive()
		{
			string[] interfaceMembers = DispatchMembers(typeof(INLorlavexPM));
			Assert.Equal(interfaceMembers, DispatchMembers(typeof(NLorlavexPMClass)));
			// Each string starts with the DispId and a space; 0x19 is 25.
			Assert.Equal(Enumerable.Range(1, 0x19).Select(n => n + " "), interfaceMembers.Select(m => m.Substring(0, m.IndexOf(' ') + 1)));
		}
	}
}
