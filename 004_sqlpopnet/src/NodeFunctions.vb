''' <summary>
''' All search state lives in module-level fields that FindPath overwrites on every call. Two
''' searches running at the same time would corrupt each other.
''' </summary>
Friend Module NodeFunctions

    ' ****************************************************************************
    ' Function Purpose: Build shortest path between start end node.
    '   Accept as input a given subject node, a target array node,
    '   and an array of node segments, identifying which nodes can reach
    '   other nodes (usually in relationship to a desired target node).
    '   Return the shortest path between the subject node and any node in the
    '   target array.
    ' Dependencies: Calls private methods FindNodes, InTarget, AddToPathArray,
    '   DoThePass.
    ' ****************************************************************************
    Private Structure NodeSegment
        Dim LeftNode As String 'the first node of the node relationship
        Dim RightNode As String 'the second node of the node relationship
        ''' <summary>
        ''' "B" lets a segment be followed from either end. Any other value is followed only from
        ''' its right node to its left node.
        ''' </summary>
        Dim Direction As String 'unidirectional (L to R) or bidirectional (B)
    End Structure

    ''' <summary>
    ''' Row indexes into the first dimension of the (3, n) segment arrays.
    ''' </summary>
    Private Const cLeftNode As Long = 0
    Private Const cRightNode As Long = 1
    Private Const cDirection As Long = 2

    Private NodeSegments() As NodeSegment ' array containing full collection of nodes to be tested for reachability
    Private TargetArray() As String ' array containing one or more possible destination nodes
    ''' <summary>
    ''' Three rows (left, right, direction) by one column per path segment.
    ''' </summary>
    Private PathArray(,) As String ' array containing the resulting path segments
    Private SubjectNode As String ' the one node for which the user wants to have the shortest path
    Private SearchArray() As String ' array of nodes to be searched
    Private MaximumPathLength As Long

    ''' <summary>
    ''' Return the shortest array possible between a series of nodes provided a subject
    ''' node that belongs to one of any number of possible target nodes
    ''' </summary>
    ''' <param name="theTargetArray">Array of nodes containing possible endpoints</param>
    ''' <param name="theNodeSegments">Array of node relationships</param>
    ''' <param name="theSubjectNode">Starting node for path construction</param>
    ''' <returns>Shortest node path or an empty array if no path could be found</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function FindPath(ByRef theTargetArray() As String, ByRef theNodeSegments(,) As String, ByVal theSubjectNode As String, ByVal theMaximumPathLength As Long) As String(,)
        Dim i As Integer
        Dim theSegment As NodeSegment
        Dim pathlength As Long
        Dim success As Boolean

        'name these values globally for convenince
        MaximumPathLength = theMaximumPathLength
        TargetArray = theTargetArray
        SubjectNode = theSubjectNode
        ' Starts with one blank column. AddToPathArray fills that column before growing the array,
        ' so a result whose PathArray(0, 0) is still "" means no path was found.
        ReDim PathArray(2, 0) 'Start empty
        PathArray(0, 0) = ""

        ' if the subject node is already in the target array, return that.
        ' Note that FindPath is considered false when SubjectNode is in TargetArray
        ' because one cannot connect that to any other node.  This may constitute
        ' the primary failure in the initial solution design.
        If InTarget(SubjectNode, TargetArray) Then
            ' A subject that is already a target returns the blank path, the same result as "not
            ' found".
            Return PathArray
        End If

        ' build a structure local to the module to contain node values
        For i = 0 To UBound(theNodeSegments, 2)

            'Populate segments with the node data so it can be held in a structure 
            theSegment.LeftNode = theNodeSegments(cLeftNode, i)
            theSegment.RightNode = theNodeSegments(cRightNode, i)
            theSegment.Direction = theNodeSegments(cDirection, i)

            'capture the node data in a simple structure array
            ReDim Preserve NodeSegments(i)
            NodeSegments(i) = theSegment

        Next

        ' calculate all possible cut paths from the subject node
        ' through the sets of node relationships 
        pathlength = 0
        success = False
        ' Each pass restarts from SubjectNode, but the previous pass narrowed TargetArray to the
        ' far end of the segment it added. The path therefore grows one segment per pass, from the
        ' target back toward the subject. It stops when a segment touches the subject or after
        ' MaximumPathLength passes.
        Do Until success Or pathlength >= MaximumPathLength
            ReDim SearchArray(0)
            SearchArray(0) = SubjectNode 'Original Node
            success = DoThePass(SearchArray)
            pathlength = pathlength + 1
        Loop

        Return PathArray
    End Function

    ''' <summary>
    ''' Do one node-level pass of the search algorith
    ''' </summary>
    ''' <param name="theSearchArray">Search array is the source of search criteria</param>
    ''' <returns>True: found target, continue; False: error, stop</returns>
    ''' <remarks>
    ''' Uses the global SubjectNode and searches thru a series of node pairs
    ''' from the theNodeSegments array calling FindNodes() repetitively until
    ''' SubjectNode is found or until there are no more results looking for it
    ''' </remarks>
    Private Function DoThePass(ByRef theSearchArray() As String) As Boolean
        Dim theSegment As NodeSegment
        Dim pathlength As Long
        Dim ReturnedArray() As String

        'We loop thru the while function as initially designed, which
        'looks searches in the left column loop and then the right column look
        'SegmentFirst.LeftNode is the complete key for the first column
        'The search array is the reference data.  The returned array is used
        'to update the search array.

        theSegment.LeftNode = ""
        ' Breadth-first search: each inner iteration replaces the frontier with every node reached
        ' from it. It stops at the first segment whose far end is in TargetArray, or after
        ' MaximumPathLength levels.
        ReturnedArray = theSearchArray
        'search until we find the bottom of the barrel
        'SegmentFirst.LeftNode is the complete key for the first column
        Do While theSegment.LeftNode = "" And pathlength < MaximumPathLength
            SearchArray = ReturnedArray
            ' One blank element, because AddToSearchArray cannot grow an empty array. The blank is
            ' searched like any other node.
            ReDim ReturnedArray(0)
            theSegment = FindNodes(TargetArray, SearchArray, NodeSegments, _
                ReturnedArray)
            pathlength = pathlength + 1
        Loop

        ' An empty LeftNode means no target was reached within the limit. The function then
        ' returns its default False, and FindPath tries another pass.
        If theSegment.LeftNode = "" Then
        Else
            'Feed the actual target value from the nodes array into the target 
            If Not InTarget(theSegment.LeftNode, TargetArray) Then
                ReDim TargetArray(0)
                TargetArray(0) = theSegment.LeftNode
                AddToPathArray(theSegment)
            Else
                ReDim TargetArray(0)
                TargetArray(0) = theSegment.RightNode
                AddToPathArray(theSegment)
            End If

            ' Success only when the segment just added touches the subject. Otherwise the caller
            ' runs another pass toward the new target.
            If theSegment.LeftNode = SubjectNode Or _
                theSegment.RightNode = SubjectNode Then
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Obtain the next pathway if possible.
    ''' </summary>
    ''' <param name="theTargetArray">
    ''' The first target followed by a series of numbers reached by the first
    ''' target must eventually end with at least one number from the target array,
    ''' If no additional numbers appear after the last target, then say so
    ''' </param>
    ''' <param name="theSearchArray">The list of numbers from which to search.  Numbers found will be added to the list of numbers that have already been found.</param>
    ''' <param name="theSegments">Node segment data containing the complete list of relationships</param>
    ''' <param name="NewSearchArray">
    ''' New search array containing additional keys, numbers to be appended to the list of numbers already found.
    ''' </param>
    ''' <returns>
    ''' Returns structure value for first record found, that is the first record
    ''' reached any number in the theSearchArray
    ''' </returns>
    ''' <remarks>
    ''' In preliminary testing, this is pass 2 where we follow the first pass and
    ''' incorporate the numeric values of the target array into our series.
    ''' </remarks>
    Private Function FindNodes(ByRef theTargetArray() As String, _
    ByRef theSearchArray() As String, ByRef theSegments() As NodeSegment, _
    ByRef NewSearchArray() As String) As NodeSegment
        Dim thisSegment As NodeSegment
        Dim Node_i As String
        Dim i As Integer

        'search until we find the bottom of the barrel
        For i = 0 To UBound(theSearchArray)
            Node_i = theSearchArray(i)
            thisSegment = SearchForNodeSegment(Node_i, theSegments, NewSearchArray)
            ' The first node that reaches a target ends the scan, so later frontier nodes are not
            ' expanded.
            If thisSegment.LeftNode <> "" Then Exit For
        Next

        'SegmentFirst.LeftNode is the complete key for the first column
        If thisSegment.LeftNode <> "" Then
            ' When nothing is found, the default NodeSegment is returned. Its LeftNode is Nothing,
            ' which VB compares as equal to "".
            FindNodes = thisSegment
        End If

    End Function

    ''' <summary>
    ''' Search the search array to see if the listed keys are in the 
    ''' node segment array.  If found, add the to the updated search array
    ''' This process is done from the perspective and symmetrically 
    ''' for both the left and the right searches
    ''' </summary>
    ''' <param name="theNode">A node from the list of reached nodes</param>
    ''' <param name="theSegments">The complete list of node segments</param>
    ''' <param name="theNewSearchArray">
    ''' An ever-growing list of nodes growing from an initial seed node array
    ''' </param>
    ''' <returns></returns>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Private Function SearchForNodeSegment(ByVal theNode As String, ByRef theSegments() As NodeSegment, _
    ByRef theNewSearchArray() As String) As NodeSegment
        Dim j As Integer
        Dim Segment As NodeSegment
        Dim backasswards_Segment As NodeSegment

        For j = 0 To UBound(theSegments)
            'theSegments is the master record structure (array of SEGMENTS)
            Segment = theSegments(j)

            'Both directions: if we found a record with a left node or a right node
            If (Segment.LeftNode = theNode And Segment.Direction = "B") _
            Or Segment.RightNode = theNode Then

                'if the segment node matches the first node
                'node matches in left column, but we add the value of the right column, the target
                'to the search array
                If Segment.LeftNode = theNode And Segment.Direction = "B" Then

                    'Add the right node value to the search array (new array has extra element)
                    AddToSearchArray(theNewSearchArray, Segment.RightNode)

                    'We have a match.  Once search continues, we have the result if and only 
                    'if the node value is in the target array.
                    If InTarget(Segment.RightNode, TargetArray) Then
                        'switch values between left and right
                        backasswards_Segment.LeftNode = Segment.RightNode
                        backasswards_Segment.RightNode = Segment.LeftNode
                        backasswards_Segment.Direction = "B"
                        Return backasswards_Segment
                    End If
                Else
                    ' Left node value found in right column. Add it
                    AddToSearchArray(theNewSearchArray, Segment.LeftNode)

                    'Search for bottom of barrel
                    If InTarget(Segment.LeftNode, TargetArray) Then
                        ' Returns on the first target hit, so segments after it are not added to
                        ' the new search array.
                        Return Segment
                    End If
                End If

            End If

        Next
    End Function

    ''' <summary>
    ''' Consider the possible addition of an element to the theArray
    ''' parameter, but only if that element does not already occupy that
    ''' array.
    ''' If theNode does not exist, then extend the array by 1, assign the
    ''' content of theNode into the new last element.
    ''' </summary>
    ''' <param name="theArray">Array of nodes</param>
    ''' <param name="theNode">Node to be considered for addition to array</param>
    ''' <returns>Always False</returns>
    ''' <remarks>
    ''' Because one cannot extend a zero-element array without ReDim PRESERVE,
    ''' an array must contain at least one element, even if that element contains
    ''' nothing
    ''' </remarks>
    Private Function AddToSearchArray(ByRef theArray() As String, ByVal theNode As String) As Boolean
        'Is theNode already in the array?
        Dim i As Integer
        Dim NextNumber As Integer

        'test whether the node value already exists in the theArray array
        For i = 0 To UBound(theArray)
            If theNode = theArray(i) Then
                Exit Function
            End If
        Next

        'Nope. It is a new node. Add it.
        NextNumber = UBound(theArray)
        ReDim Preserve theArray(NextNumber + 1)
        theArray(NextNumber + 1) = theNode

    End Function

    ''' <summary>
    ''' Add a record from the NodeSeg structure containing two node values relating each
    ''' value to each other, as well as the direction of the relationship, whether
    ''' bidirectional (B) or unidirectional from left to right (L), to the record output array.
    ''' </summary>
    ''' <param name="theNodeSegment">
    ''' Single record containing two node values relating each
    ''' value to each other, as well as the direction of the relationship, whether
    ''' bidirectional (B) or unidirectional from left to right (L).
    ''' </param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Private Function AddToPathArray(ByVal theNodeSegment As NodeSegment) As Boolean
        Dim NextPair As Integer

        NextPair = UBound(PathArray, 2)

        ' The blank first column is filled in place. After that, each segment widens the array by
        ' one column.
        If PathArray(cLeftNode, NextPair) = "" Then
            PathArray(cLeftNode, NextPair) = theNodeSegment.LeftNode
            PathArray(cRightNode, NextPair) = theNodeSegment.RightNode
            PathArray(cDirection, NextPair) = theNodeSegment.Direction
        Else
            ReDim Preserve PathArray(2, NextPair + 1)
            PathArray(cLeftNode, NextPair + 1) = theNodeSegment.LeftNode
            PathArray(cRightNode, NextPair + 1) = theNodeSegment.RightNode
            PathArray(cDirection, NextPair + 1) = theNodeSegment.Direction
        End If

    End Function

    ''' <summary>
    ''' Search the value array for the presence of a node value.
    ''' </summary>
    ''' <param name="theNode">Value to be searched</param>
    ''' <param name="theTargetArray">
    ''' Array to be tested containing target node values
    ''' </param>
    ''' <returns>
    ''' True = theNode makes an appearance in the array
    ''' False = theNode does not exist in the array
    ''' </returns>
    ''' <remarks></remarks>
    Private Function InTarget(ByVal theNode As String, ByRef theTargetArray() As String) As Boolean
        Dim i As Integer

        'test whether the node value already exists in the theArray array
        For i = 0 To UBound(theTargetArray)
            If theNode = theTargetArray(i) Then
                InTarget = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Add a segment to the array of node segments only if it is not already there
    ''' </summary>
    ''' <param name="theNodeSegments"></param>
    ''' <param name="LeftNode"></param>
    ''' <param name="RightNode"></param>
    ''' <param name="Direction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddSegment(ByRef theNodeSegments(,) As String, ByVal LeftNode As String, _
    ByVal RightNode As String, ByVal Direction As String) As Boolean
        Dim i As Integer
        Dim X As Integer

        For i = 0 To UBound(theNodeSegments, 2)
            ' A pair matches in either orientation, and Direction is ignored. The Direction stored
            ' first is kept, and a later call with the same pair but another direction is silently
            ' skipped.
            If (theNodeSegments(cLeftNode, i) = LeftNode And _
            theNodeSegments(cRightNode, i) = RightNode) OrElse _
            (theNodeSegments(cLeftNode, i) = RightNode And _
            theNodeSegments(cRightNode, i) = LeftNode) Then Exit Function
        Next

        X = UBound(theNodeSegments, 2)

        ' A blank last column is reused rather than added. An array with no columns fails at
        ' UBound.
        If theNodeSegments(cLeftNode, X) > "" Then
            'add another empty segment
            ReDim Preserve theNodeSegments(2, X + 1)
        End If

        X = UBound(theNodeSegments, 2)

        theNodeSegments(cLeftNode, X) = LeftNode
        theNodeSegments(cRightNode, X) = RightNode
        theNodeSegments(cDirection, X) = Direction

    End Function

End Module
