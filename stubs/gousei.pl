# Stand-in for gousei.pl, Pickup3's koma merge (F_PickUp3KomaPerl): gousei.pl IN OUT KANRI :True|:False
# KANRI lists koma names, one a line. The rule used here:
# - a koma line is a line that begins with <こま名>, a name listed in KANRI; its compare string is
#   the whole of its <C GOUn>比較文字列<C /GOUn> tags (n 0-999); a koma line without one merges nothing;
# - a koma line of the same koma and compare string as the koma line just before it is merged into the
#   first line of that run: its text after <こま名>, GOU tags removed, is appended to that line;
# - the merged line is deleted (:True) or kept in its place as a comment line (:False): the line with
#   "#" put in front of it, the comment mark of the program's own table files.
# Any other line is written as it is and ends a run. UTF-8 in and out; line ends are kept.
my ($in, $out, $kanri, $del) = @ARGV;
open my $k, '<', $kanri or die "$kanri: $!\n";
my %koma = map { s/\r?\n\z//r => 1 } grep { /\S/ } <$k>;
open my $i, '<', $in or die "$in: $!\n";
my ($prev, $head, @out) = ('');
while (<$i>) {
    my ($s, $eol) = /^(.*?)(\r?\n?)\z/s;
    my ($name, $rest) = $s =~ /^<([^>]*)>(.*)/s;
    my $key = defined $name && $koma{$name} ? join "\t", $name, $rest =~ /<C GOU(\d{1,3})>(.*?)<C \/GOU\1>/g : '';
    if ($key =~ /\t/ && $key eq $prev) {
        $out[$head][0] .= $rest =~ s/<C GOU(\d{1,3})>.*?<C \/GOU\1>//gr;
        push @out, ["#$s", $eol] if $del ne ':True';
        next;
    }
    ($prev, $head) = ($key, scalar @out);
    push @out, [$s, $eol];
}
open my $o, '>', $out or die "$out: $!\n";
print $o map { "$$_[0]$$_[1]" } @out;
