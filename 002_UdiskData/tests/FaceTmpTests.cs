/*
 * Checks that FaceTmp maps field by field onto a 2576-byte record with no padding. Numbered bytes
 * are pinned, marshalled into the struct and compared as little-endian values.
 */
using System.Runtime.InteropServices;
using Xunit;

namespace UdiskData.Tests
{
    public class FaceTmpTests
    {
        [Fact]
        public void ReadsRecordAtUnpaddedOffsets()
        {
            var record = new byte[2576];
            // The header fields take 2+2+1+1+2+4+4 = 16 bytes, so byte 17 lands at offset 16, the
            // first Face byte.
            for (int i = 0; i < 17; i++) record[i] = (byte)(i + 1);
            // Offset 2575 is 16 + 2559, the last Face byte.
            record[2575] = 99;
            var handle = GCHandle.Alloc(record, GCHandleType.Pinned);
            var face = (FaceTmp)Marshal.PtrToStructure(handle.AddrOfPinnedObject(), typeof(FaceTmp));
            handle.Free();

            Assert.Equal(2576, Marshal.SizeOf(typeof(FaceTmp)));
            Assert.Equal(0x0201, face.Size);
            Assert.Equal(0x0403, face.PIN);
            Assert.Equal(5, face.FaceID);
            Assert.Equal(6, face.Valid);
            Assert.Equal(0x0807, face.Reserve);
            Assert.Equal(0x0C0B0A09u, face.ActiveTime);
            Assert.Equal(0x100F0E0Du, face.VfCount);
            Assert.Equal(17, face.Face[0]);
            Assert.Equal(99, face.Face[2559]);
        }
    }
}
