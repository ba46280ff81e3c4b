/*
 * Maps a fixed binary record to managed fields for marshalling: a 16-byte header followed by 2560
 * bytes, 2576 in total.
 */
using System;
using System.Runtime.InteropServices;

namespace UdiskData
{
     /// <summary>
     /// Pack = 1 removes padding, so each field sits directly after the previous one in declaration
     /// order.
     /// </summary>
     [StructLayout(LayoutKind.Sequential, Pack = 1)]
     internal  class FaceTmp
    {
         public UInt16 Size;

         public UInt16 PIN;
         public byte FaceID;
         public Byte Valid;
         public UInt16 Reserve;
         public UInt32 ActiveTime;
         public UInt32 VfCount;

         /// <summary>
         /// SizeConst fixes the marshalled length at 2560 bytes, the same size as the initializer.
         /// </summary>
         [MarshalAs(UnmanagedType.ByValArray, SizeConst = 2560)]
         public Byte[] Face = new byte[2560];
    }
}
