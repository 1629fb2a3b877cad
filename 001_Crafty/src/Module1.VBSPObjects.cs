/*
 * Low-level helpers that read and write fields of native objects at fixed byte offsets, treating
 * every pointer as a 32-bit int. They cover single-pointer holders, a reference-counted string
 * record whose last release frees both string buffers and the record, plain field getters and
 * setters for lights, fog, model instances and materials, and construction and teardown of VBSP
 * map records. VBSPObjectInitializeLightTables fills tables inside a VBSP object that
 * VBSPObjectColorRGBExp32ToVector reads later, so it must run first. Construct helpers zero or
 * preset fields so the matching destruct helpers find defined values when they pass them to qel or
 * delete.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;

internal partial class Module1
{
    /// <summary>
    /// Compares the 32-bit pointer stored in the first word of self with pT, so the result is true
    /// only when both name the same address, including when both are zero.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool PointPtrEquals(ATL.bxz* self, ISkpPoint3d* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    /// <summary>
    /// Sets the holder's only stored pointer to zero so the matching Equals helper sees an empty
    /// holder; self is returned for chaining, and every Construct helper below follows this
    /// pattern.
    /// </summary>
    internal static unsafe ATL.byb* VectorPtrConstruct(ATL.byb* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool VectorPtrEquals(ATL.byb* self, ISkpVector3d* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byd* ComponentInstancesPtrConstruct(ATL.byd* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ComponentInstancesPtrEquals(ATL.byd* self, ISkpComponentInstances* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byf* ComponentInstancePtrConstruct(ATL.byf* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ComponentInstancePtrEquals(ATL.byf* self, ISkpComponentInstance* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byh* TransformPtrConstruct(ATL.byh* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool TransformPtrEquals(ATL.byh* self, ISkpTransform* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byj* ComponentDefinitionPtrConstruct(ATL.byj* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ComponentDefinitionPtrEquals(ATL.byj* self, ISkpComponentDefinition* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byl* GroupsPtrConstruct(ATL.byl* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool GroupsPtrEquals(ATL.byl* self, ISkpGroups* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byn* GroupPtrConstruct(ATL.byn* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool GroupPtrEquals(ATL.byn* self, ISkpGroup* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byp* ImagesPtrConstruct(ATL.byp* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ImagesPtrEquals(ATL.byp* self, ISkpImages* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    internal static unsafe ATL.byr* ImagePtrConstruct(ATL.byr* self)
    {
        *(int*)(self) = 0;
        return self;
    }
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool ImagePtrEquals(ATL.byr* self, ISkpImage* pT)
    {
        return *(int*)(self) == (int)pT;
    }
    /// <summary>
    /// Releases the shared string record, if any, and zeroes the holder so a second call sees zero
    /// and releases nothing more; BstrFree below does exactly the same.
    /// </summary>
    internal static unsafe void BstrDestruct(_bstr_t* self)
    {
        uint data = (uint)(*(int*)(self));
        if (data != 0)
        {
            BstrDataRelease((_bstr_t.Data_t*)data);
            *(int*)(self) = 0;
        }
    }
    internal static unsafe void BstrFree(_bstr_t* self)
    {
        uint data = (uint)(*(int*)(self));
        if (data != 0)
        {
            BstrDataRelease((_bstr_t.Data_t*)data);
            *(int*)(self) = 0;
        }
    }
    /// <summary>
    /// Drops one reference with an atomic decrement of the count at offset 8, so holders on
    /// different threads cannot both see the same count. Only the caller that takes the count to
    /// zero frees the wide string at offset 0 with SysFreeString, hands the narrow buffer at offset
    /// 4 to qel and deletes the 12-byte record. For example, two holders sharing a record get 1 on
    /// the first release and 0, with cleanup, on the second.
    /// </summary>
    internal static unsafe uint BstrDataRelease(_bstr_t.Data_t* self)
    {
        uint narrowString, wideString;
        uint refCount = (uint)Interlocked.Decrement(ref *(int*)((byte*)self + 8));
        if (refCount == 0 && self != null)
        {
            wideString = (uint)(*(int*)(self));
            if (wideString != 0)
            {
                SysFreeString(wideString);
            }
            narrowString = (uint)(*(int*)((byte*)self + 4));
            if (narrowString != 0)
            {
                qel(narrowString);
            }
            // Deletion comes last because both buffer pointers are read out of the record first.
            delete(self);
        }
        return refCount;
    }
    /// <summary>
    /// Frees both string buffers like BstrDataRelease but ignores the count; bit 0 of flags decides
    /// whether the record memory is also deleted, and self is returned either way.
    /// </summary>
    internal static unsafe void* BstrDataDeletingDestruct(_bstr_t.Data_t* self, uint flags)
    {
        uint narrowString;
        uint wideString = (uint)(*(int*)(self));
        if (wideString != 0)
        {
            SysFreeString(wideString);
        }
        narrowString = (uint)(*(int*)((byte*)self + 4));
        if (narrowString != 0)
        {
            qel(narrowString);
        }
        if ((flags & 1) != 0)
        {
            delete(self);
        }

        return self;
    }

    /// <summary>
    /// Frees the wide and narrow buffers without touching the count or the record, and leaves both
    /// fields holding their old values.
    /// </summary>
    internal static unsafe void BstrDataDestruct(_bstr_t.Data_t* self)
    {
        uint narrowString;
        uint wideString = (uint)(*(int*)(self));
        if (wideString != 0)
        {
            SysFreeString(wideString);
        }
        narrowString = (uint)(*(int*)((byte*)self + 4));
        if (narrowString != 0)
        {
            qel(narrowString);
        }
    }
    /// <summary>
    /// Identical in effect to BstrDataDestruct.
    /// </summary>
    internal static unsafe void BstrDataFree(_bstr_t.Data_t* self)
    {
        uint narrowString;
        uint wideString = (uint)(*(int*)(self));
        if (wideString != 0)
        {
            SysFreeString(wideString);
        }
        narrowString = (uint)(*(int*)((byte*)self + 4));
        if (narrowString != 0)
        {
            qel(narrowString);
        }
    }

    /// <summary>
    /// Builds a fresh 12-byte record laid out as wide pointer, narrow pointer and count, then
    /// stores it in the holder's first word.
    /// </summary>
    internal static unsafe _bstr_t* BstrConstruct(_bstr_t* self, sbyte* s)
    {
        _bstr_t.Data_t* data;
        {
            _bstr_t.Data_t* allocated = (_bstr_t.Data_t*)@new(12);
            bool resultOk = false;
            // If qnl throws, resultOk is still false, so the finally block deletes the half-built
            // record before the exception leaves.
            try
            {
                // The narrow buffer starts empty and the count starts at 1, the holder's own
                // reference; the wide string comes from qnl(s).
                if (allocated != null)
                {
                    *(int*)((byte*)allocated + 4) = 0;
                    *(int*)((byte*)allocated + 8) = 1;
                    *(int*)(allocated) = qnl(s);
                    data = allocated;
                    resultOk = true;
                }
                else
                {
                    data = null;
                    resultOk = true;
                }
            }
            finally
            {
                if (!resultOk) // an exception is being propagated
                    delete(allocated);
            }
        }
        *(int*)(self) = (int)data;
        // A null allocation is stored first, leaving the holder empty, and is then reported
        // through _com_issue_error with a fixed HRESULT.
        if (data == null)
        {
            _com_issue_error(-2147024882);
        }
        return self;
    }

    internal static unsafe void* BstrDataAllocate(uint sz)
    {
        return Module1.@new(sz);
    }

    /// <summary>
    /// Initializes an already allocated record the same way BstrConstruct does, with count 1 and an
    /// empty narrow buffer, but with no null check or error reporting.
    /// </summary>
    internal static unsafe _bstr_t.Data_t* BstrDataConstruct(_bstr_t.Data_t* self, sbyte* s)
    {
        *(int*)((byte*)self + 4) = 0;
        *(int*)((byte*)self + 8) = 1;
        *(int*)(self) = qnl(s);
        return self;
    }

    /// <summary>
    /// The wide string pointer sits at offset 0, so the record's own address is also the address of
    /// that field.
    /// </summary>
    internal static unsafe char** BstrDataGetWString(_bstr_t.Data_t* self)
    {
        return (char**)self;
    }

    /// <summary>
    /// Math.Acos returns NaN for inputs outside -1 to 1, and the result is narrowed back to float;
    /// acos and ArcCos below behave identically.
    /// </summary>
    internal static unsafe float acosf(float _X)
    {
        return (float) Math.Acos(_X);
    }
    internal static unsafe float acos(float _X)
    {
        return (float) Math.Acos(_X);
    }
    internal static unsafe float ArcCos(float sAngle)
    {
        return (float) Math.Acos(sAngle);
    }
    /// <summary>
    /// Multiplies by 180 divided by pi in double precision; for example, 3.14159274 radians gives
    /// about 180.0 degrees.
    /// </summary>
    internal static unsafe float RadiansToDegrees(float sAngle)
    {
        // Conversion from radians to degrees
        return (float) (sAngle * 57.29577791868205d);
    }
    /// <summary>
    /// Writes the components at offsets 0, 4 and 8, the layout every CVector3 access in this file
    /// assumes.
    /// </summary>
    internal static unsafe void Vector3Set(Crafty.Types.CVector3* self, float X, float Y, float Z)
    {
        *(float*)(self) = X;
        *(float*)((byte*)self + 4) = Y;
        *(float*)((byte*)self + 8) = Z;
    }
    /// <summary>
    /// Light fields used here: type at 4, range at 68, constant, linear and quadratic attenuation
    /// at 72, 76 and 80, spot cutoff at 84 and spot exponent at 88; CompareLights reads a further
    /// float at 92.
    /// </summary>
    internal static unsafe void LightSetType(Crafty.Types.CLight* self, Crafty.Types.ELightType eLightType)
    {
        *(int*)((byte*)self + 4) = (int)eLightType;
    }
    internal static unsafe float LightGetRange(Crafty.Types.CLight* self)
    {
        return *(float*)((byte*)self + 68);
    }
    internal static unsafe void LightSetRange(Crafty.Types.CLight* self, float fRange)
    {
        *(float*)((byte*)self + 68) = fRange;
    }
    internal static unsafe void LightSetConstantAttenuation(Crafty.Types.CLight* self, float fConstantAttenuation)
    {
        *(float*)((byte*)self + 72) = fConstantAttenuation;
    }
    internal static unsafe void LightSetLinearAttenuation(Crafty.Types.CLight* self, float fLinearAttenuation)
    {
        *(float*)((byte*)self + 76) = fLinearAttenuation;
    }
    internal static unsafe void LightSetQuadraticAttenuation(Crafty.Types.CLight* self, float fQuadraticAttenuation)
    {
        *(float*)((byte*)self + 80) = fQuadraticAttenuation;
    }
    internal static unsafe void LightSetSpotCutoff(Crafty.Types.CLight* self, float fSpotCutoff)
    {
        *(float*)((byte*)self + 84) = fSpotCutoff;
    }
    internal static unsafe void LightSetSpotExponent(Crafty.Types.CLight* self, float fSpotExponent)
    {
        *(float*)((byte*)self + 88) = fSpotExponent;
    }
    /// <summary>
    /// Returns the pointer stored at offset 40, not a copy of the texture.
    /// </summary>
    internal static unsafe Crafty.Types.CTexture* MaterialGetTexture(Crafty.Types.CMaterial* self)
    {
        return (Crafty.Types.CTexture*)*(int*)((byte*)self + 40);
    }
    /// <summary>
    /// Each component sum is formed in double and narrowed to float. Both inputs for a component
    /// are read before that component of result is written, and x and y use separate fields, so
    /// result may be the same vector as self or Vector. Example: (1,2) plus (3,4) gives (4,6).
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* Vector2Add(Crafty.Types.CVector2* self, Crafty.Types.CVector2* result, Crafty.Types.CVector2* Vector)
    {
        // Add two vectors, store the sum in the result
        *(float*)(result) = (float)((double)*(float*)(Vector) + (double)*(float*)(self));
        *(float*)((byte*)result + 4) = (float)((double)*(float*)((byte*)Vector + 4) + (double)*(float*)((byte*)self + 4));
        return result;
    }
    /// <summary>
    /// Example: (1.5,-2) times 2 gives (3,-4); result may be self because each component is read
    /// before it is overwritten.
    /// </summary>
    internal static unsafe Crafty.Types.CVector2* Vector2Multiply(Crafty.Types.CVector2* self, Crafty.Types.CVector2* result, float fValue)
    {
        // Multiply a vector by a float, store the product in the result
        *(float*)(result) = (float)((double)*(float*)(self) * (double)fValue);
        *(float*)((byte*)result + 4) = (float)((double)*(float*)((byte*)self + 4) * (double)fValue);
        return result;
    }

    /// <summary>
    /// These getters return addresses inside the entity-model record, with the entity string at 0,
    /// the model string at 12 and the offset vector at 24, so writes through them change the record
    /// itself.
    /// </summary>
    internal static unsafe Crafty.Types.CString* EntityModelGetEntity(Crafty.Configuration.GameInfo.CEntityModel* self)
    {
        return (Crafty.Types.CString*)self;
    }
    internal static unsafe Crafty.Types.CString* EntityModelGetModel(Crafty.Configuration.GameInfo.CEntityModel* self)
    {
        return (Crafty.Types.CString*)((byte*)self + 12);
    }
    internal static unsafe Crafty.Types.CVector3* EntityModelGetOffset(Crafty.Configuration.GameInfo.CEntityModel* self)
    {
        return (Crafty.Types.CVector3*)((byte*)self + 24);
    }
    /// <summary>
    /// Returns the address of the collection embedded at offset 104, not a pointer read from there.
    /// </summary>
    internal static unsafe Crafty.Collections.vx* ModificationGetEntityModels(Crafty.Configuration.GameInfo.CModification* self)
    {
        return (Crafty.Collections.vx*)((byte*)self + 104);
    }
    /// <summary>
    /// Reads the light count stored as an int at offset 24 and reinterprets it as unsigned.
    /// </summary>
    internal static unsafe uint LightManagerGetLightCount(Crafty.Engine.CLightManager* self)
    {
        return (uint)(*(int*)((byte*)self + 24));
    }
    /// <summary>
    /// The reference's scale is a float at offset 52; nothing else is updated alongside it.
    /// </summary>
    internal static unsafe void ReferenceSetScale(Crafty.Primitives.CReference* self, float fScale)
    {
        *(float*)((byte*)self + 52) = fScale;
    }
    /// <summary>
    /// Position and rotation are returned as addresses at 4 and 16, so callers read and write the
    /// live vectors; the scale float lives at 40.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* ModelInstanceGetPosition(Crafty.Objects.CModelInstance* self)
    {
        return (Crafty.Types.CVector3*)((byte*)self + 4);
    }
    internal static unsafe Crafty.Types.CVector3* ModelInstanceGetRotation(Crafty.Objects.CModelInstance* self)
    {
        return (Crafty.Types.CVector3*)((byte*)self + 16);
    }
    internal static unsafe float ModelInstanceGetScale(Crafty.Objects.CModelInstance* self)
    {
        return *(float*)((byte*)self + 40);
    }
    /// <summary>
    /// Besides the scale at 40, sets the byte at 52 to 1, which a raw write to offset 40 would not
    /// do, so scale changes should go through this setter.
    /// </summary>
    internal static unsafe void ModelInstanceSetScale(Crafty.Objects.CModelInstance* self, float fScale)
    {
        *(float*)((byte*)self + 40) = fScale;
        *(byte*)((byte*)self + 52) = 1;
    }
    /// <summary>
    /// Cull bytes start at offset 50, one per index: index 0 is byte 50, index 1 is byte 51.
    /// uiIndex is not range-checked, so the caller must keep it within the entries the object
    /// holds.
    /// </summary>
    internal static unsafe byte ModelInstanceGetCull(Crafty.Objects.CModelInstance* self, uint uiIndex)
    {
        return *(byte*)((byte*)self + uiIndex + 50);
    }
    internal static unsafe void ModelInstanceSetCull(Crafty.Objects.CModelInstance* self, uint uiIndex, byte bCull)
    {
        *(byte*)((byte*)self + uiIndex + 50) = bCull;
    }
    /// <summary>
    /// Fade distances are stored at 156 for the minimum and 160 for the maximum, with no ordering
    /// check between them.
    /// </summary>
    internal static unsafe void ModelInstanceSetMinFadeDistance(Crafty.Objects.CModelInstance* self, float fMinFadeDistance)
    {
        *(float*)((byte*)self + 156) = fMinFadeDistance;
    }
    internal static unsafe void ModelInstanceSetMaxFadeDistance(Crafty.Objects.CModelInstance* self, float fMaxFadeDistance)
    {
        *(float*)((byte*)self + 160) = fMaxFadeDistance;
    }
    /// <summary>
    /// The user-data slot at 164 is an opaque 32-bit pointer that these helpers only store and
    /// return.
    /// </summary>
    internal static unsafe void* ModelInstanceGetUserData(Crafty.Objects.CModelInstance* self)
    {
        return (void*)*(int*)((byte*)self + 164);
    }
    internal static unsafe void ModelInstanceSetUserData(Crafty.Objects.CModelInstance* self, void* pUserData)
    {
        *(int*)((byte*)self + 164) = (int)pUserData;
    }
    internal static unsafe void ModelSetStandAlone(Crafty.Objects.CModel* self, byte bStandAlone)
    {
        *(byte*)((byte*)self + 28) = bStandAlone;
    }
    /// <summary>
    /// Fog fields: blend flag byte at 1, mode int at 4, start and end floats at 8 and 12, front
    /// color in three bytes at 20, back color in three bytes at 23 directly after it, and a vector
    /// at 28.
    /// </summary>
    internal static unsafe byte FogManagerGetBlend(Crafty.Engine.CFogManager* self)
    {
        return *(byte*)((byte*)self + 1);
    }
    internal static unsafe void FogManagerSetBlend(Crafty.Engine.CFogManager* self, byte bBlend)
    {
        *(byte*)((byte*)self + 1) = bBlend;
    }
    internal static unsafe void FogManagerSetMode(Crafty.Engine.CFogManager* self, Crafty.Engine.EFogMode eMode)
    {
        *(int*)((byte*)self + 4) = (int)eMode;
    }
    internal static unsafe float FogManagerGetStart(Crafty.Engine.CFogManager* self)
    {
        return *(float*)((byte*)self + 8);
    }
    internal static unsafe void FogManagerSetStart(Crafty.Engine.CFogManager* self, float fStart)
    {
        *(float*)((byte*)self + 8) = fStart;
    }
    internal static unsafe float FogManagerGetEnd(Crafty.Engine.CFogManager* self)
    {
        return *(float*)((byte*)self + 12);
    }
    internal static unsafe void FogManagerSetEnd(Crafty.Engine.CFogManager* self, float fEnd)
    {
        *(float*)((byte*)self + 12) = fEnd;
    }
    internal static unsafe Crafty.Types.CColor3* FogManagerGetFrontColor(Crafty.Engine.CFogManager* self)
    {
        return (Crafty.Types.CColor3*)((byte*)self + 20);
    }
    /// <summary>
    /// Copies the three color bytes one at a time into offsets 20 to 22, so the caller's color can
    /// be released afterwards.
    /// </summary>
    internal static unsafe void FogManagerSetFrontColor(Crafty.Engine.CFogManager* self, Crafty.Types.CColor3* FrontColor)
    {
        *(byte*)((byte*)self + 20) = *(byte*)FrontColor;
        *(byte*)((byte*)self + 20 + 1) = *(byte*)((byte*)FrontColor + 1);
        *(byte*)((byte*)self + 20 + 2) = *(byte*)((byte*)FrontColor + 2);
    }
    internal static unsafe Crafty.Types.CColor3* FogManagerGetBackColor(Crafty.Engine.CFogManager* self)
    {
        return (Crafty.Types.CColor3*)((byte*)self + 23);
    }
    /// <summary>
    /// Writes offsets 23 to 25, packed right after the front color with no padding.
    /// </summary>
    internal static unsafe void FogManagerSetBackColor(Crafty.Engine.CFogManager* self, Crafty.Types.CColor3* BackColor)
    {
        *(byte*)((byte*)self + 23) = *(byte*)BackColor;
        *(byte*)((byte*)self + 23 + 1) = *(byte*)((byte*)BackColor + 1);
        *(byte*)((byte*)self + 23 + 2) = *(byte*)((byte*)BackColor + 2);
    }
    internal static unsafe Crafty.Types.CVector3* FogManagerGetVector(Crafty.Engine.CFogManager* self)
    {
        return (Crafty.Types.CVector3*)((byte*)self + 28);
    }
    /// <summary>
    /// The info object reports a fixed type and four fixed flags that do not depend on self.
    /// </summary>
    internal static unsafe Crafty.Objects.EObjectType VBSPObjectInfoGetType(Crafty.Objects.CVBSPObject.CVBSPObjectInfo* self)
    {
        return Crafty.Objects.EObjectType.eObjectType_VBSP;
    }
    internal static unsafe byte VBSPObjectInfoFirstFlag(Crafty.Objects.CVBSPObject.CVBSPObjectInfo* self)
    {
        return 1;
    }
    internal static unsafe byte VBSPObjectInfoSecondFlag(Crafty.Objects.CVBSPObject.CVBSPObjectInfo* self)
    {
        return 1;
    }
    internal static unsafe byte VBSPObjectInfoThirdFlag(Crafty.Objects.CVBSPObject.CVBSPObjectInfo* self)
    {
        return 0;
    }
    internal static unsafe byte VBSPObjectInfoFourthFlag(Crafty.Objects.CVBSPObject.CVBSPObjectInfo* self)
    {
        return 0;
    }
    /// <summary>
    /// Allocates a 21760-byte block and runs ndj on it with the file system and material manager,
    /// returning the result as a generic object pointer.
    /// </summary>
    internal static unsafe Crafty.Objects.CObject* VBSPObjectInfoCreate(Crafty.Objects.CVBSPObject.CVBSPObjectInfo* self, Crafty.FileSystem.CFileSystem* pFileSystem, Crafty.Engine.CMaterialManager* pMaterialManager)
    {
        Crafty.Objects.CVBSPObject* result;
        {
            Crafty.Objects.CVBSPObject* allocated = (Crafty.Objects.CVBSPObject*)Module1.@new(21760);
            // If ndj throws, resultOk stays false and the finally block deletes the block. If the
            // allocation returns null, null is returned with no error raised, unlike
            // BstrConstruct.
            bool resultOk = false;
            try
            {
                if (allocated != null)
                {
                    result = Module1.ndj(allocated, pFileSystem, pMaterialManager);
                    resultOk = true;
                }
                else
                {
                    result = null;
                    resultOk = true;
                }
            }
            finally
            {
                if (!resultOk) // an exception is being propagated
                    delete(allocated);
            }
        }
        return (Crafty.Objects.CObject*)result;
    }
    internal static unsafe Crafty.Objects.EObjectType VBSPObjectGetType(Crafty.Objects.CVBSPObject* self)
    {
        return Crafty.Objects.EObjectType.eObjectType_VBSP;
    }
    /// <summary>
    /// Sets up a displacement record for a square grid of uiDisplacementLength by
    /// uiDisplacementLength points. It allocates four per-point arrays through qem: colors at 32,
    /// two coordinate arrays at 36 and 40, and vertices at 44. Fields 48 and 52 start at zero and
    /// the two leading flag bytes are cleared. Example: length 17 gives 289 points, so the requests
    /// are 1156, 2312, 2312 and 3468 bytes.
    /// </summary>
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPDisplacementInfo* DisplacementInfoConstruct(Crafty.Objects.CVBSPObject.CVBSPDisplacementInfo* self, uint uiDisplacementLength)
    {
        *(int*)((byte*)self + 28) = (int)uiDisplacementLength;
        *(int*)((byte*)self + 48) = 0;
        *(int*)((byte*)self + 52) = 0;
        *(sbyte*)((byte*)self + 1) = 0;
        *(sbyte*)(self) = 0;

        // uint multiplication wraps silently, so the element size is applied only when the product
        // fits in 32 bits; otherwise uint.MaxValue is requested instead of a wrapped small size.
        // 1073741823 is the largest count whose four-byte product fits.
        uint colorCount = (uint)(uiDisplacementLength * uiDisplacementLength);
        uint colorSize;
        if (colorCount <= 1073741823)
        {
            colorSize = colorCount << 2;
        }
        else
        {
            colorSize = uint.MaxValue;
        }
        Crafty.Types.CColor4* colors = (Crafty.Types.CColor4*)qem(colorSize);
        Crafty.Types.CColor4* colorsResult;
        {
            bool resultOk = false;
            try
            {
                colorsResult = colors;
                resultOk = true;
            }
            finally
            {
                if (!resultOk) // an exception is being propagated
                    qel(colors);
            }
        }
        *(int*)((byte*)self + 32) = (int)colorsResult;

        // The length is reread from offset 28, where it was stored above, so every array uses the
        // same count; for eight-byte elements the limit is 536870911.
        int length = *(int*)((byte*)self + 28);
        uint firstCount = (uint)(length * length);
        uint firstSize;
        if (firstCount <= 536870911)
        {
            firstSize = firstCount << 3;
        }
        else
        {
            firstSize = uint.MaxValue;
        }
        Crafty.Types.CVector2* firstCoordinates = (Crafty.Types.CVector2*)qem(firstSize);
        Crafty.Types.CVector2* firstCoordinatesResult;
        {
            bool resultOk = false;
            try
            {
                firstCoordinatesResult = firstCoordinates;
                resultOk = true;
            }
            finally
            {
                if (!resultOk) // an exception is being propagated
                    qel(firstCoordinates);
            }
        }
        *(int*)((byte*)self + 36) = (int)firstCoordinatesResult;

        length = *(int*)((byte*)self + 28);
        uint secondCount = (uint)(length * length);
        uint secondSize;
        if (secondCount <= 536870911)
        {
            secondSize = secondCount << 3;
        }
        else
        {
            secondSize = uint.MaxValue;
        }
        Crafty.Types.CVector2* secondCoordinates = (Crafty.Types.CVector2*)qem(secondSize);
        Crafty.Types.CVector2* secondCoordinatesResult;
        {
            bool resultOk = false;
            try
            {
                secondCoordinatesResult = secondCoordinates;
                resultOk = true;
            }
            finally
            {
                if (!resultOk) // an exception is being propagated
                    qel(secondCoordinates);
            }
        }
        *(int*)((byte*)self + 40) = (int)secondCoordinatesResult;

        length = *(int*)((byte*)self + 28);
        // Vertices take twelve bytes each, so the limit is 357913941 elements.
        uint vertexCount = (uint)(length * length);
        uint vertexSize;
        if (vertexCount <= 357913941)
        {
            vertexSize = vertexCount * 12;
        }
        else
        {
            vertexSize = uint.MaxValue;
        }
        Crafty.Types.CVector3* vertices = (Crafty.Types.CVector3*)qem(vertexSize);
        Crafty.Types.CVector3* verticesResult;
        {
            bool resultOk = false;
            try
            {
                verticesResult = vertices;
                resultOk = true;
            }
            finally
            {
                if (!resultOk) // an exception is being propagated
                    qel(vertices);
            }
        }
        *(int*)((byte*)self + 44) = (int)verticesResult;
        return self;
    }
    /// <summary>
    /// Passes the four array pointers and the field at 52 to qel; the field at 48 is left alone,
    /// and the record itself is not deleted here.
    /// </summary>
    internal static unsafe void DisplacementInfoDestruct(Crafty.Objects.CVBSPObject.CVBSPDisplacementInfo* self)
    {
        qel(*(int*)((byte*)self + 32));
        qel(*(int*)((byte*)self + 36));
        qel(*(int*)((byte*)self + 40));
        qel(*(int*)((byte*)self + 44));
        qel(*(int*)((byte*)self + 52));
    }
    /// <summary>
    /// Zeroes the first five words, including the displacement pointer at 8 that FaceDestruct
    /// checks, and clears the four flag bytes at 26 to 29.
    /// </summary>
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPFace* FaceConstruct(Crafty.Objects.CVBSPObject.CVBSPFace* self)
    {
        *(int*)(self) = 0;
        *(int*)((byte*)self + 4) = 0;
        *(int*)((byte*)self + 8) = 0;
        *(int*)((byte*)self + 12) = 0;
        *(int*)((byte*)self + 16) = 0;
        *(sbyte*)((byte*)self + 28) = 0;
        *(sbyte*)((byte*)self + 29) = 0;
        *(sbyte*)((byte*)self + 27) = 0;
        *(sbyte*)((byte*)self + 26) = 0;
        return self;
    }
    /// <summary>
    /// A face owns a displacement record only when the word at 8 is non-zero. The same five fields
    /// that DisplacementInfoDestruct releases are passed to qel inline, and then the record is
    /// deleted. A face whose word at 8 is zero needs no cleanup.
    /// </summary>
    internal static unsafe void FaceDestruct(Crafty.Objects.CVBSPObject.CVBSPFace* self)
    {
        Crafty.Objects.CVBSPObject.CVBSPDisplacementInfo* displacement = (Crafty.Objects.CVBSPObject.CVBSPDisplacementInfo*)*(int*)((byte*)self + 8);
        if (displacement != null)
        {
            qel(*(int*)((byte*)displacement + 32));
            qel(*(int*)((byte*)displacement + 36));
            qel(*(int*)((byte*)displacement + 40));
            qel(*(int*)((byte*)displacement + 44));
            qel(*(int*)((byte*)displacement + 52));
            delete(displacement);
        }
    }
    /// <summary>
    /// Field 8 starts at -1 rather than 0. The pointer at 56 starts at zero and is the only field
    /// VBSPModelDestruct passes to qel.
    /// </summary>
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPModel* VBSPModelConstruct(Crafty.Objects.CVBSPObject.CVBSPModel* self)
    {
        *(int*)((byte*)self + 8) = -1;
        *(int*)((byte*)self + 52) = 0;
        *(int*)((byte*)self + 56) = 0;
        *(sbyte*)((byte*)self + 25) = 0;
        *(sbyte*)((byte*)self + 24) = 0;
        return self;
    }
    internal static unsafe void VBSPModelDestruct(Crafty.Objects.CVBSPObject.CVBSPModel* self)
    {
        qel(*(int*)((byte*)self + 56));
    }
    /// <summary>
    /// The short at 2 starts at -1, the shorts at 4 and 6 start at zero, and the two flag bytes are
    /// cleared.
    /// </summary>
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPLeaf* LeafConstruct(Crafty.Objects.CVBSPObject.CVBSPLeaf* self)
    {
        *(short*)((byte*)self + 2) = -1;
        *(short*)((byte*)self + 4) = 0;
        *(short*)((byte*)self + 6) = 0;
        *(sbyte*)((byte*)self + 1) = 0;
        *(sbyte*)(self) = 0;
        return self;
    }
    /// <summary>
    /// A cluster holds a word at 0 and a pointer at 4; ClusterDestruct passes only the pointer to
    /// qel.
    /// </summary>
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPCluster* ClusterConstruct(Crafty.Objects.CVBSPObject.CVBSPCluster* self)
    {
        *(int*)(self) = 0;
        *(int*)((byte*)self + 4) = 0;
        return self;
    }
    internal static unsafe void ClusterDestruct(Crafty.Objects.CVBSPObject.CVBSPCluster* self)
    {
        qel(*(int*)((byte*)self + 4));
    }
    /// <summary>
    /// The words at 0 to 12 start at zero; PropInfoDestruct and PropInfoDeletingDestruct pass the
    /// fields at 4 and 12 to qel.
    /// </summary>
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPPropInfo* PropInfoConstruct(Crafty.Objects.CVBSPObject.CVBSPPropInfo* self)
    {
        *(int*)(self) = 0;
        *(int*)((byte*)self + 4) = 0;
        *(int*)((byte*)self + 8) = 0;
        *(int*)((byte*)self + 12) = 0;
        return self;
    }
    internal static unsafe void PropInfoDestruct(Crafty.Objects.CVBSPObject.CVBSPPropInfo* self)
    {
        qel(*(int*)((byte*)self + 4));
        qel(*(int*)((byte*)self + 12));
    }
    /// <summary>
    /// Runs the same releases as DisplacementInfoDestruct, then deletes the record only when bit 0
    /// of flags is set; self is returned in both cases, even after deletion.
    /// </summary>
    internal static unsafe void* DisplacementInfoDeletingDestruct(Crafty.Objects.CVBSPObject.CVBSPDisplacementInfo* self, uint flags)
    {
        qel(*(int*)((byte*)self + 32));
        qel(*(int*)((byte*)self + 36));
        qel(*(int*)((byte*)self + 40));
        qel(*(int*)((byte*)self + 44));
        qel(*(int*)((byte*)self + 52));
        if ((flags & 1) != 0)
        {
            delete(self);
        }
        return self;
    }
    /// <summary>
    /// Returns self unchanged; CollectionBznGet and CollectionBzpGet do the same for their types.
    /// </summary>
    internal static unsafe Crafty.Collections.anq* CollectionAnqGet(Crafty.Collections.anq* self)
    {
        return self;
    }
    internal static unsafe byte VBSPObjectGetFlag(Crafty.Objects.CVBSPObject* self)
    {
        return *(byte*)((byte*)self + 12);
    }
    /// <summary>
    /// Calls nck on the entity first, then applies the same bit-0 rule for deleting the memory.
    /// </summary>
    internal static unsafe void* EntityDeletingDestruct(Crafty.Objects.CVBSPObject.CVBSPEntity* self, uint flags)
    {
        nck(self);
        if ((flags & 1) != 0)
        {
            delete(self);
        }
        return self;
    }
    /// <summary>
    /// Releases nothing before the bit-0 delete.
    /// </summary>
    internal static unsafe void* FogManagerDeletingDestruct(Crafty.Engine.CFogManager* self, uint flags)
    {
        if ((flags & 1) != 0)
        {
            delete(self);
        }
        return self;
    }
    internal static unsafe void* PropInfoDeletingDestruct(Crafty.Objects.CVBSPObject.CVBSPPropInfo* self, uint flags)
    {
        qel(*(int*)((byte*)self + 4));
        qel(*(int*)((byte*)self + 12));
        if ((flags & 1) != 0)
        {
            delete(self);
        }
        return self;
    }
    /// <summary>
    /// Resets the caller's count when one is given, then frees the buffer that *lpData names. The
    /// pointer is zeroed after the free, so a second call finds zero and frees nothing. lpData
    /// itself must not be null because it is dereferenced unconditionally.
    /// </summary>
    internal static unsafe void VBSPObjectFreeData(Crafty.Objects.CVBSPObject* self, uint* uiCount, void** lpData)
    {
        if (uiCount != null)
        {
            *(int*)(uiCount) = 0;
        }
        uint data = (uint)(*(int*)(lpData));
        if (data != 0)
        {
            free(data);
            *(int*)(lpData) = 0;
        }
    }
    /// <summary>
    /// Walks the chain of directory items that starts at the pointer stored at offset 188,
    /// following each item's next pointer at offset 28. If any item in the chain is the one named
    /// at offset 4 of the event arguments, the head field at 188 is cleared, which drops the whole
    /// chain rather than just the matched item.
    /// </summary>
    internal static unsafe void VBSPObjectOnFileSystemEvent(Crafty.Objects.CVBSPObject* self, Crafty.Events.CFileSystemEventArgs* EventArgs)
    {
        Crafty.FileSystem.DirectoryItems.CDirectoryItem* item = (Crafty.FileSystem.DirectoryItems.CDirectoryItem*)*(int*)((byte*)self + 188);
        if (item != null)
        {
            int target = *(int*)((byte*)EventArgs + 4);
            do
            {
                if ((int)item == target)
                {
                    // matched!
                    *(int*)((byte*)self + 188) = 0;
                    break;
                }
                item = *(Crafty.FileSystem.DirectoryItems.CDirectoryItem**)((byte*)item + 28);
            } while (item != null);
        }
    }
    /// <summary>
    /// Token layout: type at 0, character at 4 and an owned string pointer at 8. This overload and
    /// the character overload leave the string pointer at zero.
    /// </summary>
    internal static unsafe d.CToken* TokenConstruct(d.CToken* self, d.EToken eToken, sbyte cChar)
    {
        *(int*)(self) = (int)eToken;
        *(sbyte*)((byte*)self + 4) = cChar;
        *(int*)((byte*)self + 8) = 0;
        return self;
    }
    /// <summary>
    /// Character tokens use the type value 6.
    /// </summary>
    internal static unsafe d.CToken* TokenConstruct(d.CToken* self, sbyte cChar)
    {
        *(int*)(self) = 6;
        *(sbyte*)((byte*)self + 4) = cChar;
        *(int*)((byte*)self + 8) = 0;
        return self;
    }
    /// <summary>
    /// String tokens use the type value 7 and own a heap copy of lpString. The scan stops at the
    /// terminating zero and one byte is added for it: "abc" gives size 4 and an empty string gives
    /// size 1.
    /// </summary>
    internal static unsafe d.CToken* TokenConstruct(d.CToken* self, sbyte* lpString)
    {
        *(int*)(self) = 7;
        *(sbyte*)((byte*)self + 4) = 0;
        sbyte* end = lpString;
        if (*lpString != 0)
        {
            do
            {
                end = (sbyte*)((byte*)end + 1);
            }
            while (*end != 0);
        }
        int size;
        void* copy;
        size = (int)((byte*)end - (byte*)lpString + 1);
        copy = qem((uint)size);
        *(int*)((byte*)self + 8) = (int)copy;
        strcpy_s((sbyte*)copy, (uint)size, lpString);
        return self;
    }
    /// <summary>
    /// Only string tokens have a non-zero pointer at 8; other tokens pass zero to qel.
    /// </summary>
    internal static unsafe void TokenDestruct(d.CToken* self)
    {
        // Destroy string token - Dealloc data
        qel(*(int*)((byte*)self + 8));
    }
    internal static unsafe d.EToken TokenGetType(d.CToken* self)
    {
        return (d.EToken)(*(int*)((byte*)self + 0));
    }
    internal static unsafe sbyte TokenGetChar(d.CToken* self)
    {
        return *(sbyte*)((byte*)self + 4);
    }
    internal static unsafe sbyte* TokenGetString(d.CToken* self)
    {
        return (sbyte*)*(int*)((byte*)self + 8);
    }
    /// <summary>
    /// Stores the tokenizer pointer in the parser's first word; the tokenizer is not copied.
    /// </summary>
    internal static unsafe d.CParser* ParserConstruct(d.CParser* self, d.CTokenizer* pTokenizer)
    {
        *(int*)(self) = (int)pTokenizer;
        return self;
    }
    internal static unsafe Crafty.Collections.bzn* CollectionBznGet(Crafty.Collections.bzn* self)
    {
        return self;
    }
    internal static unsafe void VBSPObjectInitializeLightTables(Crafty.Objects.CVBSPObject* self)
    {
        int exponent = 0;
        // 256 floats start at offset 252, and entry i holds 2 to the power (i - 128) divided by
        // 255, so entry 128 is 1/255 and entry 136 is 256/255. The entry for exponent 0 sits at
        // 252 + 128 * 4 = 764, the base that VBSPObjectColorRGBExp32ToVector indexes from.
        Crafty.Objects.CVBSPObject* exponentTable = (Crafty.Objects.CVBSPObject*)((byte*)self + 252);
        do
        {
            *(float*)(exponentTable) = (float)((float)Math.Pow(2.0, (double)(float)(exponent - 128)) / 255.0);
            exponent = exponent + 1;
            exponentTable = (Crafty.Objects.CVBSPObject*)((byte*)exponentTable + 4);
        } while (exponent < 256);
        // 4096 floats from offset 5372 and 4096 bytes from offset 1276 follow the exponent table
        // without gaps: 252 + 1024 = 1276 and 1276 + 4096 = 5372.
        Crafty.Objects.CVBSPObject* gammaTable = (Crafty.Objects.CVBSPObject*)((byte*)self + 5372);
        Crafty.Objects.CVBSPObject* byteTable = (Crafty.Objects.CVBSPObject*)((byte*)self + 1276);
        float inverseGamma;
        inverseGamma = (float)(1.0 / fyl);
        uint index;
        float inverseScale;
        inverseScale = (float)(1.0 / fyk);
        index = 0;
        do
        {
            float value;
            // Index i maps to i / 1024, raised to the reciprocal of fyl and multiplied by the
            // reciprocal of fyk, then clamped to 0..1. The inputs run up to 4095/1024, almost 4.
            value = (float)((double)(float)Math.Pow((double)((float)(double)index * 0.0009765625f), (double)inverseGamma) * (double)inverseScale);
            *(float*)(gammaTable) = value;
            if (value < 0f)
            {
                *(float*)(gammaTable) = 0f;
            }
            else if (value > 1f)
            {
                *(float*)(gammaTable) = 1f;
            }
            // The byte table holds the clamped float times 255, truncated toward zero, so 0.5
            // gives 127; the second clamp keeps the byte within 0..255.
            int level = (int)(*(float*)(gammaTable) * 255.0);
            if (level < 0)
            {
                level = 0;
            }
            else if (level > 255)
            {
                level = 255;
            }
            *(sbyte*)((byte*)byteTable + index) = (sbyte)level;
            index = index + 1;
            gammaTable = (Crafty.Objects.CVBSPObject*)((byte*)gammaTable + 4);
        } while (index < 4096);
    }
    /// <summary>
    /// Decodes a four-byte color whose bytes 0 to 2 are unsigned components and whose byte 3 is a
    /// signed exponent. Read as sbyte, the exponent indexes the table from offset 764, so -128
    /// reaches back to 252 and 127 reaches 764 + 508. Example: components (255, 128, 0) with
    /// exponent 0 use the factor 1/255 and give (1.0, about 0.502, 0).
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* VBSPObjectColorRGBExp32ToVector(Crafty.Objects.CVBSPObject* self, Crafty.Types.CVector3* result, Crafty.Objects.CVBSPObject.SVBSPColorRGBExp32* RGBExp32)
    {
        Crafty.Objects.CVBSPObject* scaleEntry = (Crafty.Objects.CVBSPObject*)(*(sbyte*)((byte*)RGBExp32 + 3) * 4 + (byte*)self + 764);
        float scale = *(float*)(scaleEntry);
        *(float*)(result) = (float)((double)(uint)(*(byte*)RGBExp32) * (double)scale);
        *(float*)((byte*)result + 4) = (float)((double)(uint)(*(byte*)((byte*)RGBExp32 + 1)) * (double)scale);
        *(float*)((byte*)result + 8) = (float)((double)(uint)(*(byte*)((byte*)RGBExp32 + 2)) * (double)scale);
        return result;
    }
    internal static unsafe Crafty.Objects.CVBSPObject.CVBSPVertex* VBSPVertexConstruct(Crafty.Objects.CVBSPObject.CVBSPVertex* self)
    {
        return self;
    }
    /// <summary>
    /// Comparison callback over the float at offset 92 of each light. It returns -1 when the first
    /// value is smaller, 1 when it is larger and 0 otherwise, which sorts in ascending order. If
    /// either value is NaN, both tests fail and the two lights count as equal.
    /// </summary>
    internal static unsafe int CompareLights(void* pLight0, void* pLight1)
    {
        int result;
        float first = *(float*)((byte*)pLight0 + 92);
        float second = *(float*)((byte*)pLight1 + 92);
        if (first < second)
        {
            result = -1;
        }
        else
        {
            float firstAgain = *(float*)((byte*)pLight0 + 92);
            float secondAgain = *(float*)((byte*)pLight1 + 92);
            int greater;
            if ((firstAgain > secondAgain))
            {
                greater = 1;
            }
            else
            {
                greater = 0;
            }
            result = (int)greater;
        }
        return result;
    }
    internal static unsafe Crafty.Collections.bzp* CollectionBzpGet(Crafty.Collections.bzp* self)
    {
        return self;
    }
    /// <summary>
    /// The begin pointer is at offset 8 and the end pointer at 12. The element count is their byte
    /// difference shifted right by two, so elements are four bytes each. A null begin means no
    /// storage yet and counts as empty.
    /// </summary>
    internal static unsafe byte CollectionAnpIsEmpty(Crafty.Collections.anp* self)
    {
        uint begin = (uint)(*(int*)(((byte*)self + 4) + 4));
        byte result;
        if (begin == 0)
        {
            result = 1;
        }
        else if ((*(int*)(((byte*)self + 4) + 8) - (int)begin >> 2) == 0)
        {
            result = 1;
        }
        else
        {
            result = 0;
        }
        return result;
    }
    /// <summary>
    /// Uses the same layout as CollectionAnpIsEmpty: begin 0x1000 and end 0x1010 give 16 bytes, so
    /// 4 elements. A null begin gives 0 without reading the end pointer.
    /// </summary>
    internal static unsafe uint CollectionAnpGetCount(Crafty.Collections.anp* self)
    {
        uint begin = (uint)(*(int*)(((byte*)self + 4) + 4));
        uint result;
        if (begin == 0)
        {
            result = 0;
        }
        else
        {
            result = (uint)(*(int*)(((byte*)self + 4) + 8) - (int)begin >> 2);
        }
        return result;
    }
}
