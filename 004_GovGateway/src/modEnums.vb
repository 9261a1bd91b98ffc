Option Explicit On
Module modEnums
		''' <summary>
		''' No member has an explicit value, so each takes its position counting from 0. Inserting
		''' or reordering a member renumbers every member after it.
		''' </summary>
		Public Enum qgFBIType
				qgFBIP451
				qgFBIP453
				qgFBIP46
				qgFBIWNU
				qgFBIFullandComplete
				qgFBIP38A
				qgFBIP14Part
				qgFBIP35Part
				qgFBICISVerification
				qgFBICISMonthly
				qgFBIP46Pension
				qgFBIP46expat
				qgFBINone

				''' <summary>
				''' These follow qgFBINone, so qgFBINone is 12 rather than the highest value, and
				''' qgFBI_RTI_FPS is 13.
				''' </summary>
				qgFBI_RTI_FPS
				qgFBI_RTI_EPS
				qgFBI_RTI_NVR
				qgFBI_RTI_EAS
				qgFBI_RTI_FPS_TIL
				qgFBI_RTI_EPS_TIL
				qgFBI_RTI_NVR_TIL
				qgFBI_RTI_EAS_TIL
		End Enum

		Public Enum GovEnumTypes
				GovEnumTypesMsgQualifier = 0
				GovEnumTypesMsgFunction = 1
				GovEnumTypesTransformation = 2
				GovEnumTypesYesNo = 3
				GovEnumTypesHomeWork = 4
				GovEnumTypesAuthMethod = 5
				GovEnumTypesAuthRole = 6
				GovEnumTypesDeclaration = 7
				GovEnumTypesGovW1M1Ind = 8
		End Enum

		Public Enum GovMsgQualifier
				GovMsgQualifierRequest = 0
				GovMsgQualifierAcknowledgement = 1
				GovMsgQualifierResponse = 2
				GovMsgQualifierPoll = 3
				GovMsgQualifierError = 4
		End Enum


		Public Enum GovMsgTransformation
				GovMsgTransformationXML = 0
				GovMsgTransformationHTML = 1
				GovMsgTransformationText = 2
		End Enum


		Public Enum GovMsgMethod
				GovMsgMethodW3C = 0
				GovMsgMethodClear = 1
				GovMsgMethodMD5 = 2
		End Enum


		Public Enum GovMsgFunction
				GovMsgFunctionList = 0
				GovMsgFunctionRead = 1
				GovMsgFunctionDelete = 2
				GovMsgFunctionAdd = 3
				GovMsgFunctionSubmit = 4
		End Enum


		Public Enum GovMsgRole
				GovMsgRolePrincipal = 0
				GovMsgRoleInter = 1
				GovMsgRoleWitness = 2
		End Enum

		''' <summary>
		''' The fields ConvertEnumToString can spell, numbered as GovEnumTypes.
		''' </summary>
		Public Enum qgDetailsType
				qgQualifier = 0
				qgFunctionType = 1
				qgTransformation = 2
				qgGatewayTest = 3
				qgAuthMethod = 5
				qgAuthRole = 6
		End Enum

		''' <summary>
		''' The qg* value enums below take the numbers of the GovMsg* enums that callers set on the
		''' data object, so that each value is spelt as the caller meant.
		''' </summary>
		Public Enum qgMessageQualifier
				qgQualifierRequest = 0
				qgQualifierAcknowledgement = 1
				qgQualifierResponse = 2
				qgQualifierPoll = 3
				qgQualifierError = 4
		End Enum

		Public Enum qgMessageFunction
				qgFunctionList = 0
				qgFunctionRead = 1
				qgFunctionDelete = 2
				qgFunctionAdd = 3
				qgFunctionSubmit = 4
		End Enum

		Public Enum qgTransformationType
				qgTransformationXML = 0
				qgTransformationHTML = 1
				qgTransformationText = 2
		End Enum

		''' <summary>
		''' Callers set GatewayTest to 1 for a test submission and 0 for a live one.
		''' </summary>
		Public Enum qgGatewayTestType
				qgGatewayTestNo = 0
				qgGatewayTestYes = 1
		End Enum

		Public Enum qgAuthMethodType
				qgAuthMethodW3C = 0
				qgAuthMethodClear = 1
				qgAuthMethodMD5 = 2
		End Enum

		Public Enum qgAuthRoleType
				qgAuthRolePrincipal = 0
				qgAuthRoleIntermediary = 1
				qgAuthRoleWitness = 2
		End Enum
End Module
