/*
 * Abstract commands hold a normal GCHandle to themselves, which keeps each instance reachable
 * until that handle is freed.
 */
using System;
using System.Runtime.InteropServices;

namespace Rowpro.Realtime.Callback
{
	public abstract partial class CommandM
	{
		protected GCHandle m_gch;

		public CommandM()
		{
			this.m_gch = default(GCHandle);
			m_gch = GCHandle.Alloc(this);
		}

		public GCHandle GetGCHandle()
		{
			// A new handle is allocated only if the current one was freed or never set.
			if (!m_gch.IsAllocated)
			{
				m_gch = GCHandle.Alloc(this);
			}
			return m_gch;
		}

		public abstract void Execute();

		public void __dtor()
		{
			GC.SuppressFinalize(this);
		}
	}
}
