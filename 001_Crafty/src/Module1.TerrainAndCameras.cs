/*
 * Reads and writes the fields of program, shader and texture lists and of terrain, texture,
 * options, engine and camera objects through fixed byte offsets from each object's address. A list
 * iterator is two 32-bit words: the owning list, then the current node. Every iterator comparison
 * first checks that both iterators share a non-null list. Terrain updating, rendering and
 * highlighting do nothing until both the initialised and generated flags are set. Render passes
 * the stored vertex and colour arrays to OpenGL, picks one of four draw routines, then restores
 * the shade model and client state. Free-look rotation and movement scale their input by elapsed
 * time, clamp the pitch, and then hand control to jml or jmj.
 */
using System;

internal unsafe partial class Module1
{
/// <summary>
/// The iterator holds its owning list in word 0 and its node in word 1. If either iterator has no
/// list, or the two lists differ, _invalid_parameter_noinfo is called before the node words are
/// compared. The result is true when the nodes differ.
/// </summary>
internal static bool IteratorNotEqual(std.aty.atz *self, std.aty.atz *_Right)
{
int container;

container = *(Int32 *)self;
if ( (container == 0) || (container != *(Int32 *)_Right) ) 
  {
  _invalid_parameter_noinfo();
  }
return ( (*((Int32 *)self + 1) == *((Int32 *)_Right + 1)) ? 1 : 0 ) == 0;
}
/// <summary>
/// A list node keeps its next link at byte 0, its previous link at byte 4 and its stored pointer at
/// byte 8. This returns the address of the next link, so callers can read it or overwrite it.
/// </summary>
internal static std.aux._Node **NextNode(std.aux._Node *_Pnode)
{
return (std.aux._Node **)_Pnode;
}
/// <summary>
/// The payload starts 8 bytes in, after the two link words, so the result is the slot that holds a
/// program pointer, not the program itself.
/// </summary>
internal static Crafty.Types.CProgram **NodeValue(std.aux._Node *_Pnode)
{
return (Crafty.Types.CProgram **)((Byte *)_Pnode + 8);
}
/// <summary>
/// Builds the end iterator from the list itself as owner and the list's word 1, its head node, as
/// the position; the head marks one past the last element.
/// </summary>
internal static std.atv.atx *End(std.atv *self, std.atv.atx *result)
{
*((Int32 *)result + 1) = *((Int32 *)self + 1);
*(Int32 *)result = (Int32)self;
return result;
}
internal static std.atv.atw *End(std.atv *self, std.atv.atw *result)
{
*((Int32 *)result + 1) = *((Int32 *)self + 1);
*(Int32 *)result = (Int32)self;
return result;
}
/// <summary>
/// The element count is the list's third 32-bit word, at byte 8.
/// </summary>
internal static uint Size(std.atv *self)
{
return *((UInt32 *)self + 2);
}
internal static bool IsEmpty(std.atv *self)
{
return *((UInt32 *)self + 2) == 0;
}
/// <summary>
/// These allocator constructors and copies keep no state, so each returns self unchanged.
/// </summary>
internal static std.auy *ConstructWithAllocator(std.auy *self, std.aup *_Al)
{
return self;
}
internal static std.aup *ConstructAllocator(std.aup *self)
{
return self;
}
internal static std.aup *CopyAllocator(std.aup *self, std.aup *other)
{
return self;
}
internal static std.auz._Node **NextNode(std.auz._Node *_Pnode)
{
return (std.auz._Node **)_Pnode;
}
internal static Crafty.Types.CShader **NodeValue(std.auz._Node *_Pnode)
{
return (Crafty.Types.CShader **)((Byte *)_Pnode + 8);
}
internal static std.aty.aua *End(std.aty *self, std.aty.aua *result)
{
*((Int32 *)result + 1) = *((Int32 *)self + 1);
*(Int32 *)result = (Int32)self;
return result;
}
internal static std.aty.atz *End(std.aty *self, std.aty.atz *result)
{
*((Int32 *)result + 1) = *((Int32 *)self + 1);
*(Int32 *)result = (Int32)self;
return result;
}
internal static uint Size(std.aty *self)
{
return *((UInt32 *)self + 2);
}
internal static bool IsEmpty(std.aty *self)
{
return *((UInt32 *)self + 2) == 0;
}
internal static std.ava *ConstructWithAllocator(std.ava *self, std.aut *_Al)
{
return self;
}
internal static std.aut *ConstructAllocator(std.aut *self)
{
return self;
}
internal static std.aut *CopyAllocator(std.aut *self, std.aut *other)
{
return self;
}
/// <summary>
/// Applies the same owner check as IteratorNotEqual and returns true when both iterators point at
/// the same node.
/// </summary>
internal static bool IteratorEqual(std.atv.atw *self, std.atv.atw *_Right)
{
int container;

container = *(Int32 *)self;
if ( (container == 0) || (container != *(Int32 *)_Right) ) 
  {
  _invalid_parameter_noinfo();
  }
return *((Int32 *)self + 1) == *((Int32 *)_Right + 1);
}
internal static bool IteratorEqual(std.aty.atz *self, std.aty.atz *_Right)
{
int container;

container = *(Int32 *)self;
if ( (container == 0) || (container != *(Int32 *)_Right) ) 
  {
  _invalid_parameter_noinfo();
  }
return *((Int32 *)self + 1) == *((Int32 *)_Right + 1);
}
/// <summary>
/// The previous link is the node's second word, at byte 4.
/// </summary>
internal static std.aux._Node **PreviousNode(std.aux._Node *_Pnode)
{
return (std.aux._Node **)((Byte *)_Pnode + 4);
}
internal static std.avb *ConstructWithAllocator(std.avb *self, std.aup *_Al)
{
return self;
}
/// <summary>
/// Frees a single node; count is not read, so the same node is released whatever count is passed.
/// </summary>
internal static void Deallocate(std.avc *self, std.aux._Node *_Ptr, uint count)
{
delete(_Ptr);
}
internal static void Destroy(std.avc *self, std.aux._Node *_Ptr)
{
}
/// <summary>
/// Copies the node pointer into the slot only when the slot exists; a null target is skipped
/// without error.
/// </summary>
internal static void Construct(std.avd *self, std.aux._Node **_Ptr, std.aux._Node **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Destroy(std.avd *self, std.aux._Node **_Ptr)
{
}
internal static std.auz._Node **PreviousNode(std.auz._Node *_Pnode)
{
return (std.auz._Node **)((Byte *)_Pnode + 4);
}
internal static std.ave *ConstructWithAllocator(std.ave *self, std.aut *_Al)
{
return self;
}
internal static void Deallocate(std.avf *self, std.auz._Node *_Ptr, uint count)
{
delete(_Ptr);
}
internal static void Destroy(std.avf *self, std.auz._Node *_Ptr)
{
}
internal static void Construct(std.avg *self, std.auz._Node **_Ptr, std.auz._Node **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Destroy(std.avg *self, std.auz._Node **_Ptr)
{
}
/// <summary>
/// The owner word is zeroed first and the list is stored only after the null check. A null list
/// therefore leaves the owner word at zero, which later comparisons reject.
/// </summary>
internal static std.atv.atw *ConstructIterator(std.atv.atw *self, std.aux._Node *_Pnode, std.atv *_Plist)
{
*(Int32 *)self = 0;
*((Int32 *)self + 1) = (Int32)_Pnode;
if ( _Plist == null ) 
  {
  _invalid_parameter_noinfo();
  }
*(Int32 *)self = (Int32)_Plist;
return self;
}
/// <summary>
/// Reads the current node from the iterator's second word.
/// </summary>
internal static std.aux._Node *IteratorNode(std.atv.atw *self)
{
return (std.aux._Node *)*((Int32 *)self + 1);
}
internal static std.atv.atx *ConstructIterator(std.atv.atx *self, std.aux._Node *_Pnode, std.atv *_Plist)
{
*(Int32 *)self = 0;
*((Int32 *)self + 1) = (Int32)_Pnode;
if ( _Plist == null ) 
  {
  _invalid_parameter_noinfo();
  }
*(Int32 *)self = (Int32)_Plist;
return self;
}
internal static std.aty.atz *ConstructIterator(std.aty.atz *self, std.auz._Node *_Pnode, std.aty *_Plist)
{
*(Int32 *)self = 0;
*((Int32 *)self + 1) = (Int32)_Pnode;
if ( _Plist == null ) 
  {
  _invalid_parameter_noinfo();
  }
*(Int32 *)self = (Int32)_Plist;
return self;
}
internal static std.auz._Node *IteratorNode(std.aty.atz *self)
{
return (std.auz._Node *)*((Int32 *)self + 1);
}
internal static std.aty.aua *ConstructIterator(std.aty.aua *self, std.auz._Node *_Pnode, std.aty *_Plist)
{
*(Int32 *)self = 0;
*((Int32 *)self + 1) = (Int32)_Pnode;
if ( _Plist == null ) 
  {
  _invalid_parameter_noinfo();
  }
*(Int32 *)self = (Int32)_Plist;
return self;
}
/// <summary>
/// Zeroes the single stored word, giving an empty holder.
/// </summary>
internal static std.avh *ConstructEmpty(std.avh *self)
{
*(Int32 *)self = 0;
return self;
}
internal static std.avi *ConstructEmpty(std.avi *self)
{
*(Int32 *)self = 0;
return self;
}
internal static std.aux *ConstructWithAllocator(std.aux *self, std.aup *_Al)
{
return self;
}
internal static std.auz *ConstructWithAllocator(std.auz *self, std.aut *_Al)
{
return self;
}
/// <summary>
/// Returns a fixed capacity limit that does not depend on what the list holds.
/// </summary>
internal static uint MaxSize(std.atv *self)
{
return 1073741823;
}
internal static void Construct(std.aup *self, Crafty.Types.CProgram **_Ptr, Crafty.Types.CProgram **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static uint MaxSize(std.aty *self)
{
return 1073741823;
}
internal static void Construct(std.aut *self, Crafty.Types.CShader **_Ptr, Crafty.Types.CShader **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static uint MaxSize(std.aup *self)
{
return 1073741823;
}
internal static uint MaxSize(std.aut *self)
{
return 1073741823;
}
internal static std.avd *ConstructWithAllocator(std.avd *self, std.aup *allocator)
{
return self;
}
internal static void Destroy(std.aux._Node *_Ptr)
{
}
internal static void Construct(std.aux._Node **_Ptr, std.aux._Node **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Destroy(std.aux._Node **_Ptr)
{
}
internal static std.avg *ConstructWithAllocator(std.avg *self, std.aut *allocator)
{
return self;
}
internal static void Destroy(std.auz._Node *_Ptr)
{
}
internal static void Construct(std.auz._Node **_Ptr, std.auz._Node **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Destroy(std.auz._Node **_Ptr)
{
}
internal static std.avc *ConstructWithAllocator(std.avc *self, std.aup *allocator)
{
return self;
}
internal static std.avf *ConstructWithAllocator(std.avf *self, std.aut *allocator)
{
return self;
}
internal static void Construct(Crafty.Types.CProgram **_Ptr, Crafty.Types.CProgram **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Construct(Crafty.Types.CShader **_Ptr, Crafty.Types.CShader **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void DestroySky(Crafty.Engine.CSky *self)
{
}
internal static Crafty.Types.CAlignedBoundingBox *ConstructBoundingBox(Crafty.Types.CAlignedBoundingBox *self)
{
return self;
}
/// <summary>
/// Words 7, 8 and 9 (bytes 28 to 36) start at zero. The first two of them are the pointers that
/// DestroyTerrainChunk later passes to qel.
/// </summary>
internal static Crafty.Engine.CTerrain.CTerrainChunk *ConstructTerrainChunk(Crafty.Engine.CTerrain.CTerrainChunk *self)
{
*((UInt32*)self + 7) = 0;
*((UInt32*)self + 8) = 0;
*((UInt32*)self + 9) = 0;
return self;
}
internal static void DestroyTerrainChunk(Crafty.Engine.CTerrain.CTerrainChunk *self)
{
qel(*(void **)((Byte *)self + 28));
qel(*(void **)((Byte *)self + 32));
}
/// <summary>
/// The highlight flag is byte 112; Render and ClearHighlight use the same byte.
/// </summary>
internal static Byte GetHighlightEnabled(Crafty.Engine.CTerrain *self)
{
return *((Byte*)self + 112);
}
internal static void DestroyTerrain(Crafty.Engine.CTerrain *self)
{
jgl(self);
}
/// <summary>
/// Byte 0 is the initialised flag and byte 1 the generated flag. UpdateRegion, Render and
/// SetHighlight act only when both are non-zero.
/// </summary>
internal static Byte IsInitialised(Crafty.Engine.CTerrain *self)
{
return *(Byte *)self;
}
internal static Byte IsGenerated(Crafty.Engine.CTerrain *self)
{
return *((Byte *)self + 1);
}
/// <summary>
/// Runs jgn over the whole extent: it starts at 0 on both axes and takes the lengths from words 13
/// and 15 of the terrain.
/// </summary>
internal static void UpdateWholeTerrainSecondPass(Crafty.Engine.CTerrain *self)
{
jgn(self, 0, *((UInt32 *)self + 13), 0, *((UInt32 *)self + 15));
}
internal static void UpdateWholeTerrainThirdPass(Crafty.Engine.CTerrain *self)
{
jgo(self, 0, *((UInt32 *)self + 13), 0, *((UInt32 *)self + 15));
}
/// <summary>
/// Does nothing until the terrain is initialised and generated, then runs jgm, jgn and jgo in that
/// order over the same rectangle. The whole-terrain helpers above run only the second or only the
/// third of these.
/// </summary>
internal static void UpdateRegion(Crafty.Engine.CTerrain *self, UInt32 uiX, UInt32 uiXLength, UInt32 uiY, UInt32 uiYLength)
{
if ( *(Byte *)self != 0 && *((Byte *)self + 1) != 0 ) 
  {
  jgm(self, uiX, uiXLength, uiY, uiYLength);
  jgn(self, uiX, uiXLength, uiY, uiYLength);
  jgo(self, uiX, uiXLength, uiY, uiYLength);
  }
}
internal static void Render(Crafty.Engine.CTerrain *self)
{
if ( *(Byte *)self != 0 && *((Byte *)self + 1) != 0 ) 
  {
  // Vertices come from the float array at byte 88 as tightly packed three-component positions
  // (GL_VERTEX_ARRAY, GL_FLOAT, stride 0).
  glEnableClientState(32884);
  glVertexPointer(3, 5126, 0, *(void **)((Byte *)self + 88));
  // A non-zero byte 8 enables per-vertex colours from the four-byte unsigned array at byte 96;
  // otherwise everything is drawn white.
  if ( *((Byte *)self + 8) != 0 ) 
    {
    glEnableClientState(32886);
    glColorPointer(4, 5121, 0, *(void **)((Byte *)self + 96));
    }
  else
    {
    glColor3ub(255, 255, 255);
    }
  // Word 4 selects smooth shading (0) or flat shading (1); any other value keeps the current shade
  // model.
  switch ( *((Int32 *)self + 4) )
    {
    case 0:
      {
      glShadeModel(7425);
      } break;
    case 1:
      {
      glShadeModel(7424);
      } break;
    }
  // Word 1 selects one of four draw routines. Any other value draws nothing, but the cleanup below
  // still runs.
  switch ( *((Int32 *)self + 1) )
    {
    case 0:
      {
      jgs(self);
      } break;
    case 1:
      {
      jgt(self);
      } break;
    case 2:
      {
      jgu(self);
      } break;
    case 3:
      {
      jgv(self);
      } break;
    }
  // Shading is reset to smooth and the client arrays are disabled in the reverse of the order they
  // were enabled, so later drawing starts from a known state.
  glShadeModel(7425);
  if ( *((Byte *)self + 8) != 0 ) 
    glDisableClientState(32886);
  glDisableClientState(32884);
  // The highlight box is read from the chunk array whose address is in word 25. Each chunk record
  // is 40 bytes and its box starts 4 bytes in, so for chunk 3 the box is at base + 3 * 40 + 4 =
  // base + 124. Only the chunk index is used here, not the block index.
  if ( *((Byte *)self + 112) != 0 ) 
    {
    glColor3ub(0, 255, 0);
    DrawBoundingBox(self, (Crafty.Types.CAlignedBoundingBox *)(*((Int32 *)self + 25) + *((Int32 *)self + 29) * 40 + 4));
    }
  }
}
/// <summary>
/// Reads the box as six floats: one corner triple at 0 to 2 and another at 3 to 5. It draws a line
/// loop around the face at the first z value, another loop at the second z value, then four
/// separate lines joining matching corners, giving all twelve edges.
/// </summary>
internal static void DrawBoundingBox(Crafty.Engine.CTerrain *self, Crafty.Types.CAlignedBoundingBox *BoundingBox)
{
Single *Corners = (Single *)BoundingBox;

glBegin(2);
glVertex3f(*Corners, Corners[1], Corners[2]);
glVertex3f(Corners[3], Corners[1], Corners[2]);
glVertex3f(Corners[3], Corners[4], Corners[2]);
glVertex3f(*Corners, Corners[4], Corners[2]);
glEnd();
glBegin(2);
glVertex3f(*Corners, Corners[1], Corners[5]);
glVertex3f(Corners[3], Corners[1], Corners[5]);
glVertex3f(Corners[3], Corners[4], Corners[5]);
glVertex3f(*Corners, Corners[4], Corners[5]);
glEnd();
glBegin(1);
glVertex3f(*Corners, Corners[1], Corners[2]);
glVertex3f(*Corners, Corners[1], Corners[5]);
glVertex3f(Corners[3], Corners[1], Corners[2]);
glVertex3f(Corners[3], Corners[1], Corners[5]);
glVertex3f(Corners[3], Corners[4], Corners[2]);
glVertex3f(Corners[3], Corners[4], Corners[5]);
glVertex3f(*Corners, Corners[4], Corners[2]);
glVertex3f(*Corners, Corners[4], Corners[5]);
glEnd();
}
/// <summary>
/// Turns the highlight off and resets both stored indices to zero.
/// </summary>
internal static void ClearHighlight(Crafty.Engine.CTerrain *self)
{
*((Byte *)self + 112) = 0;
*((UInt32 *)self + 30) = 0;
*((UInt32 *)self + 29) = 0;
}
internal static void SetHighlight(Crafty.Engine.CTerrain *self, UInt32 uiChunk, UInt32 uiBlock)
{
// The chunk index must be below word 17 times word 16, and the block index below word 14 times
// word 12. If the terrain is not ready or an index is out of range, the previous highlight stays
// unchanged. For example, with words 16 and 17 both 4, chunk 15 is accepted and chunk 16 is
// rejected.
if ( *(Byte *)self != 0 && *((Byte *)self + 1) != 0 && uiChunk < *((UInt32 *)self + 17) * *((UInt32 *)self + 16) && uiBlock < *((UInt32 *)self + 14) * *((UInt32 *)self + 12) ) 
  {
  *((UInt32 *)self + 29) = uiChunk;
  *((UInt32 *)self + 30) = uiBlock;
  *((Byte *)self + 112) = 1;
  }
}
/// <summary>
/// Passes the position and the address of its third float (byte 8) to jhc, so that component can be
/// written in place. The byte that jhc returns is passed back unchanged.
/// </summary>
internal static Byte ResolveHeight(Crafty.Engine.CTerrain *self, Crafty.Types.CVector3 *Position)
{
return jhc(self, Position, (Single *)Position + 2);
}
/// <summary>
/// The compression type is read from word 6 of the image data.
/// </summary>
internal static Crafty.Types.ECompressionType GetCompressionType(Crafty.Types.CImageData *self)
{
return (Crafty.Types.ECompressionType)(*((Int32 *)self + 6));
}
/// <summary>
/// The filter type is word 12 (byte 48) of the texture; the U and V clamp flags follow as single
/// bytes at 52 and 53.
/// </summary>
internal static void SetFilterType(Crafty.Types.CTexture *self, Crafty.Types.EFilterType eFilterType)
{
*((Int32 *)self + 12) = (Int32)eFilterType;
}
internal static void SetClampU(Crafty.Types.CTexture *self, Byte bClampU)
{
*((Byte *)self + 52) = bClampU;
}
internal static void SetClampV(Crafty.Types.CTexture *self, Byte bClampV)
{
*((Byte *)self + 53) = bClampV;
}
/// <summary>
/// The texture manager pointer is the first field of the object.
/// </summary>
internal static Crafty.Engine.CTextureManager *GetTextureManager(Crafty.Engine.CTextures *self)
{
return *(Crafty.Engine.CTextureManager **)self;
}
internal static Crafty.Collections.nc *ConstructCollection(Crafty.Collections.nc *self)
{
return self;
}
/// <summary>
/// Picks the largest of 4, 2 or 1 that divides uiWidth and sets it as GL_UNPACK_ALIGNMENT: width 12
/// gives 4, width 6 gives 2, width 7 gives 1. Only the width is tested.
/// </summary>
internal static void SetUnpackAlignment(Crafty.Engine.CTextures *self, UInt32 uiWidth, UInt32 uiHeight)
{
if ( (uiWidth & 3) == 0 ) 
  {
  glPixelStorei(3317, 4);
  }
else
  {
  if ( (uiWidth & 1) == 0 ) 
    glPixelStorei(3317, 2);
  else
    glPixelStorei(3317, 1);
  }
}
/// <summary>
/// The embedded list starts at byte 4, so the count word at byte 12 is that list's size word.
/// </summary>
internal static Byte IsCollectionEmpty(Crafty.Collections.nb *self)
{
return (Byte)(*((Int32 *)self + 3) == 0 ? 1 : 0);
}
internal static UInt32 GetCollectionCount(Crafty.Collections.nb *self)
{
return *((UInt32 *)self + 3);
}
/// <summary>
/// Returns the end iterator of the list embedded at byte 4, using that list's head node word as the
/// position.
/// </summary>
internal static std.mb.md *End(Crafty.Collections.nb *self, std.mb.md *result)
{
std.mb *list;

list = (std.mb *)((Byte *)self + 4);
*((Int32 *)result + 1) = *((Int32 *)list + 1);
*(Int32 *)result = (Int32)list;
return result;
}
internal static void DestroyCollection(Crafty.Collections.nc *self)
{
}
/// <summary>
/// Stores the node returned by jje as the head at byte 4 and zeroes the count. A new list therefore
/// starts empty, with a head node to mark its end.
/// </summary>
internal static std.mb *ConstructList(std.mb *self)
{
*(void **)((Byte *)self + 4) = jje(self);
*((Int32 *)self + 2) = 0;
return self;
}
internal static void DestroyList(std.mb *self)
{
jjf(self);
}
internal static bool IteratorNotEqual(std.mb.mc *self, std.mb.mc *_Right)
{
int container;

container = *(Int32 *)self;
if ( (container == 0) || (container != *(Int32 *)_Right) ) 
  {
  _invalid_parameter_noinfo();
  }
return ( (*((Int32 *)self + 1) == *((Int32 *)_Right + 1)) ? 1 : 0 ) == 0;
}
internal static std.ns._Node **NextNode(std.ns._Node *_Pnode)
{
return (std.ns._Node **)_Pnode;
}
internal static Crafty.Types.CTexture **NodeValue(std.ns._Node *_Pnode)
{
return (Crafty.Types.CTexture **)((Byte *)_Pnode + 8);
}
internal static std.mb.md *End(std.mb *self, std.mb.md *result)
{
*((Int32 *)result + 1) = *((Int32 *)self + 1);
*(Int32 *)result = (Int32)self;
return result;
}
internal static std.mb.mc *End(std.mb *self, std.mb.mc *result)
{
*((Int32 *)result + 1) = *((Int32 *)self + 1);
*(Int32 *)result = (Int32)self;
return result;
}
internal static UInt32 Size(std.mb *self)
{
return *((UInt32 *)self + 2);
}
internal static bool IsEmpty(std.mb *self)
{
return *((UInt32 *)self + 2) == 0;
}
internal static std.awr *ConstructWithAllocator(std.awr *self, std.oy *_Al)
{
return self;
}
internal static std.oy *ConstructAllocator(std.oy *self)
{
return self;
}
internal static std.oy *CopyAllocator(std.oy *self, std.oy *other)
{
return self;
}
internal static bool IteratorEqual(std.mb.mc *self, std.mb.mc *_Right)
{
int container;

container = *(Int32 *)self;
if ( (container == 0) || (container != *(Int32 *)_Right) ) 
  {
  _invalid_parameter_noinfo();
  }
return *((Int32 *)self + 1) == *((Int32 *)_Right + 1);
}
internal static std.ns._Node **PreviousNode(std.ns._Node *_Pnode)
{
return (std.ns._Node **)((Byte *)_Pnode + 4);
}
internal static std.aws *ConstructWithAllocator(std.aws *self, std.oy *_Al)
{
return self;
}
internal static void Deallocate(std.nt *self, std.ns._Node *_Ptr, uint count)
{
delete(_Ptr);
}
internal static void Destroy(std.nt *self, std.ns._Node *_Ptr)
{
}
internal static void Construct(std.oj *self, std.ns._Node **_Ptr, std.ns._Node **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Destroy(std.oj *self, std.ns._Node **_Ptr)
{
}
/// <summary>
/// Follows the same order as the other iterator constructors: the owner is zeroed before the null
/// check and set only after it.
/// </summary>
internal static std.mb.mc *ConstructIterator(std.mb.mc *self, std.ns._Node *_Pnode, std.mb *_Plist)
{
*(Int32 *)self = 0;
*((Int32 *)self + 1) = (Int32)_Pnode;
if ( _Plist == null ) 
  {
  _invalid_parameter_noinfo();
  }
*(Int32 *)self = (Int32)_Plist;
return self;
}
internal static std.ns._Node *IteratorNode(std.mb.mc *self)
{
return (std.ns._Node *)*((Int32 *)self + 1);
}
internal static std.mb.md *ConstructIterator(std.mb.md *self, std.ns._Node *_Pnode, std.mb *_Plist)
{
*(Int32 *)self = 0;
*((Int32 *)self + 1) = (Int32)_Pnode;
if ( _Plist == null ) 
  {
  _invalid_parameter_noinfo();
  }
*(Int32 *)self = (Int32)_Plist;
return self;
}
internal static std.nx *ConstructEmpty(std.nx *self)
{
*(Int32 *)self = 0;
return self;
}
internal static std.ns *ConstructWithAllocator(std.ns *self, std.oy *_Al)
{
return self;
}
internal static uint MaxSize(std.mb *self)
{
return 1073741823;
}
internal static void Construct(std.oy *self, Crafty.Types.CTexture **_Ptr, Crafty.Types.CTexture **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static uint MaxSize(std.oy *self)
{
return 1073741823;
}
internal static std.oj *ConstructWithAllocator(std.oj *self, std.oy *allocator)
{
return self;
}
internal static void Destroy(std.ns._Node *_Ptr)
{
}
internal static void Construct(std.ns._Node **_Ptr, std.ns._Node **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
internal static void Destroy(std.ns._Node **_Ptr)
{
}
internal static std.nt *ConstructWithAllocator(std.nt *self, std.oy *allocator)
{
return self;
}
internal static void Construct(Crafty.Types.CTexture **_Ptr, Crafty.Types.CTexture **_Val)
{
if ( _Ptr != null ) 
  *_Ptr = *_Val;
}
/// <summary>
/// The highlighted block index is word 30, set by SetHighlight and cleared by ClearHighlight.
/// </summary>
internal static uint GetHighlightedBlock(Crafty.Engine.CTerrain *self)
{
return *((UInt32 *)self + 30);
}
/// <summary>
/// Passes the pointer at byte 4 to qel, then frees the object only when bit 0 of flags is set. The
/// pointer is returned either way, so callers must not use it after a call that freed it.
/// </summary>
internal static void *DeleteMousePicker(Crafty.Engine.CMousePicker *self, uint flags)
{
qel(*(void **)((Byte *)self + 4));
if ( (flags & 1) != 0 ) 
  delete(self);
return self;
}
/// <summary>
/// Runs jgl, as DestroyTerrain does, and frees the terrain itself only when bit 0 of flags is set.
/// </summary>
internal static void *DeleteTerrain(Crafty.Engine.CTerrain *self, UInt32 flags)
{
jgl(self);
if ( (flags & 1) != 0 ) 
  delete(self);
return self;
}
/// <summary>
/// The options store field of view, near plane and far plane as their first three floats.
/// </summary>
internal static float GetFieldOfView(Crafty.Engine.COptions *self)
{
return *(Single *)self;
}
internal static float GetNearPlane(Crafty.Engine.COptions *self)
{
return *((Single *)self + 1);
}
internal static float GetFarPlane(Crafty.Engine.COptions *self)
{
return *((Single *)self + 2);
}
/// <summary>
/// A plain 3D camera reports Camera3D and matches only that type.
/// </summary>
internal static Crafty.Engine.Cameras.ECameraType GetCameraType(Crafty.Engine.Cameras.C3DCamera *self)
{
return Crafty.Engine.Cameras.ECameraType.Camera3D;
}
internal static Byte IsCameraType(Crafty.Engine.Cameras.C3DCamera *self, Crafty.Engine.Cameras.ECameraType eCameraType)
{
Byte result;

result = (Byte)(eCameraType == Crafty.Engine.Cameras.ECameraType.Camera3D ? 1 : 0);
return result;
}
/// <summary>
/// The options are embedded at byte 44 of the engine, so the returned pointer stays valid only as
/// long as the engine does.
/// </summary>
internal static Crafty.Engine.COptions *GetOptions(Crafty.Engine.CEngine *self)
{
return (Crafty.Engine.COptions *)((Byte *)self + 44);
}
/// <summary>
/// Elapsed time is float 8 of the engine, at byte 32.
/// </summary>
internal static float GetTimeElapsed(Crafty.Engine.CEngine *self)
{
return *((Single *)self + 8);
}
/// <summary>
/// Pops the projection stack and then the modelview stack, leaving modelview as the current matrix
/// mode. Each stack needs a matching earlier push.
/// </summary>
internal static void PopMatrices(Crafty.Engine.Cameras.C3DCamera *self)
{
glMatrixMode(5889);
glPopMatrix();
glMatrixMode(5888);
glPopMatrix();
}
/// <summary>
/// The position, view and up vectors are consecutive 12-byte float triples at bytes 16, 28 and 40.
/// </summary>
internal static Crafty.Types.CVector3 *GetCameraPosition(Crafty.Engine.Cameras.C3DCamera *self)
{
return (Crafty.Types.CVector3 *)((Byte *)self + 16);
}
internal static Crafty.Types.CVector3 *GetCameraView(Crafty.Engine.Cameras.C3DCamera *self)
{
return (Crafty.Types.CVector3 *)((Byte *)self + 28);
}
internal static Crafty.Types.CVector3 *GetCameraUp(Crafty.Engine.Cameras.C3DCamera *self)
{
return (Crafty.Types.CVector3 *)((Byte *)self + 40);
}
/// <summary>
/// Resets projection and then modelview to identity, which also leaves modelview as the current
/// matrix mode.
/// </summary>
internal static void LoadIdentityMatrices(Crafty.Engine.Cameras.CCamera *self)
{
glMatrixMode(5889);
glLoadIdentity();
glMatrixMode(5888);
glLoadIdentity();
}
/// <summary>
/// Each of the three tangent helpers widens its argument to double, calls Math.Tan and narrows the
/// result back to float.
/// </summary>
internal static float tanf(float _X)
{
return (float)Math.Tan((double)_X);
}
internal static float tan(float _X)
{
return (float)Math.Tan((double)_X);
}
internal static float Tangent(float sAngle)
{
return (float)Math.Tan((double)sAngle);
}
internal static Crafty.Types.CVector2 *ConstructVector2(Crafty.Types.CVector2 *self)
{
return self;
}
/// <summary>
/// The horizontal and vertical mouse sensitivities are floats 16 and 17, at bytes 64 and 68.
/// </summary>
internal static float GetMouseSensitivityX(Crafty.Engine.COptions *self)
{
return *((Single *)self + 16);
}
internal static float GetMouseSensitivityY(Crafty.Engine.COptions *self)
{
return *((Single *)self + 17);
}
/// <summary>
/// The four movement keys are signed single bytes at 72 to 75, in the order forward, backward,
/// left, right.
/// </summary>
internal static SByte GetForwardKey(Crafty.Engine.COptions *self)
{
return *((SByte *)self + 72);
}
internal static SByte GetBackwardKey(Crafty.Engine.COptions *self)
{
return *((SByte *)self + 73);
}
internal static SByte GetLeftKey(Crafty.Engine.COptions *self)
{
return *((SByte *)self + 74);
}
internal static SByte GetRightKey(Crafty.Engine.COptions *self)
{
return *((SByte *)self + 75);
}
internal static Crafty.Engine.Cameras.ECameraType GetCameraType(Crafty.Engine.Cameras.CFreeLookCamera *self)
{
return Crafty.Engine.Cameras.ECameraType.FreeLook;
}
/// <summary>
/// A free-look camera also counts as a 3D camera, so it matches both Camera3D and FreeLook.
/// </summary>
internal static Byte IsCameraType(Crafty.Engine.Cameras.CFreeLookCamera *self, Crafty.Engine.Cameras.ECameraType eCameraType)
{
switch ( eCameraType )
  {
  case Crafty.Engine.Cameras.ECameraType.Camera3D:
  case Crafty.Engine.Cameras.ECameraType.FreeLook:
    {
    return 1;
    }
  default:
    {
    return 0;
    }
  }
}
/// <summary>
/// Copies float 15 into x and the pitch, float 16, into y of the caller's vector, then returns that
/// vector.
/// </summary>
internal static Crafty.Types.CVector2 *GetRotation(Crafty.Engine.Cameras.CFreeLookCamera *self, Crafty.Types.CVector2 *result)
{
*(Single *)result = *((Single *)self + 15);
*((Single *)result + 1) = *((Single *)self + 16);
return result;
}
/// <summary>
/// Subtracts fAngleX times the elapsed time from float 15 and adds fAngleY times the elapsed time
/// to the pitch. The pitch is then clamped to the range -1.5 to 1.5 before jml runs. For example,
/// pitch 1.4 with fAngleY 2 and time 0.1 becomes 1.6 and is clamped to 1.5.
/// </summary>
internal static void Rotate(Crafty.Engine.Cameras.CFreeLookCamera *self, float fAngleX, float fAngleY, float fTimeElapsed)
{
*((Single *)self + 15) = *((Single *)self + 15) - fAngleX * fTimeElapsed;
Single pitch;

pitch = fAngleY * fTimeElapsed + *((Single *)self + 16);
*((Single *)self + 16) = pitch;
if ( pitch > 1.5f ) 
  *((Single *)self + 16) = 1.5f;
if ( *((Single *)self + 16) < -1.5f ) 
  *((Single *)self + 16) = -1.5f;
jml(self);
}
/// <summary>
/// Works like the timed overload, but applies both angles without scaling; the same pitch clamp
/// runs before jml.
/// </summary>
internal static void Rotate(Crafty.Engine.Cameras.CFreeLookCamera *self, float fAngleX, float fAngleY)
{
*((Single *)self + 15) = *((Single *)self + 15) - fAngleX;
Single pitch;

pitch = *((Single *)self + 16) + fAngleY;
*((Single *)self + 16) = pitch;
if ( pitch > 1.5f ) 
  *((Single *)self + 16) = 1.5f;
if ( *((Single *)self + 16) < -1.5f ) 
  *((Single *)self + 16) = -1.5f;
jml(self);
}
/// <summary>
/// Scales the walk and strafe amounts by elapsed time, so the distance covered per second does not
/// change with frame rate, and leaves the actual movement to jmj.
/// </summary>
internal static void Move(Crafty.Engine.Cameras.CFreeLookCamera *self, float fWalk, float fStrafe, float fTimeElapsed)
{
jmj(self, fWalk * fTimeElapsed, fStrafe * fTimeElapsed);
}
}
