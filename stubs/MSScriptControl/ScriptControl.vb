' MSScriptControl.ScriptControl: a replacement for the Windows script control (msscript.ocx, COM),
' which runs VBScript or JScript text against objects that the program hands it. Only the members
' ElleTo calls. VBScript text goes through the Visual Basic compiler (Roslyn, late-bound, Option
' Strict and Explicit off) as one class; JScript and JavaScript go through the Jint interpreter.
Imports System.Reflection
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax

Namespace MSScriptControl
    Public Class ScriptControl
        Public Property Language As String = "VBScript"
        Public Property AllowUI As Boolean = True
        ' Name, object, AddMembers, in the order added.
        Private ReadOnly Objects As New List(Of Tuple(Of String, Object, Boolean))
        Private ReadOnly Code As New List(Of String)
        ' The compiled script's instance (it holds the script's globals), or the JScript engine;
        ' both are made when code first runs after AddObject or AddCode.
        Private Script As Object
        Private Js As Jint.Engine

        ' Compiled assemblies by source text, shared by every control, with their references.
        Private Shared ReadOnly Compiled As New Dictionary(Of String, Assembly)
        Private Shared ReadOnly Refs As New Dictionary(Of Assembly, MetadataReference)
        Private Shared ReadOnly Base As MetadataReference() = {GetType(Object), GetType(Uri), GetType(CompilerServices.NewLateBinding)}.Select(Function(t) CType(MetadataReference.CreateFromFile(t.Assembly.Location), MetadataReference)).ToArray()

        Shared Sub New()
            ' Snippets refer to the script's assembly, which was loaded from bytes.
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, Function(Sender, e) Refs.Keys.FirstOrDefault(Function(a) a.FullName = e.Name)
        End Sub

        Private ReadOnly Property IsJScript As Boolean
            Get
                Return {"JScript", "JavaScript"}.Contains(Language, StringComparer.OrdinalIgnoreCase)
            End Get
        End Property

        Public Sub Reset()
            Objects.Clear()
            Code.Clear()
            Script = Nothing
            Js = Nothing
        End Sub

        Public Sub AddObject(Name As String, [Object] As Object, Optional AddMembers As Boolean = False)
            Objects.Add(Tuple.Create(Name, [Object], AddMembers))
            Script = Nothing
            Js = Nothing
        End Sub

        Public Sub AddCode(Code As String)
            Me.Code.Add(Code)
            Script = Nothing
            Js = Nothing
        End Sub

        Public Function Run(ProcedureName As String, ParamArray Parameters() As Object) As Object
            If IsJScript Then Return Engine().Invoke(ProcedureName, Parameters).ToObject()
            Dim Procedure = Instance().GetType().GetMethod(ProcedureName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If Procedure Is Nothing Then Throw New MissingMethodException("Procedure not found: " & ProcedureName)
            Return Invoke(Procedure, Script, Parameters)
        End Function

        Public Function Eval(Expression As String) As Object
            If IsJScript Then Return Engine().Execute(Expression).GetCompletionValue().ToObject()
            Return Snippet("Return " & Expression)
        End Function

        Public Sub ExecuteStatement(Statement As String)
            If IsJScript Then Engine().Execute(Statement) Else Snippet(Statement)
        End Sub

        ' The members of the objects added with AddMembers, as (object name, member name); the
        ' object names and the first object that has a member name keep it.
        Private Function GlobalMembers() As List(Of Tuple(Of String, String))
            Dim Names As New HashSet(Of String)(Objects.Select(Function(o) o.Item1), StringComparer.OrdinalIgnoreCase)
            Dim Members As New List(Of Tuple(Of String, String))
            For Each O In Objects.Where(Function(x) x.Item3)
                Dim T = O.Item2.GetType()
                For Each Name In T.GetProperties().Where(Function(p) p.GetIndexParameters().Length = 0).Select(Function(p) p.Name).Concat(T.GetFields().Select(Function(f) f.Name))
                    If Names.Add(Name) Then Members.Add(Tuple.Create(O.Item1, Name))
                Next
            Next
            Return Members
        End Function

        ' VBScript: the code becomes class ScriptCode. Its base class holds the added objects and a
        ' property for each global member, which the script's own names hide. Module-level Dim and
        ' Private become Public so that Eval and ExecuteStatement reach them.
        Private Function Instance() As Object
            If Script IsNot Nothing Then Return Script
            Dim Globals As New System.Text.StringBuilder("Public Class ScriptGlobals" & vbLf)
            For Each O In Objects
                Globals.AppendLine("Public [" & O.Item1 & "] As Object")
            Next
            For Each M In GlobalMembers()
                Globals.AppendLine(String.Format("Public Property [{1}] As Object" & vbLf & "Get" & vbLf & "Return [{0}].[{1}]" & vbLf & "End Get" & vbLf & "Set(Value As Object)" & vbLf & "[{0}].[{1}] = Value" & vbLf & "End Set" & vbLf & "End Property", M.Item1, M.Item2))
            Next
            Dim Root = VisualBasicSyntaxTree.ParseText("Public Class ScriptCode" & vbLf & "Inherits ScriptGlobals" & vbLf & String.Join(vbLf, Code) & vbLf & "End Class").GetRoot()
            Root = Root.ReplaceTokens(Root.DescendantTokens().Where(Function(t) (t.IsKind(SyntaxKind.DimKeyword) OrElse t.IsKind(SyntaxKind.PrivateKeyword)) AndAlso (TypeOf t.Parent Is FieldDeclarationSyntax OrElse TypeOf t.Parent Is MethodStatementSyntax)),
                                      Function(t, u) SyntaxFactory.Token(t.LeadingTrivia, SyntaxKind.PublicKeyword, t.TrailingTrivia))
            Script = Activator.CreateInstance(Compile(Globals.ToString() & "End Class" & vbLf & Root.ToFullString(), Nothing).GetType("ScriptCode"))
            For Each O In Objects
                Script.GetType().GetField(O.Item1, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).SetValue(Script, O.Item2)
            Next
            Return Script
        End Function

        ' Eval and ExecuteStatement text runs as a Shared function of its own assembly: the script's
        ' names in it are read through the script's instance, and its literals become arguments, so
        ' that "n=1" and "n=2" share one compile.
        Private Function Snippet(Body As String) As Object
            Dim T = Instance().GetType()
            Dim Qualify As New Qualifier(T.GetMembers().Where(Function(m) m.DeclaringType IsNot GetType(Object)).Select(Function(m) m.Name))
            Dim Source = Qualify.Visit(VisualBasicSyntaxTree.ParseText("' " & T.Assembly.FullName & vbLf & "Public Class Snippet" & vbLf & "Public Shared Function Run(Script_ As ScriptCode, Values() As Object) As Object" & vbLf & Body & vbLf & "End Function" & vbLf & "End Class").GetRoot()).ToFullString()
            Return Invoke(Compile(Source, T.Assembly).GetType("Snippet").GetMethod("Run"), Nothing, {Script, Qualify.Values.ToArray()})
        End Function

        Private Class Qualifier
            Inherits VisualBasicSyntaxRewriter
            Private ReadOnly Names As HashSet(Of String)
            Public ReadOnly Values As New List(Of Object)

            Public Sub New(Names As IEnumerable(Of String))
                Me.Names = New HashSet(Of String)(Names, StringComparer.OrdinalIgnoreCase)
            End Sub

            Public Overrides Function VisitIdentifierName(Node As IdentifierNameSyntax) As SyntaxNode
                Dim Access = TryCast(Node.Parent, MemberAccessExpressionSyntax)
                If (Access Is Nothing OrElse Access.Name IsNot Node) AndAlso Names.Contains(Node.Identifier.ValueText) Then Return SyntaxFactory.ParseExpression("Script_." & Node.Identifier.Text).WithTriviaFrom(Node)
                Return Node
            End Function

            Public Overrides Function VisitLiteralExpression(Node As LiteralExpressionSyntax) As SyntaxNode
                If Not Node.IsKind(SyntaxKind.NumericLiteralExpression) AndAlso Not Node.IsKind(SyntaxKind.StringLiteralExpression) Then Return Node
                Values.Add(Node.Token.Value)
                Return SyntaxFactory.ParseExpression("Values(" & (Values.Count - 1) & ")").WithTriviaFrom(Node)
            End Function
        End Class

        Private Shared Function Compile(Source As String, Uses As Assembly) As Assembly
            SyncLock Compiled
                If Not Compiled.ContainsKey(Source) Then
                    Dim Options As New VisualBasicCompilationOptions(OutputKind.DynamicallyLinkedLibrary, globalImports:=GlobalImport.Parse("System", "Microsoft.VisualBasic"), optionStrict:=OptionStrict.Off, optionExplicit:=False)
                    Dim Unit = VisualBasicCompilation.Create("Script" & Compiled.Count, {VisualBasicSyntaxTree.ParseText(Source)}, If(Uses Is Nothing, Base, Base.Concat({Refs(Uses)})), Options)
                    Using Image As New IO.MemoryStream
                        Dim Result = Unit.Emit(Image)
                        If Not Result.Success Then Throw New Exception(String.Join(vbCrLf, Result.Diagnostics.Where(Function(d) d.Severity = DiagnosticSeverity.Error).Select(Function(d) d.GetMessage())))
                        Dim Loaded = Assembly.Load(Image.ToArray())
                        Refs(Loaded) = MetadataReference.CreateFromImage(Image.ToArray())
                        Compiled(Source) = Loaded
                    End Using
                End If
                Return Compiled(Source)
            End SyncLock
        End Function

        Private Shared Function Invoke(Procedure As MethodInfo, Target As Object, Parameters() As Object) As Object
            Try
                Return Procedure.Invoke(Target, Parameters)
            Catch ex As TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function

        ' JScript: the objects are globals of the engine, and each global member a property of the
        ' global object that reads and writes the object's member.
        Private Function Engine() As Jint.Engine
            If Js IsNot Nothing Then Return Js
            Js = New Jint.Engine()
            For Each O In Objects
                Js.SetValue(O.Item1, O.Item2)
            Next
            For Each M In GlobalMembers()
                Js.Execute(String.Format("Object.defineProperty(this, '{1}', {{get: function () {{ return {0}.{1} }}, set: function (v) {{ {0}.{1} = v }}}})", M.Item1, M.Item2))
            Next
            For Each C In Code
                Js.Execute(C)
            Next
            Return Js
        End Function
    End Class
End Namespace
