Option Explicit On

Imports Common.Business

Namespace Common

    ' *** START OF GENERATED CODE **
    ' Declare event handlers
    Public Delegate Sub AccountEventHandler(ByVal sender As Object, ByVal e As AccountEventArgs)
    ''' <summary>
    ''' Each of these delegates passes the raising object as sender and a matching args object as e.
    ''' Handlers must take exactly these two parameters to be attached.
    ''' </summary>
    Public Delegate Sub AccountTypeEventHandler(ByVal sender As Object, ByVal e As AccountTypeEventArgs)
    ''' <summary>
    ''' Each delegate fixes the pairing of one entity with its own args class, so an event declared
    ''' As AccrualEventHandler can only be raised with an AccrualEventArgs. Changing a parameter
    ''' type here breaks every event declared with this type and every handler already attached to
    ''' it.
    ''' </summary>
    Public Delegate Sub AccrualEventHandler(ByVal sender As Object, ByVal e As AccrualEventArgs)
    Public Delegate Sub AnnualEventHandler(ByVal sender As Object, ByVal e As AnnualEventArgs)
    Public Delegate Sub ApplicantEventHandler(ByVal sender As Object, ByVal e As ApplicantEventArgs)
    Public Delegate Sub ApplicationEventHandler(ByVal sender As Object, ByVal e As ApplicationEventArgs)
    ''' <summary>
    ''' Delegates with the same parameter list are still distinct types, so a CategoryEventHandler
    ''' instance cannot be stored in a CategoryTypeEventHandler variable. AddressOf builds a new
    ''' delegate of whatever type the event declares.
    ''' </summary>
    Public Delegate Sub CategoryEventHandler(ByVal sender As Object, ByVal e As CategoryEventArgs)
    Public Delegate Sub CategoryTypeEventHandler(ByVal sender As Object, ByVal e As CategoryTypeEventArgs)
    Public Delegate Sub CityEventHandler(ByVal sender As Object, ByVal e As CityEventArgs)
    Public Delegate Sub CodeEventHandler(ByVal sender As Object, ByVal e As CodeEventArgs)
    Public Delegate Sub CompanyEventHandler(ByVal sender As Object, ByVal e As CompanyEventArgs)
    Public Delegate Sub CountryEventHandler(ByVal sender As Object, ByVal e As CountryEventArgs)
    Public Delegate Sub CountyEventHandler(ByVal sender As Object, ByVal e As CountyEventArgs)
    ''' <summary>
    ''' RaiseEvent on an event of this type does nothing when no handlers are attached. With several
    ''' handlers, it calls them one after another in the order they were added.
    ''' </summary>
    Public Delegate Sub DayEventHandler(ByVal sender As Object, ByVal e As DayEventArgs)
    Public Delegate Sub DepartmentEventHandler(ByVal sender As Object, ByVal e As DepartmentEventArgs)
    Public Delegate Sub DistrictEventHandler(ByVal sender As Object, ByVal e As DistrictEventArgs)
    Public Delegate Sub DocumentEventHandler(ByVal sender As Object, ByVal e As DocumentEventArgs)
    Public Delegate Sub DocumentTypeEventHandler(ByVal sender As Object, ByVal e As DocumentTypeEventArgs)
    ''' <summary>
    ''' If one handler throws, the handlers after it are not called and the exception reaches the
    ''' code that raised the event. A raiser that must finish its own work cannot assume every
    ''' handler ran.
    ''' </summary>
    Public Delegate Sub EmployeeEventHandler(ByVal sender As Object, ByVal e As EmployeeEventArgs)
    Public Delegate Sub GenderTypeEventHandler(ByVal sender As Object, ByVal e As GenderTypeEventArgs)
    Public Delegate Sub GrantEventHandler(ByVal sender As Object, ByVal e As GrantEventArgs)
    Public Delegate Sub LaborerEventHandler(ByVal sender As Object, ByVal e As LaborerEventArgs)
    Public Delegate Sub LocationEventHandler(ByVal sender As Object, ByVal e As LocationEventArgs)
    ''' <summary>
    ''' As a Sub, each delegate gives the raiser no return value, so a handler can only pass
    ''' something back through the objects it receives.
    ''' </summary>
    Public Delegate Sub LogEventHandler(ByVal sender As Object, ByVal e As LogEventArgs)
    Public Delegate Sub LogTypeEventHandler(ByVal sender As Object, ByVal e As LogTypeEventArgs)
    Public Delegate Sub LoginEventHandler(ByVal sender As Object, ByVal e As LoginEventArgs)
    Public Delegate Sub MobilityTypeEventHandler(ByVal sender As Object, ByVal e As MobilityTypeEventArgs)
    ''' <summary>
    ''' An attached handler keeps a reference to its target object for as long as the publisher
    ''' holds the delegate. Subscribers that should go away sooner detach with RemoveHandler, using
    ''' the same method they attached.
    ''' </summary>
    Public Delegate Sub PermissionEventHandler(ByVal sender As Object, ByVal e As PermissionEventArgs)
    Public Delegate Sub PhotoEventHandler(ByVal sender As Object, ByVal e As PhotoEventArgs)
    Public Delegate Sub PlanEventHandler(ByVal sender As Object, ByVal e As PlanEventArgs)
    Public Delegate Sub PositionEventHandler(ByVal sender As Object, ByVal e As PositionEventArgs)
    ''' <summary>
    ''' A delegate does no argument checking of its own, so Nothing passed as e reaches every
    ''' handler unchanged. Handlers that read e must cope with that if a raiser can send it.
    ''' </summary>
    Public Delegate Sub ReferenceEventHandler(ByVal sender As Object, ByVal e As ReferenceEventArgs)
    Public Delegate Sub ReviewEventHandler(ByVal sender As Object, ByVal e As ReviewEventArgs)
    Public Delegate Sub ReviewTypeEventHandler(ByVal sender As Object, ByVal e As ReviewTypeEventArgs)
    Public Delegate Sub RoleEventHandler(ByVal sender As Object, ByVal e As RoleEventArgs)
    ''' <summary>
    ''' Every entity in this args list has a One… delegate below with the same entity name, in the
    ''' same order. A new entity in the generated list needs both to keep the lists aligned.
    ''' </summary>
    Public Delegate Sub ScoreEventHandler(ByVal sender As Object, ByVal e As ScoreEventArgs)

    ' Convenience events
    Public Delegate Sub OneAccountEventHandler(ByVal sender As Object, ByVal biz As Account)
    ''' <summary>
    ''' The One… delegates hand over the business object itself instead of an args wrapper. Handlers
    ''' get nothing beyond sender and that object.
    ''' </summary>
    Public Delegate Sub OneAccountTypeEventHandler(ByVal sender As Object, ByVal biz As AccountType)
    ''' <summary>
    ''' Because biz is typed to one business class, a single handler method cannot serve two of
    ''' these delegates. The exception is a handler whose second parameter is declared as a type
    ''' both classes convert to, such as Object, which VB's relaxed delegate conversion accepts.
    ''' </summary>
    Public Delegate Sub OneAccrualEventHandler(ByVal sender As Object, ByVal biz As Accrual)
    Public Delegate Sub OneAnnualEventHandler(ByVal sender As Object, ByVal biz As Annual)
    Public Delegate Sub OneApplicantEventHandler(ByVal sender As Object, ByVal biz As Applicant)
    Public Delegate Sub OneApplicationEventHandler(ByVal sender As Object, ByVal biz As Application)
    Public Delegate Sub OneCategoryEventHandler(ByVal sender As Object, ByVal biz As Category)
    Public Delegate Sub OneCategoryTypeEventHandler(ByVal sender As Object, ByVal biz As CategoryType)
    Public Delegate Sub OneCityEventHandler(ByVal sender As Object, ByVal biz As City)
    Public Delegate Sub OneCodeEventHandler(ByVal sender As Object, ByVal biz As Code)
    Public Delegate Sub OneCompanyEventHandler(ByVal sender As Object, ByVal biz As Company)
    Public Delegate Sub OneCountryEventHandler(ByVal sender As Object, ByVal biz As Country)
    Public Delegate Sub OneCountyEventHandler(ByVal sender As Object, ByVal biz As County)
    ''' <summary>
    ''' Day, Week and WeekDay are separate delegate types with different second parameters. A
    ''' handler written for one of them cannot be attached to an event declared with another.
    ''' </summary>
    Public Delegate Sub OneDayEventHandler(ByVal sender As Object, ByVal biz As Day)
    Public Delegate Sub OneDepartmentEventHandler(ByVal sender As Object, ByVal biz As Department)
    Public Delegate Sub OneDistrictEventHandler(ByVal sender As Object, ByVal biz As District)
    Public Delegate Sub OneDocumentEventHandler(ByVal sender As Object, ByVal biz As Document)
    Public Delegate Sub OneDocumentTypeEventHandler(ByVal sender As Object, ByVal biz As DocumentType)
    Public Delegate Sub OneEmployeeEventHandler(ByVal sender As Object, ByVal biz As Employee)
    Public Delegate Sub OneGenderTypeEventHandler(ByVal sender As Object, ByVal biz As GenderType)
    Public Delegate Sub OneGrantEventHandler(ByVal sender As Object, ByVal biz As Grant)
    Public Delegate Sub OneLaborerEventHandler(ByVal sender As Object, ByVal biz As Laborer)
    Public Delegate Sub OneLocationEventHandler(ByVal sender As Object, ByVal biz As Location)
    ''' <summary>
    ''' The sender parameter is typed Object. Handlers that need the raiser's own members have to
    ''' cast it, and should allow for a raiser of some other type.
    ''' </summary>
    Public Delegate Sub OneLogEventHandler(ByVal sender As Object, ByVal biz As Log)
    Public Delegate Sub OneLogTypeEventHandler(ByVal sender As Object, ByVal biz As LogType)
    Public Delegate Sub OneLoginEventHandler(ByVal sender As Object, ByVal biz As Login)
    Public Delegate Sub OneMobilityTypeEventHandler(ByVal sender As Object, ByVal biz As MobilityType)
    Public Delegate Sub OnePermissionEventHandler(ByVal sender As Object, ByVal biz As Permission)
    Public Delegate Sub OnePhotoEventHandler(ByVal sender As Object, ByVal biz As Photo)
    Public Delegate Sub OnePlanEventHandler(ByVal sender As Object, ByVal biz As Plan)
    Public Delegate Sub OnePositionEventHandler(ByVal sender As Object, ByVal biz As Position)
    Public Delegate Sub OneReferenceEventHandler(ByVal sender As Object, ByVal biz As Reference)
    Public Delegate Sub OneReviewEventHandler(ByVal sender As Object, ByVal biz As Review)
    Public Delegate Sub OneReviewTypeEventHandler(ByVal sender As Object, ByVal biz As ReviewType)
    ''' <summary>
    ''' Role and Score close the generated One… list in the same order as the args list above, so a
    ''' missing counterpart shows up by comparing the two lists line for line.
    ''' </summary>
    Public Delegate Sub OneRoleEventHandler(ByVal sender As Object, ByVal biz As Role)
    ''' <summary>
    ''' Everything below the END marker lies outside the generated block.
    ''' </summary>
    Public Delegate Sub OneScoreEventHandler(ByVal sender As Object, ByVal biz As Score)
    ' *** END OF GENERATED CODE **
    ' Convenience events
    Public Delegate Sub OneStatusEventHandler(ByVal sender As Object, ByVal biz As Status)
    ''' <summary>
    ''' Status, StatusType and the types below have only the One… form here. No args-based delegate
    ''' is declared for them in this file.
    ''' </summary>
    Public Delegate Sub OneStatusTypeEventHandler(ByVal sender As Object, ByVal biz As StatusType)


    ''' <summary>
    ''' Succession, Target and User have no args class paired with them here. Any data a raiser
    ''' wants to send beyond the object itself would need a new delegate type with a different
    ''' second parameter.
    ''' </summary>
    Public Delegate Sub OneSuccessionEventHandler(ByVal sender As Object, ByVal biz As Succession)
    Public Delegate Sub OneTargetEventHandler(ByVal sender As Object, ByVal biz As Target)
    Public Delegate Sub OneUserEventHandler(ByVal sender As Object, ByVal biz As User)
    Public Delegate Sub OneVeteranTypeEventHandler(ByVal sender As Object, ByVal biz As VeteranType)
    ''' <summary>
    ''' Wage and WageType here take the business objects Wage and WageType, not the WageRow or
    ''' WageTypeRow data rows from the Schema tables.
    ''' </summary>
    Public Delegate Sub OneWageEventHandler(ByVal sender As Object, ByVal biz As Wage)
    ''' <summary>
    ''' WageType keeps the same sender-plus-object shape as Wage. Raising code that works for one
    ''' can be copied for the other by changing only the delegate and object types.
    ''' </summary>
    Public Delegate Sub OneWageTypeEventHandler(ByVal sender As Object, ByVal biz As WageType)
    ''' <summary>
    ''' Declaration order has no effect on delegates, so WeekDay before Week changes nothing, and
    ''' new delegates may go anywhere in the namespace.
    ''' </summary>
    Public Delegate Sub OneWeekDayEventHandler(ByVal sender As Object, ByVal biz As WeekDay)
    ''' <summary>
    ''' The sender-plus-object shape repeats to the end of the file. A hand-written delegate added
    ''' after this one should follow it so that raisers and handlers for every One… type work the
    ''' same way.
    ''' </summary>
    Public Delegate Sub OneWeekEventHandler(ByVal sender As Object, ByVal biz As Week)


End Namespace
