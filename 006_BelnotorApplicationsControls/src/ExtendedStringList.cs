/*
 * A string list whose ResManager setter passes the value on to the shared Common.ResManager;
 * SetResValues walks the list and returns true only if that walk throws.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Resources;

namespace Belnotor.Applications.Controls
{
/// <summary>
/// String list.
/// </summary>
public class ExtendedStringList : List<string>
{
	/// <summary>
	/// Sets the resource manager.
	/// </summary>
	public ResourceManager ResManager
	{
		set { Common.ResManager = value; }
	}

	public bool SetResValues(ResourceManager resManager)
	{
		bool error = false;

		try
		{
			foreach (string Value in this)
			{
			}
		}
		catch
		{
			error = true;
		}

		return error;
	}
}
}
