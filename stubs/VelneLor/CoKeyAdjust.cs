// Stands in for the native chroma-key adjust object that the mixer's CreateKeyAdjust hands out (IKeyAdjust): it keeps the key, its undo steps, scale, origin and preview background.
using System;
using System.Collections.Generic;

namespace VelneLor
{
	internal class CoKeyAdjust : IKeyAdjust
	{
		/// <summary>The stand-in has no picture: every point sampled with AddPointToKey reads as this key green (0x00BBGGRR).</summary>
		const int KEY_COLOR = 0x00FF00;
		/// <summary>The tolerance a sampled key gets when it had none, so the sample leaves the key enabled.</summary>
		const int KEY_DELTA = 0x202020;

		internal VM_CHROMA_KEY3 m_vmKey;
		readonly List<KeyValuePair<int, VM_KEY3>> m_listUndo = new List<KeyValuePair<int, VM_KEY3>>();
		double m_dblScale;
		int m_nX;
		int m_nY;
		string m_sBackground = "Check";
		int m_hWndPreview;
		bool m_bClosed;

		internal CoKeyAdjust(VM_CHROMA_KEY3 _vmKey, int _hWndPreview)
		{
			m_vmKey = CopyKey(_vmKey);
			m_hWndPreview = _hWndPreview;
		}

		/// <summary>A key with its 16 entries allocated (the struct's inline array), all off.</summary>
		internal static VM_CHROMA_KEY3 NewKey()
		{
			VM_CHROMA_KEY3 vmKey = new VM_CHROMA_KEY3();
			vmKey.eType = eVM_ChromaKey.vm_Chroma_NONE;
			vmKey.nKeysUsed = 1;
			vmKey.arrKeys = new VM_KEY3[16];
			return vmKey;
		}

		/// <summary>The struct holds an array, so every copy handed in or out gets its own.</summary>
		internal static VM_CHROMA_KEY3 CopyKey(VM_CHROMA_KEY3 _vmKey)
		{
			VM_KEY3[] arrKeys = new VM_KEY3[16];
			if (_vmKey.arrKeys != null)
				Array.Copy(_vmKey.arrKeys, arrKeys, Math.Min(16, _vmKey.arrKeys.Length));
			_vmKey.arrKeys = arrKeys;
			return _vmKey;
		}

		public void SetChromaKey(ref VM_CHROMA_KEY3 _pvmKey)
		{
			m_vmKey = CopyKey(_pvmKey);
		}

		public void GetChromaKey(out VM_CHROMA_KEY3 _pvmKey)
		{
			_pvmKey = CopyKey(m_vmKey);
		}

		public void AddPointToKey(int _nX, int _nY, int _nKey, int _nMaxDeltaAdd)
		{
			if (_nKey < 0 || _nKey >= 16)
				throw new ArgumentOutOfRangeException("_nKey");
			m_listUndo.Add(new KeyValuePair<int, VM_KEY3>(_nKey, m_vmKey.arrKeys[_nKey]));
			m_vmKey.arrKeys[_nKey].nValue = KEY_COLOR;
			if (m_vmKey.arrKeys[_nKey].nDelta == 0)
				m_vmKey.arrKeys[_nKey].nDelta = KEY_DELTA;
			if (m_vmKey.nKeysUsed <= _nKey)
				m_vmKey.nKeysUsed = _nKey + 1;
		}

		/// <summary>Undoes the last AddPointToKey on that key; with none left it changes nothing.</summary>
		public void StepBack(int _nKey)
		{
			for (int i = m_listUndo.Count - 1; i >= 0; i--)
			{
				if (m_listUndo[i].Key == _nKey)
				{
					m_vmKey.arrKeys[_nKey] = m_listUndo[i].Value;
					m_listUndo.RemoveAt(i);
					return;
				}
			}
		}

		public void SetScale(double _dblScale)
		{
			m_dblScale = _dblScale;
		}

		public void GetScale(out double _pdblScale)
		{
			_pdblScale = m_dblScale;
		}

		public void SetOrigin(int _nX, int _nY)
		{
			m_nX = _nX;
			m_nY = _nY;
		}

		public void GetOrigin(out int _pnX, out int _pnY)
		{
			_pnX = m_nX;
			_pnY = m_nY;
		}

		public void SetPreviewBackground(string _bsFileName)
		{
			m_sBackground = _bsFileName ?? "";
		}

		public void Close()
		{
			m_bClosed = true;
			m_listUndo.Clear();
		}

		public void Init(int _hBitmap, int _hWndPreview, int _hWndNotify) => throw new NotImplementedException();
		public void GetPreviewBackground(out string _pbsFileName) => throw new NotImplementedException();
		public void SetPreviewBackgroundHandle(int _hBitmap) => throw new NotImplementedException();
		public void Init2(int _hBitmap, double _dblFPS, int _hWndPreview, int _hWndNotify) => throw new NotImplementedException();
	}
}
